<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FZuweisung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FZuweisung))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPers = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbMax = New System.Windows.Forms.Label()
        Me.lbzugew = New System.Windows.Forms.Label()
        Me.chkAufWartelisteSetzen = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdClosePers = New System.Windows.Forms.Button()
        Me.cmdSavePers = New System.Windows.Forms.Button()
        Me.chkWarteliste = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridFilterBox1 = New TORTERIO.DataGridFilterBox()
        Me.dgPers = New TORTERIO.TORTERIO_DataGridView()
        Me.lbAnzahl = New System.Windows.Forms.Label()
        Me.cmdAddPerson = New System.Windows.Forms.Button()
        Me.chkIxuser = New System.Windows.Forms.CheckBox()
        Me.TabFirmen = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridFilterBox2 = New TORTERIO.DataGridFilterBox()
        Me.dgFirma = New TORTERIO.TORTERIO_DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdCloseFirma = New System.Windows.Forms.Button()
        Me.cmdSaveFirma = New System.Windows.Forms.Button()
        Me.cmdAbbruch = New System.Windows.Forms.Button()
        Me.tbAnzahlMitarbeiter = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPers.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.dgPers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFirmen.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.dgFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.tbAnzahlMitarbeiter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPers)
        Me.TabControl1.Controls.Add(Me.TabFirmen)
        Me.TabControl1.Location = New System.Drawing.Point(6, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(898, 507)
        Me.TabControl1.TabIndex = 0
        '
        'TabPers
        '
        Me.TabPers.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPers.Controls.Add(Me.chkAufWartelisteSetzen)
        Me.TabPers.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPers.Controls.Add(Me.chkWarteliste)
        Me.TabPers.Controls.Add(Me.Panel2)
        Me.TabPers.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPers.Controls.Add(Me.chkIxuser)
        Me.TabPers.Controls.Add(Me.dgPers)
        Me.TabPers.Location = New System.Drawing.Point(4, 22)
        Me.TabPers.Name = "TabPers"
        Me.TabPers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPers.Size = New System.Drawing.Size(890, 481)
        Me.TabPers.TabIndex = 0
        Me.TabPers.Text = "Personen"
        Me.TabPers.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lbMax, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbzugew, 1, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(667, 37)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(200, 44)
        Me.TableLayoutPanel3.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "max. Teilnehmer"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 25)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "bereits zugewiesene"
        '
        'lbMax
        '
        Me.lbMax.AutoSize = True
        Me.lbMax.Location = New System.Drawing.Point(123, 3)
        Me.lbMax.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lbMax.Name = "lbMax"
        Me.lbMax.Size = New System.Drawing.Size(34, 13)
        Me.lbMax.TabIndex = 0
        Me.lbMax.Text = "lbmax"
        '
        'lbzugew
        '
        Me.lbzugew.AutoSize = True
        Me.lbzugew.Location = New System.Drawing.Point(123, 25)
        Me.lbzugew.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lbzugew.Name = "lbzugew"
        Me.lbzugew.Size = New System.Drawing.Size(46, 13)
        Me.lbzugew.TabIndex = 1
        Me.lbzugew.Text = "lbzugew"
        '
        'chkAufWartelisteSetzen
        '
        Me.chkAufWartelisteSetzen.AutoSize = True
        Me.chkAufWartelisteSetzen.Location = New System.Drawing.Point(6, 60)
        Me.chkAufWartelisteSetzen.Name = "chkAufWartelisteSetzen"
        Me.chkAufWartelisteSetzen.Size = New System.Drawing.Size(272, 17)
        Me.chkAufWartelisteSetzen.TabIndex = 2
        Me.chkAufWartelisteSetzen.Text = "Selektierte Personen direkt auf die Warteliste setzen"
        Me.chkAufWartelisteSetzen.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdClosePers, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSavePers, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(596, 446)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(288, 29)
        Me.TableLayoutPanel1.TabIndex = 29
        '
        'cmdClosePers
        '
        Me.cmdClosePers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClosePers.Location = New System.Drawing.Point(210, 3)
        Me.cmdClosePers.Name = "cmdClosePers"
        Me.cmdClosePers.Size = New System.Drawing.Size(75, 23)
        Me.cmdClosePers.TabIndex = 1
        Me.cmdClosePers.Text = "Schließen"
        Me.cmdClosePers.UseVisualStyleBackColor = True
        '
        'cmdSavePers
        '
        Me.cmdSavePers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSavePers.Enabled = False
        Me.cmdSavePers.Image = My.Resources.Resources.icon_save
        Me.cmdSavePers.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSavePers.Location = New System.Drawing.Point(120, 3)
        Me.cmdSavePers.Name = "cmdSavePers"
        Me.cmdSavePers.Size = New System.Drawing.Size(84, 23)
        Me.cmdSavePers.TabIndex = 0
        Me.cmdSavePers.Text = "Zuweisen"
        Me.cmdSavePers.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSavePers.UseVisualStyleBackColor = True
        '
        'chkWarteliste
        '
        Me.chkWarteliste.AutoSize = True
        Me.chkWarteliste.Location = New System.Drawing.Point(6, 37)
        Me.chkWarteliste.Name = "chkWarteliste"
        Me.chkWarteliste.Size = New System.Drawing.Size(379, 17)
        Me.chkWarteliste.TabIndex = 1
        Me.chkWarteliste.Text = "Nur Personen anzeigen die sich auf der Warteliste für diesen Kurs befinden"
        Me.chkWarteliste.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = TORTERIO.TORTERIO_Theming.Theming.CurrentTheme.AccentColor
        Me.Panel2.Location = New System.Drawing.Point(5, 81)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(879, 3)
        Me.Panel2.TabIndex = 27
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.DataGridFilterBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbAnzahl)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAddPerson)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(391, 6)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(493, 32)
        Me.FlowLayoutPanel1.TabIndex = 26
        '
        'DataGridFilterBox1
        '
        Me.DataGridFilterBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridFilterBox1.Datagrid = Me.dgPers
        Me.DataGridFilterBox1.ExcludeColumns = New String(-1) {}
        Me.DataGridFilterBox1.FilterDelay = 300
        Me.DataGridFilterBox1.FilterLabel = Me.lbAnzahl
        Me.DataGridFilterBox1.FilterPrefix = Nothing
        Me.DataGridFilterBox1.FilterPrefixOr = False
        Me.DataGridFilterBox1.Location = New System.Drawing.Point(293, 3)
        Me.DataGridFilterBox1.ManualFilter = Nothing
        Me.DataGridFilterBox1.ManualFilterOr = False
        Me.DataGridFilterBox1.MinimumSize = New System.Drawing.Size(0, 22)
        Me.DataGridFilterBox1.Name = "DataGridFilterBox1"
        Me.DataGridFilterBox1.SetFiltertext = ""
        Me.DataGridFilterBox1.Size = New System.Drawing.Size(197, 22)
        Me.DataGridFilterBox1.TabIndex = 0
        '
        'dgPers
        '
        Me.dgPers.AllowUserToAddRows = False
        Me.dgPers.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Cornsilk
        Me.dgPers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPers.BackgroundColor = System.Drawing.Color.White
        Me.dgPers.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgPers.EnableHeadersVisualStyles = False
        Me.dgPers.Location = New System.Drawing.Point(5, 87)
        Me.dgPers.Margin = New System.Windows.Forms.Padding(0)
        Me.dgPers.MultiSelect = False
        Me.dgPers.Name = "dgPers"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgPers.RowHeadersWidth = 25
        Me.dgPers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgPers.ShowEditingIcon = False
        Me.dgPers.Size = New System.Drawing.Size(880, 356)
        Me.dgPers.TabIndex = 19
        '
        'lbAnzahl
        '
        Me.lbAnzahl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbAnzahl.AutoSize = True
        Me.lbAnzahl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAnzahl.Location = New System.Drawing.Point(150, 8)
        Me.lbAnzahl.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lbAnzahl.Name = "lbAnzahl"
        Me.lbAnzahl.Size = New System.Drawing.Size(137, 13)
        Me.lbAnzahl.TabIndex = 25
        Me.lbAnzahl.Text = "keine Daten gefunden!"
        '
        'cmdAddPerson
        '
        Me.cmdAddPerson.Image = My.Resources.Resources.add
        Me.cmdAddPerson.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddPerson.Location = New System.Drawing.Point(26, 3)
        Me.cmdAddPerson.Name = "cmdAddPerson"
        Me.cmdAddPerson.Size = New System.Drawing.Size(118, 23)
        Me.cmdAddPerson.TabIndex = 1
        Me.cmdAddPerson.Text = "Person hinzufügen"
        Me.cmdAddPerson.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddPerson.UseVisualStyleBackColor = True
        '
        'chkIxuser
        '
        Me.chkIxuser.AutoSize = True
        Me.chkIxuser.Location = New System.Drawing.Point(6, 14)
        Me.chkIxuser.Name = "chkIxuser"
        Me.chkIxuser.Size = New System.Drawing.Size(183, 17)
        Me.chkIxuser.TabIndex = 0
        Me.chkIxuser.Text = "nur RKV-View Benutzer anzeigen"
        Me.chkIxuser.UseVisualStyleBackColor = True
        '
        'TabFirmen
        '
        Me.TabFirmen.Controls.Add(Me.FlowLayoutPanel2)
        Me.TabFirmen.Controls.Add(Me.TableLayoutPanel2)
        Me.TabFirmen.Controls.Add(Me.tbAnzahlMitarbeiter)
        Me.TabFirmen.Controls.Add(Me.Label1)
        Me.TabFirmen.Controls.Add(Me.dgFirma)
        Me.TabFirmen.Location = New System.Drawing.Point(4, 22)
        Me.TabFirmen.Name = "TabFirmen"
        Me.TabFirmen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFirmen.Size = New System.Drawing.Size(890, 481)
        Me.TabFirmen.TabIndex = 1
        Me.TabFirmen.Text = "Firmen"
        Me.TabFirmen.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.DataGridFilterBox2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(471, 2)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(416, 32)
        Me.FlowLayoutPanel2.TabIndex = 27
        '
        'DataGridFilterBox2
        '
        Me.DataGridFilterBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridFilterBox2.Datagrid = Me.dgFirma
        Me.DataGridFilterBox2.ExcludeColumns = New String(-1) {}
        Me.DataGridFilterBox2.FilterDelay = 300
        Me.DataGridFilterBox2.FilterLabel = Me.Label2
        Me.DataGridFilterBox2.FilterPrefix = Nothing
        Me.DataGridFilterBox2.FilterPrefixOr = False
        Me.DataGridFilterBox2.Location = New System.Drawing.Point(216, 3)
        Me.DataGridFilterBox2.ManualFilter = Nothing
        Me.DataGridFilterBox2.ManualFilterOr = False
        Me.DataGridFilterBox2.MinimumSize = New System.Drawing.Size(0, 22)
        Me.DataGridFilterBox2.Name = "DataGridFilterBox2"
        Me.DataGridFilterBox2.SetFiltertext = ""
        Me.DataGridFilterBox2.Size = New System.Drawing.Size(197, 22)
        Me.DataGridFilterBox2.TabIndex = 23
        '
        'dgFirma
        '
        Me.dgFirma.AllowUserToAddRows = False
        Me.dgFirma.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Cornsilk
        Me.dgFirma.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgFirma.BackgroundColor = System.Drawing.Color.White
        Me.dgFirma.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFirma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgFirma.EnableHeadersVisualStyles = False
        Me.dgFirma.Location = New System.Drawing.Point(5, 37)
        Me.dgFirma.Margin = New System.Windows.Forms.Padding(0)
        Me.dgFirma.MultiSelect = False
        Me.dgFirma.Name = "dgFirma"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFirma.RowHeadersWidth = 25
        Me.dgFirma.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgFirma.ShowEditingIcon = False
        Me.dgFirma.Size = New System.Drawing.Size(880, 406)
        Me.dgFirma.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(73, 8)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "keine Daten gefunden!"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmdCloseFirma, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdSaveFirma, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdAbbruch, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(596, 446)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(288, 29)
        Me.TableLayoutPanel2.TabIndex = 22
        '
        'cmdCloseFirma
        '
        Me.cmdCloseFirma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCloseFirma.Location = New System.Drawing.Point(210, 3)
        Me.cmdCloseFirma.Name = "cmdCloseFirma"
        Me.cmdCloseFirma.Size = New System.Drawing.Size(75, 23)
        Me.cmdCloseFirma.TabIndex = 2
        Me.cmdCloseFirma.Text = "Schließen"
        Me.cmdCloseFirma.UseVisualStyleBackColor = True
        '
        'cmdSaveFirma
        '
        Me.cmdSaveFirma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveFirma.Enabled = False
        Me.cmdSaveFirma.Image = My.Resources.Resources.icon_save
        Me.cmdSaveFirma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSaveFirma.Location = New System.Drawing.Point(120, 3)
        Me.cmdSaveFirma.Name = "cmdSaveFirma"
        Me.cmdSaveFirma.Size = New System.Drawing.Size(84, 23)
        Me.cmdSaveFirma.TabIndex = 0
        Me.cmdSaveFirma.Text = "Zuweisen"
        Me.cmdSaveFirma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSaveFirma.UseVisualStyleBackColor = True
        '
        'cmdAbbruch
        '
        Me.cmdAbbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbruch.Location = New System.Drawing.Point(32, 3)
        Me.cmdAbbruch.Name = "cmdAbbruch"
        Me.cmdAbbruch.Size = New System.Drawing.Size(78, 23)
        Me.cmdAbbruch.TabIndex = 1
        Me.cmdAbbruch.Text = "Abschließen"
        Me.cmdAbbruch.UseVisualStyleBackColor = True
        Me.cmdAbbruch.Visible = False
        '
        'tbAnzahlMitarbeiter
        '
        Me.tbAnzahlMitarbeiter.Location = New System.Drawing.Point(122, 12)
        Me.tbAnzahlMitarbeiter.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.tbAnzahlMitarbeiter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.tbAnzahlMitarbeiter.Name = "tbAnzahlMitarbeiter"
        Me.tbAnzahlMitarbeiter.Size = New System.Drawing.Size(58, 20)
        Me.tbAnzahlMitarbeiter.TabIndex = 23
        Me.tbAnzahlMitarbeiter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Anzahl der Mitarbeiter"
        '
        'FZuweisung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(906, 512)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FZuweisung"
        Me.Text = "Zuweisung"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPers.ResumeLayout(False)
        Me.TabPers.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.dgPers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFirmen.ResumeLayout(False)
        Me.TabFirmen.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.dgFirma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.tbAnzahlMitarbeiter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPers As System.Windows.Forms.TabPage
    Friend WithEvents TabFirmen As System.Windows.Forms.TabPage
    Friend WithEvents dgPers As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdCloseFirma As System.Windows.Forms.Button
    Friend WithEvents cmdSaveFirma As System.Windows.Forms.Button
    Friend WithEvents cmdAbbruch As System.Windows.Forms.Button
    Friend WithEvents DataGridFilterBox1 As TORTERIO.DataGridFilterBox
    Friend WithEvents dgFirma As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents tbAnzahlMitarbeiter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkIxuser As System.Windows.Forms.CheckBox
    Friend WithEvents lbAnzahl As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkWarteliste As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DataGridFilterBox2 As TORTERIO.DataGridFilterBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdClosePers As System.Windows.Forms.Button
    Friend WithEvents cmdSavePers As System.Windows.Forms.Button
    Friend WithEvents chkAufWartelisteSetzen As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbMax As System.Windows.Forms.Label
    Friend WithEvents lbzugew As System.Windows.Forms.Label
    Friend WithEvents cmdAddPerson As System.Windows.Forms.Button
End Class
