Partial Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.panTop = New System.Windows.Forms.Panel()
        Me.panMain = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdKursAdd = New System.Windows.Forms.Button()
        Me.cmdKursEdit = New System.Windows.Forms.Button()
        Me.cmdKursDel = New System.Windows.Forms.Button()
        Me.cmdTerminAdd = New System.Windows.Forms.Button()
        Me.cmdTerminEdit = New System.Windows.Forms.Button()
        Me.cmdTerminDel = New System.Windows.Forms.Button()
        Me.cmdKalendar = New System.Windows.Forms.Button()
        Me.cmdVerwaltung = New System.Windows.Forms.Button()
        Me.btnSaveView = New System.Windows.Forms.Button()
        Me.chkAktivKurs = New System.Windows.Forms.CheckBox()
        Me.chkAktivTermin = New System.Windows.Forms.CheckBox()
        Me.trvSchulung = New TORTERIO.TORTERIO_TreeView()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnKursAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnKursEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnKursDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnTerminAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnTerminEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnTerminDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnTerminCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridFilterBox1 = New TORTERIO.DataGridFilterBox()
        Me.lbAnzahl = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabUebersicht = New System.Windows.Forms.TabPage()
        Me.TabPers = New System.Windows.Forms.TabPage()
        Me.TabWarteliste = New System.Windows.Forms.TabPage()
        Me.TabSessionBearbeiten = New System.Windows.Forms.TabPage()
        Me.SplitContainerUebersicht = New System.Windows.Forms.SplitContainer()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbmaxAnzahl = New System.Windows.Forms.Label()
        Me.lbAngemeldet = New System.Windows.Forms.Label()
        Me.lbZusage = New System.Windows.Forms.Label()
        Me.LbFreie = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbHotelZimmerbelegt = New System.Windows.Forms.Label()
        Me.lbImportData = New System.Windows.Forms.Label()
        Me.dgAnzeige = New TORTERIO.ADGV.AdvancedDataGridView()
        Me.cmsBestaetigungen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuBestaetigung = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuBestaetigungWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuBestaetigungPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.BestätigungenVersendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusgabeAusdruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAbsageWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAbsagePDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuRechnung = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuAlle = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuKeine = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAn = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuBCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZwischenablageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GutscheineAusdruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnLoginAS2016 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Anwenderseminar2018PersonenblattToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TORTERIOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ISHkleineSchriftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KundenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VortragendeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusstellerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BestätigungenVersendenPDFCDayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedbackbogenCDay2019ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Anmeldelink = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDayPersönlicheAgendaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDayPersönlicheAgendaBegleitpersonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDayUsersecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddPersonTermin = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddBegleitpersonTermin = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddPersonenUnterkunft = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgPers = New TORTERIO.ADGV.AdvancedDataGridView()
        Me.dgWarteliste = New TORTERIO.ADGV.AdvancedDataGridView()
        Me.colZuw = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbTerminTag = New System.Windows.Forms.ComboBox()
        Me.btnSessionAdd = New System.Windows.Forms.Button()
        Me.dgSession = New TORTERIO.ADGV.AdvancedDataGridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbSessionName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbSessionVortragender = New System.Windows.Forms.TextBox()
        Me.btpsVortragender = New System.Windows.Forms.Button()
        Me.cbExternerVortragender = New System.Windows.Forms.CheckBox()
        Me.tbExternerVortragender = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbSessionOrt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbTime = New System.Windows.Forms.ComboBox()
        Me.btnSessionZeitenEdit = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbSessionKategorien = New System.Windows.Forms.TextBox()
        Me.btnKategorienEdit = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbSessionKategorienZus = New System.Windows.Forms.TextBox()
        Me.btnKategorienZusEdit = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NumMaxTeilnehmer = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumMaxTeilnehmerPassiv = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbSessionBeschreibung = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cmsVerwaltung = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuPfadBestaetigung = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbPfadBestaetigung = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuPfadRechnung = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbPfadRechnung = New System.Windows.Forms.ToolStripTextBox()
        Me.panMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'panTop
        '
        Me.panTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop.Name = "panTop"
        Me.panTop.Size = New System.Drawing.Size(1200, 40)
        '
        'panMain
        '
        Me.panMain.Controls.Add(Me.SplitContainer1)
        Me.panMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(1200, 660)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvSchulung)
        Me.SplitContainer1.Panel1.Controls.Add(Me.FlowLayoutPanel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1200, 660)
        Me.SplitContainer1.SplitterDistance = 320
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdKursAdd)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdKursEdit)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdKursDel)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdTerminAdd)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdTerminEdit)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdTerminDel)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdKalendar)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdVerwaltung)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnSaveView)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkAktivKurs)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkAktivTermin)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'cmdKursAdd
        '
        Me.cmdKursAdd.AutoSize = True
        Me.cmdKursAdd.Name = "cmdKursAdd"
        Me.cmdKursAdd.Text = "Neuer Kurs"
        Me.cmdKursAdd.UseVisualStyleBackColor = True
        '
        'cmdKursEdit
        '
        Me.cmdKursEdit.AutoSize = True
        Me.cmdKursEdit.Name = "cmdKursEdit"
        Me.cmdKursEdit.Text = "Kurs bearbeiten"
        Me.cmdKursEdit.UseVisualStyleBackColor = True
        '
        'cmdKursDel
        '
        Me.cmdKursDel.AutoSize = True
        Me.cmdKursDel.Name = "cmdKursDel"
        Me.cmdKursDel.Text = "Kurs löschen"
        Me.cmdKursDel.UseVisualStyleBackColor = True
        '
        'cmdTerminAdd
        '
        Me.cmdTerminAdd.AutoSize = True
        Me.cmdTerminAdd.Name = "cmdTerminAdd"
        Me.cmdTerminAdd.Text = "Neuer Termin"
        Me.cmdTerminAdd.UseVisualStyleBackColor = True
        '
        'cmdTerminEdit
        '
        Me.cmdTerminEdit.AutoSize = True
        Me.cmdTerminEdit.Name = "cmdTerminEdit"
        Me.cmdTerminEdit.Text = "Termin bearbeiten"
        Me.cmdTerminEdit.UseVisualStyleBackColor = True
        '
        'cmdTerminDel
        '
        Me.cmdTerminDel.AutoSize = True
        Me.cmdTerminDel.Name = "cmdTerminDel"
        Me.cmdTerminDel.Text = "Termin löschen"
        Me.cmdTerminDel.UseVisualStyleBackColor = True
        '
        'cmdKalendar
        '
        Me.cmdKalendar.AutoSize = True
        Me.cmdKalendar.Name = "cmdKalendar"
        Me.cmdKalendar.Text = "Kalender"
        Me.cmdKalendar.UseVisualStyleBackColor = True
        '
        'cmdVerwaltung
        '
        Me.cmdVerwaltung.AutoSize = True
        Me.cmdVerwaltung.Name = "cmdVerwaltung"
        Me.cmdVerwaltung.Text = "Verwaltung"
        Me.cmdVerwaltung.UseVisualStyleBackColor = True
        '
        'btnSaveView
        '
        Me.btnSaveView.AutoSize = True
        Me.btnSaveView.Name = "btnSaveView"
        Me.btnSaveView.Text = "Ansicht speichern"
        Me.btnSaveView.UseVisualStyleBackColor = True
        '
        'chkAktivKurs
        '
        Me.chkAktivKurs.AutoSize = True
        Me.chkAktivKurs.Name = "chkAktivKurs"
        Me.chkAktivKurs.Text = "inaktive Kurse anzeigen"
        '
        'chkAktivTermin
        '
        Me.chkAktivTermin.AutoSize = True
        Me.chkAktivTermin.Name = "chkAktivTermin"
        Me.chkAktivTermin.Text = "inaktive Termine anzeigen"
        '
        'trvSchulung
        '
        Me.trvSchulung.AllowDrop = True
        Me.trvSchulung.ContextMenuStrip = Me.cms
        Me.trvSchulung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvSchulung.HideSelection = False
        Me.trvSchulung.ImageList = Me.ImageList1
        Me.trvSchulung.Name = "trvSchulung"
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnKursAdd, Me.cmnKursEdit, Me.cmnKursDel, Me.cmnTerminAdd, Me.cmnTerminEdit, Me.cmnTerminDel, Me.cmnTerminCopy})
        Me.cms.Name = "cms"
        '
        'cmnKursAdd
        '
        Me.cmnKursAdd.Name = "cmnKursAdd"
        Me.cmnKursAdd.Text = "Kurs hinzufügen"
        '
        'cmnKursEdit
        '
        Me.cmnKursEdit.Name = "cmnKursEdit"
        Me.cmnKursEdit.Text = "Kurs bearbeiten"
        '
        'cmnKursDel
        '
        Me.cmnKursDel.Name = "cmnKursDel"
        Me.cmnKursDel.Text = "Kurs löschen"
        '
        'cmnTerminAdd
        '
        Me.cmnTerminAdd.Name = "cmnTerminAdd"
        Me.cmnTerminAdd.Text = "Termin hinzufügen"
        '
        'cmnTerminEdit
        '
        Me.cmnTerminEdit.Name = "cmnTerminEdit"
        Me.cmnTerminEdit.Text = "Termin bearbeiten"
        '
        'cmnTerminDel
        '
        Me.cmnTerminDel.Name = "cmnTerminDel"
        Me.cmnTerminDel.Text = "Termin löschen"
        '
        'cmnTerminCopy
        '
        Me.cmnTerminCopy.Name = "cmnTerminCopy"
        Me.cmnTerminCopy.Text = "Termin kopieren"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.DataGridFilterBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbAnzahl)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'DataGridFilterBox1
        '
        Me.DataGridFilterBox1.Datagrid = Me.dgAnzeige
        Me.DataGridFilterBox1.FilterLabel = Me.lbAnzahl
        Me.DataGridFilterBox1.Name = "DataGridFilterBox1"
        Me.DataGridFilterBox1.Size = New System.Drawing.Size(250, 22)
        '
        'lbAnzahl
        '
        Me.lbAnzahl.AutoSize = True
        Me.lbAnzahl.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lbAnzahl.Name = "lbAnzahl"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabUebersicht)
        Me.TabControl1.Controls.Add(Me.TabPers)
        Me.TabControl1.Controls.Add(Me.TabWarteliste)
        Me.TabControl1.Controls.Add(Me.TabSessionBearbeiten)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabUebersicht
        '
        Me.TabUebersicht.Controls.Add(Me.SplitContainerUebersicht)
        Me.TabUebersicht.Name = "TabUebersicht"
        Me.TabUebersicht.Text = "Kursübersicht"
        Me.TabUebersicht.UseVisualStyleBackColor = True
        '
        'TabPers
        '
        Me.TabPers.Controls.Add(Me.dgPers)
        Me.TabPers.Name = "TabPers"
        Me.TabPers.Text = "Personenübersicht"
        Me.TabPers.UseVisualStyleBackColor = True
        '
        'TabWarteliste
        '
        Me.TabWarteliste.Controls.Add(Me.dgWarteliste)
        Me.TabWarteliste.Name = "TabWarteliste"
        Me.TabWarteliste.Text = "Warteliste"
        Me.TabWarteliste.UseVisualStyleBackColor = True
        '
        'TabSessionBearbeiten
        '
        Me.TabSessionBearbeiten.Controls.Add(Me.TableLayoutPanel1)
        Me.TabSessionBearbeiten.Name = "TabSessionBearbeiten"
        Me.TabSessionBearbeiten.Text = "Session bearbeiten"
        Me.TabSessionBearbeiten.UseVisualStyleBackColor = True
        '
        'SplitContainerUebersicht
        '
        Me.SplitContainerUebersicht.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerUebersicht.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerUebersicht.Name = "SplitContainerUebersicht"
        Me.SplitContainerUebersicht.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainerUebersicht.Panel1.Controls.Add(Me.FlowLayoutPanel6)
        Me.SplitContainerUebersicht.Panel1Collapsed = True
        Me.SplitContainerUebersicht.Panel2.Controls.Add(Me.dgAnzeige)
        Me.SplitContainerUebersicht.Size = New System.Drawing.Size(850, 600)
        Me.SplitContainerUebersicht.SplitterDistance = 30
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.lbmaxAnzahl)
        Me.FlowLayoutPanel6.Controls.Add(Me.lbAngemeldet)
        Me.FlowLayoutPanel6.Controls.Add(Me.lbZusage)
        Me.FlowLayoutPanel6.Controls.Add(Me.LbFreie)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label12)
        Me.FlowLayoutPanel6.Controls.Add(Me.lbHotelZimmerbelegt)
        Me.FlowLayoutPanel6.Controls.Add(Me.lbImportData)
        Me.FlowLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        '
        'lbmaxAnzahl
        '
        Me.lbmaxAnzahl.AutoSize = True
        Me.lbmaxAnzahl.Margin = New System.Windows.Forms.Padding(3, 6, 12, 0)
        Me.lbmaxAnzahl.Name = "lbmaxAnzahl"
        '
        'lbAngemeldet
        '
        Me.lbAngemeldet.AutoSize = True
        Me.lbAngemeldet.Margin = New System.Windows.Forms.Padding(3, 6, 12, 0)
        Me.lbAngemeldet.Name = "lbAngemeldet"
        '
        'lbZusage
        '
        Me.lbZusage.AutoSize = True
        Me.lbZusage.Margin = New System.Windows.Forms.Padding(3, 6, 12, 0)
        Me.lbZusage.Name = "lbZusage"
        '
        'LbFreie
        '
        Me.LbFreie.AutoSize = True
        Me.LbFreie.Margin = New System.Windows.Forms.Padding(3, 6, 12, 0)
        Me.LbFreie.Name = "LbFreie"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 6, 12, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Hotelzimmer:"
        '
        'lbHotelZimmerbelegt
        '
        Me.lbHotelZimmerbelegt.AutoSize = True
        Me.lbHotelZimmerbelegt.Margin = New System.Windows.Forms.Padding(3, 6, 12, 0)
        Me.lbHotelZimmerbelegt.Name = "lbHotelZimmerbelegt"
        '
        'lbImportData
        '
        Me.lbImportData.AutoSize = True
        Me.lbImportData.Margin = New System.Windows.Forms.Padding(3, 6, 12, 0)
        Me.lbImportData.Name = "lbImportData"
        '
        'dgAnzeige
        '
        Me.dgAnzeige.AllowUserToAddRows = False
        Me.dgAnzeige.AllowUserToDeleteRows = False
        Me.dgAnzeige.ContextMenuStrip = Me.cmsBestaetigungen
        Me.dgAnzeige.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAnzeige.Name = "dgAnzeige"
        '
        'cmsBestaetigungen
        '
        Me.cmsBestaetigungen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuBestaetigung, Me.BestätigungenVersendenToolStripMenuItem, Me.AusgabeAusdruckenToolStripMenuItem, Me.cmnuRechnung, Me.ToolStripSeparator1, Me.cmnuAlle, Me.cmnuKeine, Me.ToolStripSeparator3, Me.EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem, Me.GutscheineAusdruckenToolStripMenuItem, Me.cmnLoginAS2016, Me.Anwenderseminar2018PersonenblattToolStripMenuItem, Me.ToolStripSeparator4, Me.BestätigungenVersendenPDFCDayToolStripMenuItem, Me.FeedbackbogenCDay2019ToolStripMenuItem, Me.Anmeldelink, Me.CDayPersönlicheAgendaToolStripMenuItem, Me.CDayPersönlicheAgendaBegleitpersonToolStripMenuItem, Me.CDayUsersecToolStripMenuItem, Me.ToolStripSeparator5, Me.AddPersonTermin, Me.AddBegleitpersonTermin, Me.AddPersonenUnterkunft})
        Me.cmsBestaetigungen.Name = "cmsBestaetigungen"
        '
        'cmnuBestaetigung
        '
        Me.cmnuBestaetigung.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuBestaetigungWord, Me.cmnuBestaetigungPDF})
        Me.cmnuBestaetigung.Name = "cmnuBestaetigung"
        Me.cmnuBestaetigung.Text = "Bestätigung"
        '
        'cmnuBestaetigungWord
        '
        Me.cmnuBestaetigungWord.Name = "cmnuBestaetigungWord"
        Me.cmnuBestaetigungWord.Text = "Word"
        '
        'cmnuBestaetigungPDF
        '
        Me.cmnuBestaetigungPDF.Name = "cmnuBestaetigungPDF"
        Me.cmnuBestaetigungPDF.Text = "PDF"
        '
        'BestätigungenVersendenToolStripMenuItem
        '
        Me.BestätigungenVersendenToolStripMenuItem.Name = "BestätigungenVersendenToolStripMenuItem"
        Me.BestätigungenVersendenToolStripMenuItem.Text = "Bestätigungen versenden"
        '
        'AusgabeAusdruckenToolStripMenuItem
        '
        Me.AusgabeAusdruckenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuAbsageWord, Me.cmnuAbsagePDF})
        Me.AusgabeAusdruckenToolStripMenuItem.Name = "AusgabeAusdruckenToolStripMenuItem"
        Me.AusgabeAusdruckenToolStripMenuItem.Text = "Absage"
        '
        'cmnuAbsageWord
        '
        Me.cmnuAbsageWord.Name = "cmnuAbsageWord"
        Me.cmnuAbsageWord.Text = "Word"
        '
        'cmnuAbsagePDF
        '
        Me.cmnuAbsagePDF.Name = "cmnuAbsagePDF"
        Me.cmnuAbsagePDF.Text = "PDF"
        '
        'cmnuRechnung
        '
        Me.cmnuRechnung.Name = "cmnuRechnung"
        Me.cmnuRechnung.Text = "Rechnung"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'cmnuAlle
        '
        Me.cmnuAlle.Name = "cmnuAlle"
        Me.cmnuAlle.Text = "Alle auswählen"
        '
        'cmnuKeine
        '
        Me.cmnuKeine.Name = "cmnuKeine"
        Me.cmnuKeine.Text = "Keine auswählen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem
        '
        Me.EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuAn, Me.cmnuCC, Me.cmnuBCC, Me.ZwischenablageToolStripMenuItem})
        Me.EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem.Name = "EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem"
        Me.EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem.Text = "E-Mail an die selektierten Benutzer schicken"
        '
        'cmnuAn
        '
        Me.cmnuAn.Name = "cmnuAn"
        Me.cmnuAn.Text = "An"
        '
        'cmnuCC
        '
        Me.cmnuCC.Name = "cmnuCC"
        Me.cmnuCC.Text = "CC"
        '
        'cmnuBCC
        '
        Me.cmnuBCC.Name = "cmnuBCC"
        Me.cmnuBCC.Text = "BCC"
        '
        'ZwischenablageToolStripMenuItem
        '
        Me.ZwischenablageToolStripMenuItem.Name = "ZwischenablageToolStripMenuItem"
        Me.ZwischenablageToolStripMenuItem.Text = "Zwischenablage"
        '
        'GutscheineAusdruckenToolStripMenuItem
        '
        Me.GutscheineAusdruckenToolStripMenuItem.Name = "GutscheineAusdruckenToolStripMenuItem"
        Me.GutscheineAusdruckenToolStripMenuItem.Text = "Gutscheine ausdrucken"
        '
        'cmnLoginAS2016
        '
        Me.cmnLoginAS2016.Name = "cmnLoginAS2016"
        Me.cmnLoginAS2016.Text = "Login Anwenderseminar"
        '
        'Anwenderseminar2018PersonenblattToolStripMenuItem
        '
        Me.Anwenderseminar2018PersonenblattToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TORTERIOToolStripMenuItem, Me.ISHkleineSchriftToolStripMenuItem, Me.KundenToolStripMenuItem, Me.VortragendeToolStripMenuItem, Me.AusstellerToolStripMenuItem})
        Me.Anwenderseminar2018PersonenblattToolStripMenuItem.Name = "Anwenderseminar2018PersonenblattToolStripMenuItem"
        Me.Anwenderseminar2018PersonenblattToolStripMenuItem.Text = "Anwenderseminar Personenblatt"
        '
        'TORTERIOToolStripMenuItem
        '
        Me.TORTERIOToolStripMenuItem.Name = "TORTERIOToolStripMenuItem"
        Me.TORTERIOToolStripMenuItem.Text = "TORTERIO"
        '
        'ISHkleineSchriftToolStripMenuItem
        '
        Me.ISHkleineSchriftToolStripMenuItem.Name = "ISHkleineSchriftToolStripMenuItem"
        Me.ISHkleineSchriftToolStripMenuItem.Text = "TORTERIO kleine Schrift"
        '
        'KundenToolStripMenuItem
        '
        Me.KundenToolStripMenuItem.Name = "KundenToolStripMenuItem"
        Me.KundenToolStripMenuItem.Text = "Kunden"
        '
        'VortragendeToolStripMenuItem
        '
        Me.VortragendeToolStripMenuItem.Name = "VortragendeToolStripMenuItem"
        Me.VortragendeToolStripMenuItem.Text = "Vortragende"
        '
        'AusstellerToolStripMenuItem
        '
        Me.AusstellerToolStripMenuItem.Name = "AusstellerToolStripMenuItem"
        Me.AusstellerToolStripMenuItem.Text = "Aussteller"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'BestätigungenVersendenPDFCDayToolStripMenuItem
        '
        Me.BestätigungenVersendenPDFCDayToolStripMenuItem.Name = "BestätigungenVersendenPDFCDayToolStripMenuItem"
        Me.BestätigungenVersendenPDFCDayToolStripMenuItem.Text = "Bestätigungen versenden PDF (C-Day)"
        '
        'FeedbackbogenCDay2019ToolStripMenuItem
        '
        Me.FeedbackbogenCDay2019ToolStripMenuItem.Name = "FeedbackbogenCDay2019ToolStripMenuItem"
        Me.FeedbackbogenCDay2019ToolStripMenuItem.Text = "Feedbackbogen C-Day"
        '
        'Anmeldelink
        '
        Me.Anmeldelink.Name = "Anmeldelink"
        Me.Anmeldelink.Text = "Anmeldelink"
        '
        'CDayPersönlicheAgendaToolStripMenuItem
        '
        Me.CDayPersönlicheAgendaToolStripMenuItem.Name = "CDayPersönlicheAgendaToolStripMenuItem"
        Me.CDayPersönlicheAgendaToolStripMenuItem.Text = "C-Day persönliche Agenda"
        '
        'CDayPersönlicheAgendaBegleitpersonToolStripMenuItem
        '
        Me.CDayPersönlicheAgendaBegleitpersonToolStripMenuItem.Name = "CDayPersönlicheAgendaBegleitpersonToolStripMenuItem"
        Me.CDayPersönlicheAgendaBegleitpersonToolStripMenuItem.Text = "C-Day persönliche Agenda Begleitperson"
        '
        'CDayUsersecToolStripMenuItem
        '
        Me.CDayUsersecToolStripMenuItem.Name = "CDayUsersecToolStripMenuItem"
        Me.CDayUsersecToolStripMenuItem.Text = "C-Day Usersecurity"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'AddPersonTermin
        '
        Me.AddPersonTermin.Name = "AddPersonTermin"
        Me.AddPersonTermin.Text = "Personen zu Termin hinzufügen"
        '
        'AddBegleitpersonTermin
        '
        Me.AddBegleitpersonTermin.Name = "AddBegleitpersonTermin"
        Me.AddBegleitpersonTermin.Text = "Begleitpersonen zu Termin hinzufügen"
        '
        'AddPersonenUnterkunft
        '
        Me.AddPersonenUnterkunft.Name = "AddPersonenUnterkunft"
        Me.AddPersonenUnterkunft.Text = "Personen zu Unterkunft hinzufügen"
        '
        'dgPers
        '
        Me.dgPers.AllowUserToAddRows = False
        Me.dgPers.AllowUserToDeleteRows = False
        Me.dgPers.ReadOnly = True
        Me.dgPers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPers.Name = "dgPers"
        '
        'dgWarteliste
        '
        Me.dgWarteliste.AllowUserToAddRows = False
        Me.dgWarteliste.AllowUserToDeleteRows = False
        Me.dgWarteliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colZuw})
        Me.dgWarteliste.ReadOnly = True
        Me.dgWarteliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgWarteliste.Name = "dgWarteliste"
        '
        'colZuw
        '
        Me.colZuw.HeaderText = ""
        Me.colZuw.Name = "colZuw"
        Me.colZuw.Text = "aus Warteliste entfernen"
        Me.colZuw.UseColumnTextForButtonValue = True
        Me.colZuw.Width = 140
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgSession, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel4, 2)
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel4.Controls.Add(Me.cbTerminTag)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnSessionAdd)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnSessionZeitenEdit)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Tag"
        '
        'cbTerminTag
        '
        Me.cbTerminTag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTerminTag.Name = "cbTerminTag"
        Me.cbTerminTag.Size = New System.Drawing.Size(160, 21)
        '
        'btnSessionAdd
        '
        Me.btnSessionAdd.AutoSize = True
        Me.btnSessionAdd.Name = "btnSessionAdd"
        Me.btnSessionAdd.Text = "Session hinzufügen"
        Me.btnSessionAdd.UseVisualStyleBackColor = True
        '
        'btnSessionZeitenEdit
        '
        Me.btnSessionZeitenEdit.AutoSize = True
        Me.btnSessionZeitenEdit.Name = "btnSessionZeitenEdit"
        Me.btnSessionZeitenEdit.Text = "Zeiten bearbeiten"
        Me.btnSessionZeitenEdit.UseVisualStyleBackColor = True
        '
        'dgSession
        '
        Me.dgSession.AllowUserToAddRows = False
        Me.dgSession.AllowUserToDeleteRows = False
        Me.dgSession.MultiSelect = False
        Me.dgSession.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSession.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSession.Name = "dgSession"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tbSessionName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.tbSessionVortragender, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btpsVortragender, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cbExternerVortragender, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.tbExternerVortragender, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.tbSessionOrt, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbTime, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.tbSessionKategorien, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.btnKategorienEdit, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.tbSessionKategorienZus, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.btnKategorienZusEdit, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.NumMaxTeilnehmer, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.NumMaxTeilnehmerPassiv, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.tbSessionBeschreibung, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel5, 1, 10)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Name"
        '
        'tbSessionName
        '
        Me.tbSessionName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSessionName.Name = "tbSessionName"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Vortragender"
        '
        'tbSessionVortragender
        '
        Me.tbSessionVortragender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSessionVortragender.Name = "tbSessionVortragender"
        '
        'btpsVortragender
        '
        Me.btpsVortragender.Name = "btpsVortragender"
        Me.btpsVortragender.Size = New System.Drawing.Size(30, 23)
        Me.btpsVortragender.Text = "..."
        Me.btpsVortragender.UseVisualStyleBackColor = True
        '
        'cbExternerVortragender
        '
        Me.cbExternerVortragender.AutoSize = True
        Me.cbExternerVortragender.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.cbExternerVortragender.Name = "cbExternerVortragender"
        Me.cbExternerVortragender.Text = "Externer Vortragender"
        '
        'tbExternerVortragender
        '
        Me.tbExternerVortragender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbExternerVortragender.Enabled = False
        Me.tbExternerVortragender.Name = "tbExternerVortragender"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Ort"
        '
        'tbSessionOrt
        '
        Me.tbSessionOrt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSessionOrt.Name = "tbSessionOrt"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Zeit"
        '
        'cbTime
        '
        Me.cbTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbTime.Name = "cbTime"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Kategorien"
        '
        'tbSessionKategorien
        '
        Me.tbSessionKategorien.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSessionKategorien.Name = "tbSessionKategorien"
        '
        'btnKategorienEdit
        '
        Me.btnKategorienEdit.Name = "btnKategorienEdit"
        Me.btnKategorienEdit.Size = New System.Drawing.Size(30, 23)
        Me.btnKategorienEdit.Text = "..."
        Me.btnKategorienEdit.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Zus. Kategorien"
        '
        'tbSessionKategorienZus
        '
        Me.tbSessionKategorienZus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSessionKategorienZus.Name = "tbSessionKategorienZus"
        '
        'btnKategorienZusEdit
        '
        Me.btnKategorienZusEdit.Name = "btnKategorienZusEdit"
        Me.btnKategorienZusEdit.Size = New System.Drawing.Size(30, 23)
        Me.btnKategorienZusEdit.Text = "..."
        Me.btnKategorienZusEdit.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Max. Teilnehmer"
        '
        'NumMaxTeilnehmer
        '
        Me.NumMaxTeilnehmer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumMaxTeilnehmer.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumMaxTeilnehmer.Name = "NumMaxTeilnehmer"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Max. Teilnehmer passiv"
        '
        'NumMaxTeilnehmerPassiv
        '
        Me.NumMaxTeilnehmerPassiv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumMaxTeilnehmerPassiv.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumMaxTeilnehmerPassiv.Name = "NumMaxTeilnehmerPassiv"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Beschreibung"
        '
        'tbSessionBeschreibung
        '
        Me.tbSessionBeschreibung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSessionBeschreibung.Name = "tbSessionBeschreibung"
        Me.tbSessionBeschreibung.Multiline = True
        Me.tbSessionBeschreibung.Size = New System.Drawing.Size(200, 80)
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        '
        'btnSave
        '
        Me.btnSave.AutoSize = True
        Me.btnSave.Image = My.Resources.Resources.icon_save
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Text = "Speichern"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cmsVerwaltung
        '
        Me.cmsVerwaltung.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuPfadBestaetigung, Me.tbPfadBestaetigung, Me.ToolStripSeparator2, Me.cmnuPfadRechnung, Me.tbPfadRechnung})
        Me.cmsVerwaltung.Name = "cmsVerwaltung"
        '
        'cmnuPfadBestaetigung
        '
        Me.cmnuPfadBestaetigung.Name = "cmnuPfadBestaetigung"
        Me.cmnuPfadBestaetigung.Text = "Speicherpfad Bestätigungen"
        '
        'tbPfadBestaetigung
        '
        Me.tbPfadBestaetigung.ReadOnly = True
        Me.tbPfadBestaetigung.Name = "tbPfadBestaetigung"
        Me.tbPfadBestaetigung.Size = New System.Drawing.Size(300, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'cmnuPfadRechnung
        '
        Me.cmnuPfadRechnung.Name = "cmnuPfadRechnung"
        Me.cmnuPfadRechnung.Text = "Speicherpfad Rechnungen"
        '
        'tbPfadRechnung
        '
        Me.tbPfadRechnung.ReadOnly = True
        Me.tbPfadRechnung.Name = "tbPfadRechnung"
        Me.tbPfadRechnung.Size = New System.Drawing.Size(300, 23)
        '
        'EVMMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panMain)
        Me.Controls.Add(Me.panTop)
        Me.Name = "EVMMain"
        Me.Size = New System.Drawing.Size(1200, 700)
        Me.panMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmnuPfadRechnung As ToolStripMenuItem
    Friend WithEvents tbPfadBestaetigung As ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tbPfadRechnung As ToolStripTextBox
    Friend WithEvents cmdKalendar As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents dgAnzeige As TORTERIO.ADGV.AdvancedDataGridView
    Friend WithEvents dgPers As TORTERIO.ADGV.AdvancedDataGridView
    Friend WithEvents dgWarteliste As TORTERIO.ADGV.AdvancedDataGridView
    Friend WithEvents DataGridFilterBox1 As TORTERIO.DataGridFilterBox
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmnuAn As ToolStripMenuItem
    Friend WithEvents cmnuCC As ToolStripMenuItem
    Friend WithEvents cmnuBCC As ToolStripMenuItem
    Friend WithEvents ZwischenablageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GutscheineAusdruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmnLoginAS2016 As ToolStripMenuItem
    Friend WithEvents BestätigungenVersendenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmnuBestaetigungWord As ToolStripMenuItem
    Friend WithEvents cmnuBestaetigungPDF As ToolStripMenuItem
    Friend WithEvents AusgabeAusdruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmnuAbsageWord As ToolStripMenuItem
    Friend WithEvents cmnuAbsagePDF As ToolStripMenuItem
    Friend WithEvents Anwenderseminar2018PersonenblattToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TORTERIOToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KundenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VortragendeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AusstellerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BestätigungenVersendenPDFCDayToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FeedbackbogenCDay2019ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents Anmeldelink As ToolStripMenuItem
    Friend WithEvents CDayPersönlicheAgendaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CDayPersönlicheAgendaBegleitpersonToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabSessionBearbeiten As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents dgSession As TORTERIO.ADGV.AdvancedDataGridView
    Friend WithEvents FlowLayoutPanel4 As FlowLayoutPanel
    Friend WithEvents cbTerminTag As ComboBox
    Friend WithEvents btnSessionAdd As Button
End Class
