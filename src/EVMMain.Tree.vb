' Builds a three-level tree: a root node, then courses, then each course's dates. Selecting a node
' rebuilds the main grid's columns and data for that level. The constructor loads the security
' policy and data source, which the permission routine and every data call rely on. The Load
' handler first marks courses and dates inactive by date, then fills the tree and the other grids.
' A node click first shows the commands that fit the node's level, then re-applies permissions so
' they can hide those commands again. State shared across these handlers includes m_ds,
' m_SecPolicy, m_kursid and m_terminid.
Imports TORTERIO.PlugInLib
Imports TORTERIO.XMLStructure
Imports TORTERIO.XMLStructure.BaseDocuments
Imports TORTERIO.BLL
Imports TORTERIO.BLL.DRARALIO
Imports System.Windows.Forms
Imports TORTERIO.BLL.FMCommon
Imports TORTERIO.Listview
Imports System.ComponentModel
Imports PresentationFramework
Imports System.Xaml
Imports System.Windows.Markup
Imports Secure.Interface


Partial Public Class EVMMain
    Inherits AbstractPlugInUC

    Private m_ReportWindows As New Dictionary(Of Guid, TORTERIO.BLL.DRARALIO.FReports)

    Private m_IstExternerVortragender As Boolean = False

    ''' <summary>
    ''' Key=terminid, Value=terminbeschreibung
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SelectedTerminIDS As New Dictionary(Of Integer, String)

    Private m_AllowRowLeaveEvent As Boolean = False

    ''' <summary>
    ''' These colors serve two purposes: they are the background of inactive course and date nodes,
    ''' and the back color of the matching filter checkboxes set in the Load handler, so each
    ''' checkbox matches the color of the nodes it filters.
    ''' </summary>
    Private ColorInaktivKurs As System.Drawing.Color = System.Drawing.Color.PeachPuff
    Private ColorInaktivTermin As System.Drawing.Color = System.Drawing.Color.Khaki

    Public Shared m_LoadWithImports As Boolean = False

    Protected Shared DecryptPW As String = "<DECRYPT_PASSWORD>"
    Protected Shared DecrypSalt As String = "<DECRYPT_SALT>"

    ''' <summary>
    ''' The value is stored in a Shared field, so every instance sees the last selection passed in.
    ''' The setter assigns an Object to a TORTERIOHashArrayList field, so a value of another type fails
    ''' at runtime.
    ''' </summary>
    Public Shared Property SelElements As Object
        Get
            Return m_SelElements
        End Get
        Set(ByVal value As Object)
            m_SelElements = value
        End Set
    End Property

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()
        ' The policy must be set before LoadBerechtigung below, which reads GroupLevel and
        ' AllowWrite from it.
        m_SecPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy(ProvidedName)
        m_ds = XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource)
        ' With auto-generation off, a grid shows only the columns that the LoadStruktur methods
        ' add explicitly.
        dgAnzeige.AutoGenerateColumns = False
        dgPers.AutoGenerateColumns = False
        dgWarteliste.AutoGenerateColumns = False
        dgSession.AutoGenerateColumns = False

        'Berechtigung laden
        LoadBerechtigung()
        ' The trailing semicolon is part of the key. LoadTree compares the course's
        ' kursverantwortlicher value with this string for exact equality, so for a PNR 4711 only a
        ' stored value of exactly "4711;" matches.
        m_pnrKursVerantwortlicher = FMCommon.GetPNRbyUID(m_ds, DRARALIOSecurityProvider.CurrentUser.ID) & ";"

    End Sub

    Private Sub EVMMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' If the property is not set, CDay mode defaults to False.
        m_CdayMode = TORTERIO.PropertyService.Get(Of Boolean)("RKKView.Eventmanagement.CDayMode", False)

        LoadHeader()


        ' Image index 0 is used for course nodes and index 1 for the root and date nodes in
        ' LoadTree.
        ImageList1.Images.Add(0, My.Resources.Calendar)
        ImageList1.Images.Add(1, My.Resources.Event_Bmp)
        FMEventmanagement.AddDocCat(m_ds, ProvidedName)


        m_pluginmanager = PlugInManager

        ' This runs before LoadTree, so the tree's inactive colors and active filters already
        ' reflect the date-based update.
        KurseTerminInAktivSetzen()

        'Daten für den Tree laden
        LoadTree()
        'Daten für den Persoenliche Übersicht laden
        LoadStrukturPersUebersicht()
        LoadDatenPersUebersicht()

        LoadStrukturWarteliste()
        LoadDatenWarteliste()

        LoadStrukturSession()

        chkAktivKurs.BackColor = ColorInaktivKurs
        chkAktivTermin.BackColor = ColorInaktivTermin

    End Sub


    Private Sub LoadHeader()

        Dim uc As New ucHeader()
        panTop.Controls.Add(uc)
        uc.Title = ProvidedName
        uc.ShowReports = False
        uc.Dock = DockStyle.Fill

    End Sub

    Private Sub LoadBerechtigung()

        Try

            ' A lower GroupLevel means more rights. Above 100, every edit command is hidden
            ' whatever AllowWrite says; at 100 or below, the next block hides them only when
            ' writing is not allowed.
            If m_SecPolicy.GroupLevel > 100 Then

                cmnKursAdd.Visible = False
                cmnKursDel.Visible = False
                cmnKursEdit.Visible = False
                cmnTerminDel.Visible = False
                cmnTerminEdit.Visible = False
                cmnTerminAdd.Visible = False
                cmnTerminCopy.Visible = False
                cmdTerminAdd.Visible = False
                cmdTerminEdit.Visible = False
                cmdKursAdd.Visible = False
                cmdKursEdit.Visible = False
                cmdKursDel.Visible = False
                cmdTerminDel.Visible = False
                cmdVerwaltung.Visible = False
                cmdKalendar.Visible = False
                ' The confirmations menu is disabled rather than hidden, unlike the other
                ' commands.
                cmsBestaetigungen.Enabled = False
            End If

            If m_SecPolicy.GroupLevel <= 100 Then

                If m_SecPolicy.AllowWrite = False Then
                    cmnKursAdd.Visible = False
                    cmnKursDel.Visible = False
                    cmnKursEdit.Visible = False
                    cmnTerminDel.Visible = False
                    cmnTerminEdit.Visible = False
                    cmnTerminAdd.Visible = False
                    cmnTerminCopy.Visible = False
                    cmdTerminAdd.Visible = False
                    cmdTerminEdit.Visible = False
                    cmdKursAdd.Visible = False
                    cmdKursEdit.Visible = False
                    cmdKursDel.Visible = False
                    cmdTerminDel.Visible = False
                    cmdVerwaltung.Visible = False
                    cmsBestaetigungen.Enabled = False
                    cmdKalendar.Visible = False

                End If
            End If




        Catch ex As Exception

        End Try
    End Sub
    Private Sub LoadTree()
        Try

            ' The tree is rebuilt from scratch, so any selection is lost.
            trvSchulung.Nodes.Clear()

            ' The root is Nodes(0) at level 0. Courses are added beneath it at level 1 and dates
            ' at level 2, and the click and select handlers branch on these levels.
            trvSchulung.Nodes.Add("1", "Eventübersicht", 1, 1)

            Dim dt As DataTable = FMEventmanagement.GetKurseAlle(m_ds, chkAktivKurs.Checked, False)
            For Each dr As DataRow In dt.Rows
                'pruefen ob Kurs angezeigt werden soll
                Dim boolShowRow As Boolean = False
                ' Users at level 100 or below see every course. Everyone else sees only courses
                ' for which they are the responsible person.
                If m_SecPolicy.GroupLevel <= 100 Then
                    boolShowRow = True
                Else
                    ' The checks are nested so that a DBNull value is never compared with a string
                    ' under late binding.
                    If IsDBNull(dr.Item("kursverantwortlicher")) = False Then
                        If dr.Item("kursverantwortlicher") <> String.Empty Then
                            If dr.Item("kursverantwortlicher") = m_pnrKursVerantwortlicher Then
                                boolShowRow = True
                            End If
                        End If
                    End If
                End If

                'Kurs anzeigen (Falls Berechtigung ausreicht)
                If boolShowRow = True Then
                    Dim nodekurs As New TreeNode(dr.Item("langbez"), 0, 0)
                    ' AfterSelect reads this row back and takes kursautoid from it, while the date
                    ' lookup below uses autoid, so the course row must supply both columns.
                    nodekurs.Tag = dr 'Kurs-Dataset
                    ' An exception anywhere in this loop jumps to the Catch, which leaves only the
                    ' courses added so far in the tree.
                    If CBool(dr.Item("inaktiv")) = True Then
                        nodekurs.BackColor = ColorInaktivKurs
                    End If

                    'Termine holen..
                    Dim dt1 As DataTable = FMEventmanagement.GetTermineByKursID(m_ds, dr.Item("autoid"), chkAktivTermin.Checked, -1, False, False)

                    For Each dr1 As DataRow In dt1.Rows
                        ' The node text joins the description, the start date formatted by
                        ' DateToString and the venue, separated by " / ".
                        Dim nodtermin As New TreeNode(dr1.Item("terminbeschreibung") & " / " & FMCommon.DateToString(dr1.Item("terminvon")) & " / " & dr1.Item("seminarort"), 1, 1)
                        ' AfterSelect reads autoid and kursid from this date row.
                        nodtermin.Tag = dr1
                        If CBool(dr1.Item("inaktiv")) = True Then
                            nodtermin.BackColor = ColorInaktivTermin
                        End If

                        nodekurs.Nodes.Add(nodtermin)
                    Next dr1
                    ' A course is attached even when it has no dates, so courses without dates
                    ' still appear as leaf nodes.
                    trvSchulung.Nodes(0).Nodes.Add(nodekurs)
                End If
            Next dr

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Befüllen des Trees " & ex.Message, ex)
        End Try

    End Sub

    Public Overrides Sub SelectedGraphElementsChanged(ByVal Elements As TORTERIO.TORTERIOCollections.TORTERIOHashArrayList)

        ' Stored in the Shared property, so the latest selection is visible to every instance.
        SelElements = Elements

    End Sub
    Private Sub KurseTerminInAktivSetzen()
        Try
            FMEventmanagement.SetInAktivByDate(m_ds)
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim inaktiv setzen " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' The branch matches on tab captions. The first tab's caption is rewritten in AfterSelect to
    ''' Kurs-, Termin- or Teilnehmerübersicht, and all of these fall into the Else branch, which
    ''' also clears the filter text.
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting

        'Wenn wir in der Ansicht Personenübersicht sind, dann DatagridFilterBox auf dgPersonenübersicht setzen
        If e.TabPage.Text = "Personenübersicht" Then
            DataGridFilterBox1.Datagrid = dgPers
        ElseIf e.TabPage.Text = "Warteliste" Then
            DataGridFilterBox1.Datagrid = dgWarteliste
        ElseIf e.TabPage.Text = "Session bearbeiten" Then
            DataGridFilterBox1.Datagrid = dgSession
        Else
            'ansonsten auf default Grid setzen
            DataGridFilterBox1.Datagrid = dgAnzeige
            DataGridFilterBox1.SetFiltertext = ""
        End If


    End Sub

    Private Sub trvSchulung_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvSchulung.NodeMouseClick
        Try

            Dim pNode As TreeNode = e.Node
            ' Setting SelectedNode explicitly makes right-clicked nodes the selection as well, so
            ' context-menu commands act on the clicked node. A change of selection also raises
            ' AfterSelect.
            trvSchulung.SelectedNode = pNode

            ' Every node command is hidden first, and the level checks below show only the subset
            ' for the clicked node: course add on the root, date add and course edit or delete on
            ' a course, and date edit, delete or copy on a date.
            cmnTerminAdd.Visible = False
            cmnKursAdd.Visible = False
            cmnKursEdit.Visible = False
            cmnTerminEdit.Visible = False
            cmnKursDel.Visible = False
            cmnTerminDel.Visible = False
            cmnTerminCopy.Visible = False

            cmdTerminAdd.Visible = False
            cmdTerminEdit.Visible = False
            cmdKursAdd.Visible = False
            cmdKursEdit.Visible = False
            cmdKursDel.Visible = False
            cmdTerminDel.Visible = False

            If pNode.Level = 0 Then
                cmnKursAdd.Visible = True
                cmdKursAdd.Visible = True
            ElseIf pNode.Level = 1 Then
                cmnTerminAdd.Visible = True
                cmnKursEdit.Visible = True
                cmnKursDel.Visible = True
                cmdTerminAdd.Visible = True
                cmdKursEdit.Visible = True
                cmdKursDel.Visible = True
            ElseIf pNode.Level = 2 Then
                cmnTerminEdit.Visible = True
                cmnTerminDel.Visible = True
                cmnTerminCopy.Visible = True
                cmdTerminEdit.Visible = True
                cmdTerminDel.Visible = True
            End If

            ' Permissions are applied after the level-based showing because LoadBerechtigung only
            ' hides commands. Calling it last keeps restricted users from seeing them.
            LoadBerechtigung()

            ' View laden
            FMWPFLayer.ApplyListenansicht(m_ds, ProvidedName, "Uebersicht", DRARALIOSecurityProvider.CurrentUser.ID, dgAnzeige)


        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    Private Sub trvSchulung_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvSchulung.AfterSelect


        Try

            ' Import extras from the previously selected date are removed before the new node's
            ' content is built.
            RemoveImportZusatzData()

            ' Each LoadStruktur method only adds columns. Without clearing them here, columns from
            ' the previous node would pile up. The grid goes back to its first cell and then keeps
            ' none: a cell left in edit, or one scrolled to the right, fails the clearing.
            If dgAnzeige.Rows.Count > 0 Then dgAnzeige.CurrentCell = dgAnzeige.Rows(0).Cells(0)
            dgAnzeige.CurrentCell = Nothing
            dgAnzeige.Columns.Clear()

            ' These participant commands stay disabled unless a date node is selected.
            cmnuBestaetigung.Enabled = False
            cmnuRechnung.Enabled = False
            cmnuAlle.Enabled = False
            cmnuKeine.Enabled = False
            EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem.Enabled = False


            ' The upper panel is collapsed by default and opened again only for a date node.
            SplitContainerUebersicht.Panel1Collapsed = True

            'wenn ein Termin selektiert wurde, dann muss das Tab Session bearbeiten sichtbar gemacht werden
            If e.Node.Level = 2 Then
                ' The tab is reinserted at the index saved when it was last removed.
                If TabControl1.TabPages.Contains(TabSessionBearbeiten) = False Then TabControl1.TabPages.Insert(m_TabSessionIndex, TabSessionBearbeiten)

            Else
                If TabControl1.TabPages.Contains(TabSessionBearbeiten) Then
                    ' The session tab's position is remembered before removal so it can be
                    ' reinserted at the same place. m_TabSessionIndex starts at 0 and holds a real
                    ' index only after a removal.
                    m_TabSessionIndex = TabControl1.TabPages.IndexOf(TabSessionBearbeiten)
                    TabControl1.TabPages.Remove(TabSessionBearbeiten)
                End If
            End If


            If e.Node.Level = 0 Then

                LoadStrukturKurs()
                LoadDatenKurs()
                TabControl1.TabPages(0).Text = "Kursübersicht"

            ElseIf e.Node.Level = 1 Then

                'Termine laden

                Dim drKurs As DataRow = trvSchulung.SelectedNode.Tag

                LoadStrukturTermin()
                LoadDatenTermin(drKurs.Item("kursautoid"))
                ' m_kursid is set here for the other handlers that work on the current course.
                m_kursid = drKurs.Item("kursautoid")

                TabControl1.TabPages(0).Text = "Terminübersicht"

            ElseIf e.Node.Level = 2 Then

                cmnuBestaetigung.Enabled = True
                cmnuRechnung.Enabled = True
                cmnuAlle.Enabled = True
                cmnuKeine.Enabled = True
                EmailAnDieSelektiertenBenutzerSchickenCCToolStripMenuItem.Enabled = True

                'Termin (Nodelevel2) laden und Teilnehmer anzeigen
                Dim drTermin As DataRow = trvSchulung.SelectedNode.Tag
                m_terminid = drTermin.Item("autoid")
                ' For a date, both the date id and its parent course id are stored.
                m_kursid = drTermin.Item("kursid")

                ' An empty result means the date has no added data. A non-empty string switches to
                ' the import-aware structure and data and passes the same string to all three
                ' calls.
                Dim strAddedDates As String = FMEventmanagement.GetAddedDatesToTermin(m_ds, drTermin.Item("autoid"))
                If strAddedDates <> "" Then
                    LoadStrukturWithImports(drTermin.Item("autoid"), strAddedDates)
                    LoadDatenWithImports(drTermin.Item("autoid"), strAddedDates)

                    'LabelAddedImports einblenden
                    LoadImportZusatzData(strAddedDates)

                Else
                    LoadStrukturTeilnehmer()
                    LoadDatenTeilnehmer(drTermin.Item("autoid"))
                    RemoveImportZusatzData()
                End If


                LoadContextMenu()

                ' The participant count, the day list and the session grid are loaded on both
                ' paths.
                LoadDatenTeilnehmerAnzahl(drTermin.Item("autoid"))

                LoadTageZuTermin(drTermin.Item("autoid"))

                ' LoadTageZuTermin fills cbTerminTag just before this, so the sessions follow the
                ' selected day. If no day is selected, CInt(Nothing) yields 0.
                LoadDatenSessionEdit(m_ds, drTermin.Item("autoid"), CInt(cbTerminTag.SelectedValue))

                TabControl1.TabPages(0).Text = "Teilnehmerübersicht"

                SplitContainerUebersicht.Panel1Collapsed = False
                ' The splitter distance is set after the panel is expanded.
                SplitContainerUebersicht.SplitterDistance = 30

            End If


        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Selektieren des Knoten " & ex.Message, ex)
        End Try


    End Sub

    Private Sub LoadStrukturKurs()
        Try

            AddTextboxColumnToDG(dgAnzeige, "colGrpID", "Gruppenschlüssel", "grpid", 150, 190)
            AddTextboxColumnToDG(dgAnzeige, "colKurzbez", "Kurzbezeichnung", "kurzbez")
            AddTextboxColumnToDG(dgAnzeige, "colLangbez", "Langbezeichnung", "langbez", 250, 190)
            ' The document link column has an empty header.
            AddLinkColumnToDG(dgAnzeige, "colDokumente", "", "dokumente", 150)
            AddCheckboxColumnToDG(dgAnzeige, "colCHKOeffentlich", "Öffentlich", "isoeffentlich", 70, DataGridViewAutoSizeColumnsMode.None, False)
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Kurse " & ex.Message, ex)
        End Try

    End Sub
    Private Sub LoadStrukturTermin()
        Try
            AddTextboxColumnToDG(dgAnzeige, "colTerminAutoId", "ID", "autoidTermin", 10, 25, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colTermin", "Terminbeschreibung", "terminbeschreibung", 10, 180, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colOrt", "Seminarort", "seminarort", 10, 120, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colTerminVon", "Termin Von", "terminvon", 10, 80, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colTerminBis", "Termin Bis", "terminbis", 10, 80, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colZeitangabe", "Zeit", "zeitangabe", 10, 120, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colTeilnehmerMax", "Max. Teilnehmer", "TeilnehmermaxAnzeige", 10, 80, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colCntAngemeldete", "Anzahl Angemeldete", "cntAngemeldete", 10, 85, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colCntTeilnehmer", "Anzahl Teilnehmer", "cntTeilnehmer", 10, 80, DataGridViewAutoSizeColumnsMode.None)
            AddTextboxColumnToDG(dgAnzeige, "colCntFreie", "Anzahl Freie", "cntFreie", 10, 80, DataGridViewAutoSizeColumnsMode.None)


            ' The assignment image column and the add-participant link are left out only for users
            ' at level 100 or below who lack write permission.
            If m_SecPolicy.GroupLevel > 100 OrElse m_SecPolicy.AllowWrite Then
                AddImageColumnToDG(dgAnzeige, "colZuweisungen", My.Resources.verschieben, 30)
                AddLinkColumnToDG(dgAnzeige, "colTeilnehmerAdd", "", "TeilnehmerAdd", 150)
            End If


            AddLinkColumnToDG(dgAnzeige, "colDokumentTermin", "", "docUpload", 150, , False)

            ' The participant-list report column is added for every user, whatever their
            ' permissions.
            AddImageColumnToDG(dgAnzeige, "colReportTeilnehmerliste", My.Resources.Report, 30)

            AddCheckboxColumnToDG(dgAnzeige, "colCHKOeffentlichTermin", "Öffentlich", "isoeffentlich", 70, DataGridViewAutoSizeColumnsMode.None, False)
            ' The course id is carried as a grid column, so code that works on a row can read the
            ' course from it.
            AddTextboxColumnToDG(dgAnzeige, "colKursAutoId", "Kursautoid", "autoidKurs", 10, 10, DataGridViewAutoSizeColumnsMode.None, , False)
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try

    End Sub
End Class
