' Declares the fields, constants and designer-managed controls of a plug-in user control built on
' AbstractPlugInUC, which the PlugInInfo and SecurityInfo attributes register under the name
' "Eventmanagement". It holds references to a data source, a security policy and a plug-in
' manager, plus the current Kurs and Termin ids and a selection list that every instance shares.
' The controls pair add, edit and delete buttons and menu items for Kurs and Termin entries, and
' add tabs, count labels and context menus for confirmation and administration commands.
Imports TORTERIO
Imports TORTERIO.PlugInLib
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL.DRARALIO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Net.Mail
Imports System.Drawing.Drawing2D
Imports RKVViewSelection.ISHBL
Imports SelectionbyTreeview = RKVViewSelection.ISHBL.clsISHBL.SelectionbyTreeview

<PlugInInfo("Eventmanagement", True, "Eventmanagement", False, "", True)>
<SecurityInfo(New String() {"Eventmanagement", "Eventmanagement"})>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class EVMMain
    Inherits AbstractPlugInUC
    ''' <summary>
    ''' These three integers start at 0 until code assigns them, so 0 is what any reader sees before
    ''' a selection is stored.
    ''' </summary>
    Private m_TabSessionIndex As Integer
    Private m_terminid As Integer
    Private m_kursid As Integer


#Region "Variables"

    Private m_ds As TORTERIODataSource
    Private m_SecPolicy As DRARALIOSecurityPolicy
    Private m_pluginmanager As PlugInManager
    ''' <summary>
    ''' This value matches the string passed to both the PlugInInfo and SecurityInfo attributes
    ''' above, so changing one without the others leaves the registered name and this constant out
    ''' of step.
    ''' </summary>
    Public Const ProvidedName As String = "Eventmanagement"

    Private m_pnrKursVerantwortlicher As String

    ''' <summary>
    ''' A Boolean field starts as False, so this mode is off until something sets it.
    ''' </summary>
    Private m_CdayMode As Boolean

    'alle selektierten Zeilen könnenm mit der Tastaturkombination STRG+A im TERMINGRID markiert werden

    'Schutz vor Veränderung der Markierung in einer Datatabelle

    Private m_dt As DataTable

    ''' <summary>
    ''' Being Shared, this one list is common to every EVMMain instance, and a change made through
    ''' one control is seen by all others in the same process.
    ''' </summary>
    Public Shared m_SelElements As TORTERIOCollections.TORTERIOHashArrayList
#End Region



    ''' <summary>
    ''' Public constants are compiled into the code that references them, so other assemblies that
    ''' use these values keep the old numbers until they are rebuilt.
    ''' </summary>
    Public Const DOC_CAT_PERSDOC As Integer = 1450   'Personaldokumentenkategorie in DRARALIO
    Public Const DOC_WID_PERSDOC As Integer = 10     'Weblink ID aus RKViewerWebLink in RKViewer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new object to one of
    ''' these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents panTop As System.Windows.Forms.Panel
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnKursAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuSelect As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeselectAll As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents panEVM As System.Windows.Forms.Panel

    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmnTerminAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnKursEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnTerminEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbAnzahl As System.Windows.Forms.Label
    Friend WithEvents cmnKursDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnTerminDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkAktivTermin As System.Windows.Forms.CheckBox
    Friend WithEvents chkAktivKurs As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdKursAdd As System.Windows.Forms.Button
    Friend WithEvents cmdKursEdit As System.Windows.Forms.Button
    Friend WithEvents cmdTerminAdd As System.Windows.Forms.Button
    Friend WithEvents cmdTerminEdit As System.Windows.Forms.Button
    Friend WithEvents cmdKursDel As System.Windows.Forms.Button
    Friend WithEvents cmdTerminDel As System.Windows.Forms.Button
    ''' <summary>
    ''' This tab control is meant to hold the three tab pages declared here: TabUebersicht, TabPers
    ''' and TabWarteliste.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabUebersicht As System.Windows.Forms.TabPage
    Friend WithEvents TabPers As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainerUebersicht As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbAngemeldet As System.Windows.Forms.Label
    Friend WithEvents LbFreie As System.Windows.Forms.Label
    Friend WithEvents lbmaxAnzahl As System.Windows.Forms.Label
    Friend WithEvents lbZusage As System.Windows.Forms.Label
    Friend WithEvents TabWarteliste As System.Windows.Forms.TabPage
    Friend WithEvents cmnTerminCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuVersenden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdVerwaltung As System.Windows.Forms.Button
    ''' <summary>
    ''' cmsBestaetigungen groups the confirmation, invoice, all and none items, with a separator
    ''' between them, while cmsVerwaltung carries the path item.
    ''' </summary>
    Friend WithEvents cmsBestaetigungen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuBestaetigung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuRechnung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnuAlle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuKeine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsVerwaltung As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuPfadBestaetigung As System.Windows.Forms.ToolStripMenuItem

End Class
