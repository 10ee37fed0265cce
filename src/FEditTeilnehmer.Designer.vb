<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FEditTeilnehmer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FEditTeilnehmer))
        Me.InformationenVon = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbBilduTonmitschnitt = New System.Windows.Forms.CheckBox()
        Me.tbAllergene = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkHatHotel = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkBegleitperson = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkRechnung = New System.Windows.Forms.CheckBox()
        Me.chkGutschrift = New System.Windows.Forms.CheckBox()
        Me.chkMailBestaetigung = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbBegleitungAnmerkung = New System.Windows.Forms.TextBox()
        Me.tbPartnerfirma = New System.Windows.Forms.TextBox()
        Me.tbGewonnenDurch = New System.Windows.Forms.TextBox()
        Me.tbAnmerkung = New System.Windows.Forms.TextBox()
        Me.tbTeilnehmerRechnungsemail = New System.Windows.Forms.TextBox()
        Me.dtpAnmeldedatum = New System.Windows.Forms.DateTimePicker()
        Me.chkDoppelbelegung = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.NumGutschrift = New System.Windows.Forms.NumericUpDown()
        Me.cbRabattEinheit = New System.Windows.Forms.ComboBox()
        Me.cbUnterkunft = New System.Windows.Forms.ComboBox()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.tbBegleitpersonName = New System.Windows.Forms.TextBox()
        Me.btnPersonSelector = New System.Windows.Forms.Button()
        Me.cbBegleitung = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbAllergene = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSessionZuweisen = New System.Windows.Forms.Button()
        Me.btSpeichern = New System.Windows.Forms.Button()
        Me.btBeenden = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.NumGutschrift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'InformationenVon
        '
        Me.InformationenVon.AutoSize = True
        Me.InformationenVon.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InformationenVon.Location = New System.Drawing.Point(14, 9)
        Me.InformationenVon.Name = "InformationenVon"
        Me.InformationenVon.Size = New System.Drawing.Size(0, 20)
        Me.InformationenVon.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 147.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cbBilduTonmitschnitt, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAllergene, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkHatHotel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkBegleitperson, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.chkRechnung, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.chkGutschrift, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.chkMailBestaetigung, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.tbBegleitungAnmerkung, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.tbPartnerfirma, 2, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.tbGewonnenDurch, 2, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAnmerkung, 2, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.tbTeilnehmerRechnungsemail, 2, 17)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpAnmeldedatum, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkDoppelbelegung, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 2, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.cbUnterkunft, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cbBegleitung, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 17)
        Me.TableLayoutPanel1.Controls.Add(Me.lbAllergene, 0, 8)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(14, 51)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 18
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(493, 452)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'cbBilduTonmitschnitt
        '
        Me.cbBilduTonmitschnitt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbBilduTonmitschnitt.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.cbBilduTonmitschnitt, 2)
        Me.cbBilduTonmitschnitt.Location = New System.Drawing.Point(3, 303)
        Me.cbBilduTonmitschnitt.Name = "cbBilduTonmitschnitt"
        Me.cbBilduTonmitschnitt.Size = New System.Drawing.Size(130, 19)
        Me.cbBilduTonmitschnitt.TabIndex = 38
        Me.cbBilduTonmitschnitt.Text = "Bild und Tonmitschnitt"
        Me.cbBilduTonmitschnitt.UseVisualStyleBackColor = True
        '
        'tbAllergene
        '
        Me.tbAllergene.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAllergene.Location = New System.Drawing.Point(192, 203)
        Me.tbAllergene.Name = "tbAllergene"
        Me.tbAllergene.Size = New System.Drawing.Size(298, 20)
        Me.tbAllergene.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Anmeldedatum"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkHatHotel
        '
        Me.chkHatHotel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkHatHotel.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkHatHotel, 2)
        Me.chkHatHotel.Location = New System.Drawing.Point(3, 28)
        Me.chkHatHotel.Name = "chkHatHotel"
        Me.chkHatHotel.Size = New System.Drawing.Size(76, 19)
        Me.chkHatHotel.TabIndex = 1
        Me.chkHatHotel.Text = "Unterkunft"
        Me.chkHatHotel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 53)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Unterkunft"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBegleitperson
        '
        Me.chkBegleitperson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkBegleitperson.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkBegleitperson, 2)
        Me.chkBegleitperson.Location = New System.Drawing.Point(3, 128)
        Me.chkBegleitperson.Name = "chkBegleitperson"
        Me.chkBegleitperson.Size = New System.Drawing.Size(90, 19)
        Me.chkBegleitperson.TabIndex = 4
        Me.chkBegleitperson.Text = "Begleitperson"
        Me.chkBegleitperson.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(45, 153)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 19)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Name "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 178)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 19)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Anmerkung"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkRechnung
        '
        Me.chkRechnung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRechnung.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkRechnung, 2)
        Me.chkRechnung.Location = New System.Drawing.Point(3, 228)
        Me.chkRechnung.Name = "chkRechnung"
        Me.chkRechnung.Size = New System.Drawing.Size(123, 19)
        Me.chkRechnung.TabIndex = 10
        Me.chkRechnung.Text = "Rechnung gesendet"
        Me.chkRechnung.UseVisualStyleBackColor = True
        '
        'chkGutschrift
        '
        Me.chkGutschrift.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkGutschrift.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkGutschrift, 2)
        Me.chkGutschrift.Location = New System.Drawing.Point(3, 253)
        Me.chkGutschrift.Name = "chkGutschrift"
        Me.chkGutschrift.Size = New System.Drawing.Size(71, 19)
        Me.chkGutschrift.TabIndex = 11
        Me.chkGutschrift.Text = "Gutschrift"
        Me.chkGutschrift.UseVisualStyleBackColor = True
        '
        'chkMailBestaetigung
        '
        Me.chkMailBestaetigung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkMailBestaetigung.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkMailBestaetigung, 2)
        Me.chkMailBestaetigung.Location = New System.Drawing.Point(3, 278)
        Me.chkMailBestaetigung.Name = "chkMailBestaetigung"
        Me.chkMailBestaetigung.Size = New System.Drawing.Size(100, 19)
        Me.chkMailBestaetigung.TabIndex = 12
        Me.chkMailBestaetigung.Text = "Mailbestätigung"
        Me.chkMailBestaetigung.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label8, 2)
        Me.Label8.Location = New System.Drawing.Point(3, 328)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 19)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Partnerfirma"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label9, 2)
        Me.Label9.Location = New System.Drawing.Point(3, 353)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 19)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Gewonnen durch"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label10, 2)
        Me.Label10.Location = New System.Drawing.Point(3, 378)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 19)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Anmerkung"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbBegleitungAnmerkung
        '
        Me.tbBegleitungAnmerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbBegleitungAnmerkung.Enabled = False
        Me.tbBegleitungAnmerkung.Location = New System.Drawing.Point(192, 178)
        Me.tbBegleitungAnmerkung.Name = "tbBegleitungAnmerkung"
        Me.tbBegleitungAnmerkung.Size = New System.Drawing.Size(298, 20)
        Me.tbBegleitungAnmerkung.TabIndex = 22
        '
        'tbPartnerfirma
        '
        Me.tbPartnerfirma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbPartnerfirma.Location = New System.Drawing.Point(192, 328)
        Me.tbPartnerfirma.Name = "tbPartnerfirma"
        Me.tbPartnerfirma.Size = New System.Drawing.Size(298, 20)
        Me.tbPartnerfirma.TabIndex = 25
        '
        'tbGewonnenDurch
        '
        Me.tbGewonnenDurch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbGewonnenDurch.Location = New System.Drawing.Point(192, 353)
        Me.tbGewonnenDurch.Name = "tbGewonnenDurch"
        Me.tbGewonnenDurch.Size = New System.Drawing.Size(298, 20)
        Me.tbGewonnenDurch.TabIndex = 26
        '
        'tbAnmerkung
        '
        Me.tbAnmerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAnmerkung.Location = New System.Drawing.Point(192, 378)
        Me.tbAnmerkung.Multiline = True
        Me.tbAnmerkung.Name = "tbAnmerkung"
        Me.TableLayoutPanel1.SetRowSpan(Me.tbAnmerkung, 2)
        Me.tbAnmerkung.Size = New System.Drawing.Size(298, 44)
        Me.tbAnmerkung.TabIndex = 27
        '
        'tbTeilnehmerRechnungsemail
        '
        Me.tbTeilnehmerRechnungsemail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbTeilnehmerRechnungsemail.Location = New System.Drawing.Point(192, 428)
        Me.tbTeilnehmerRechnungsemail.Name = "tbTeilnehmerRechnungsemail"
        Me.tbTeilnehmerRechnungsemail.Size = New System.Drawing.Size(298, 20)
        Me.tbTeilnehmerRechnungsemail.TabIndex = 29
        '
        'dtpAnmeldedatum
        '
        Me.dtpAnmeldedatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAnmeldedatum.Location = New System.Drawing.Point(192, 3)
        Me.dtpAnmeldedatum.Name = "dtpAnmeldedatum"
        Me.dtpAnmeldedatum.Size = New System.Drawing.Size(105, 20)
        Me.dtpAnmeldedatum.TabIndex = 30
        Me.dtpAnmeldedatum.Value = New Date(2020, 1, 31, 0, 0, 0, 0)
        '
        'chkDoppelbelegung
        '
        Me.chkDoppelbelegung.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkDoppelbelegung, 2)
        Me.chkDoppelbelegung.Location = New System.Drawing.Point(45, 78)
        Me.chkDoppelbelegung.Name = "chkDoppelbelegung"
        Me.chkDoppelbelegung.Size = New System.Drawing.Size(143, 17)
        Me.chkDoppelbelegung.TabIndex = 31
        Me.chkDoppelbelegung.Text = "Doppelbelegung möglich"
        Me.chkDoppelbelegung.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.NumGutschrift)
        Me.FlowLayoutPanel2.Controls.Add(Me.cbRabattEinheit)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(189, 250)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(304, 25)
        Me.FlowLayoutPanel2.TabIndex = 32
        '
        'NumGutschrift
        '
        Me.NumGutschrift.Location = New System.Drawing.Point(3, 3)
        Me.NumGutschrift.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumGutschrift.Name = "NumGutschrift"
        Me.NumGutschrift.Size = New System.Drawing.Size(120, 20)
        Me.NumGutschrift.TabIndex = 0
        '
        'cbRabattEinheit
        '
        Me.cbRabattEinheit.FormattingEnabled = True
        Me.cbRabattEinheit.Items.AddRange(New Object() {"Prozent", "Euro"})
        Me.cbRabattEinheit.Location = New System.Drawing.Point(129, 3)
        Me.cbRabattEinheit.Name = "cbRabattEinheit"
        Me.cbRabattEinheit.Size = New System.Drawing.Size(95, 21)
        Me.cbRabattEinheit.TabIndex = 1
        '
        'cbUnterkunft
        '
        Me.cbUnterkunft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbUnterkunft.FormattingEnabled = True
        Me.cbUnterkunft.Location = New System.Drawing.Point(192, 53)
        Me.cbUnterkunft.Name = "cbUnterkunft"
        Me.cbUnterkunft.Size = New System.Drawing.Size(298, 21)
        Me.cbUnterkunft.TabIndex = 33
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.tbBegleitpersonName)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnPersonSelector)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(189, 150)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(304, 25)
        Me.FlowLayoutPanel3.TabIndex = 34
        '
        'tbBegleitpersonName
        '
        Me.tbBegleitpersonName.Enabled = False
        Me.tbBegleitpersonName.Location = New System.Drawing.Point(3, 5)
        Me.tbBegleitpersonName.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.tbBegleitpersonName.Name = "tbBegleitpersonName"
        Me.tbBegleitpersonName.ReadOnly = True
        Me.tbBegleitpersonName.Size = New System.Drawing.Size(265, 20)
        Me.tbBegleitpersonName.TabIndex = 0
        '
        'btnPersonSelector
        '
        Me.btnPersonSelector.BackColor = System.Drawing.Color.White
        Me.btnPersonSelector.ForeColor = System.Drawing.Color.White
        Me.btnPersonSelector.Image = My.Resources.Resources.PersonSelect
        Me.btnPersonSelector.Location = New System.Drawing.Point(274, 3)
        Me.btnPersonSelector.Name = "btnPersonSelector"
        Me.btnPersonSelector.Size = New System.Drawing.Size(25, 25)
        Me.btnPersonSelector.TabIndex = 1
        Me.btnPersonSelector.UseVisualStyleBackColor = False
        '
        'cbBegleitung
        '
        Me.cbBegleitung.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbBegleitung.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbBegleitung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbBegleitung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBegleitung.Enabled = False
        Me.cbBegleitung.FormattingEnabled = True
        Me.cbBegleitung.Location = New System.Drawing.Point(192, 103)
        Me.cbBegleitung.Name = "cbBegleitung"
        Me.cbBegleitung.Size = New System.Drawing.Size(298, 21)
        Me.cbBegleitung.TabIndex = 35
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label12, 2)
        Me.Label12.Location = New System.Drawing.Point(3, 428)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 21)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Teilnehmer Rechnungsemail"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbAllergene
        '
        Me.lbAllergene.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbAllergene.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lbAllergene, 2)
        Me.lbAllergene.Location = New System.Drawing.Point(3, 203)
        Me.lbAllergene.Margin = New System.Windows.Forms.Padding(3)
        Me.lbAllergene.Name = "lbAllergene"
        Me.lbAllergene.Size = New System.Drawing.Size(148, 19)
        Me.lbAllergene.TabIndex = 36
        Me.lbAllergene.Text = "Allergene/Unverträglichkeiten"
        Me.lbAllergene.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSessionZuweisen)
        Me.FlowLayoutPanel1.Controls.Add(Me.btSpeichern)
        Me.FlowLayoutPanel1.Controls.Add(Me.btBeenden)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(161, 511)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(346, 27)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'btnSessionZuweisen
        '
        Me.btnSessionZuweisen.Enabled = False
        Me.btnSessionZuweisen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSessionZuweisen.Location = New System.Drawing.Point(3, 3)
        Me.btnSessionZuweisen.Name = "btnSessionZuweisen"
        Me.btnSessionZuweisen.Size = New System.Drawing.Size(177, 23)
        Me.btnSessionZuweisen.TabIndex = 2
        Me.btnSessionZuweisen.Text = "Teilnehmer Session zuweisen"
        Me.btnSessionZuweisen.UseVisualStyleBackColor = True
        '
        'btSpeichern
        '
        Me.btSpeichern.Image = My.Resources.Resources.icon_save
        Me.btSpeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSpeichern.Location = New System.Drawing.Point(186, 3)
        Me.btSpeichern.Name = "btSpeichern"
        Me.btSpeichern.Size = New System.Drawing.Size(80, 23)
        Me.btSpeichern.TabIndex = 0
        Me.btSpeichern.Text = "Speichern"
        Me.btSpeichern.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSpeichern.UseVisualStyleBackColor = True
        '
        'btBeenden
        '
        Me.btBeenden.Image = My.Resources.Resources.delete
        Me.btBeenden.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btBeenden.Location = New System.Drawing.Point(272, 3)
        Me.btBeenden.Name = "btBeenden"
        Me.btBeenden.Size = New System.Drawing.Size(71, 23)
        Me.btBeenden.TabIndex = 1
        Me.btBeenden.Text = "Beenden"
        Me.btBeenden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btBeenden.UseVisualStyleBackColor = True
        '
        'FEditTeilnehmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(517, 549)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.InformationenVon)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FEditTeilnehmer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informationen Bearbeiten"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.NumGutschrift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents InformationenVon As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents chkHatHotel As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents chkBegleitperson As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents chkRechnung As CheckBox
    Friend WithEvents chkGutschrift As CheckBox
    Friend WithEvents chkMailBestaetigung As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents tbBegleitungAnmerkung As TextBox
    Friend WithEvents tbPartnerfirma As TextBox
    Friend WithEvents tbGewonnenDurch As TextBox
    Friend WithEvents tbAnmerkung As TextBox
    Friend WithEvents tbTeilnehmerRechnungsemail As TextBox
    Friend WithEvents dtpAnmeldedatum As DateTimePicker
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btSpeichern As Button
    Friend WithEvents btBeenden As Button
    Friend WithEvents btnSessionZuweisen As Button
    Friend WithEvents chkDoppelbelegung As CheckBox
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents NumGutschrift As NumericUpDown
    Friend WithEvents cbRabattEinheit As ComboBox
    Friend WithEvents cbUnterkunft As ComboBox
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents tbBegleitpersonName As TextBox
    Friend WithEvents btnPersonSelector As Button
    Friend WithEvents cbBegleitung As ComboBox
    Friend WithEvents tbAllergene As TextBox
    Friend WithEvents lbAllergene As Label
    Friend WithEvents cbBilduTonmitschnitt As CheckBox
End Class
