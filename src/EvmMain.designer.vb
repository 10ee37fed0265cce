Partial Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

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
