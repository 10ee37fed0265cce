' Manages the course/date tree trvSchulung: toolbar and context-menu commands add, edit, delete
' and copy courses (level 1, under the root node) and dates (level 2, under a course), and
' drag-and-drop reorders courses. Each command opens a dialog or a Yes/No prompt, then reads the
' stored row back through FMEventmanagement from the shared m_ds and updates node text and Tag.
' Every node carries its DataRow in Tag, and the handlers read the row of SelectedNode, so they
' need a node of the matching level to be selected. After a drop, the new order is saved by
' rewriting sortierung for all courses.
Imports TORTERIO.XMLStructure
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Data
Imports TORTERIO.Oracle
Imports TORTERIO.Common.eClass
Imports TORTERIO.Interfaces
Imports System.Data.OleDb

Partial Public Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC


    ''' <summary>
    ''' Opens FKursAdd in new mode with id 0. On OK the saved course is read again by the id the
    ''' dialog reports and appended under the root node, so the node shows stored values, not dialog
    ''' fields. LoadDatenKurs then refreshes the course data.
    ''' </summary>
    Private Sub cmnKursAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnKursAdd.Click, cmdKursAdd.Click
        Try
            Dim fKursAdd As New FKursAdd(m_ds, EnumKursStatus.Neu, 0)
            fKursAdd.StartPosition = FormStartPosition.CenterParent
            If fKursAdd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim dr As DataRow = TORTERIO.BLL.FMEventmanagement.GetKursByKursAutoid(m_ds, fKursAdd.pKursAutoId)
                ' Image index 0 (normal and selected) marks courses; date nodes use 1.
                Dim Node As New TreeNode(dr("langbez").ToString, 0, 0)
                Node.Tag = dr
                trvSchulung.Nodes(0).Nodes.Add(Node)
                LoadDatenKurs()
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a date under the selected node, whose Tag must be a course row, because kursautoid and
    ''' kurzbez are read from it.
    ''' </summary>
    Private Sub cmnuTerminAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnTerminAdd.Click, cmdTerminAdd.Click
        Try

            Dim drKurs As DataRow = trvSchulung.SelectedNode.Tag
            Dim fTerminAdd As New FTerminAdd(m_ds, CInt(drKurs("kursautoid")), drKurs("kurzbez").ToString, EnumTerminStatus.Neu, 0)
            fTerminAdd.StartPosition = FormStartPosition.CenterParent
            If fTerminAdd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim Node As New TreeNode(fTerminAdd.pTerminbez, 1, 1)
                'Termin-HStruktur holen
                Dim drTermin As DataRow = TORTERIO.BLL.FMEventmanagement.GetTerminByTerminAutoid(m_ds, fTerminAdd.pTerminID)
                Dim NodeText As String = ""
                ' If the new date cannot be read back, the node shows only the description and its
                ' Tag stays Nothing.
                If Not drTermin Is Nothing Then
                    ' Same "description / start date / location" text that the edit and copy
                    ' handlers build, so all date nodes look alike.
                    NodeText = fTerminAdd.pTerminbez & " / " & CDate(drTermin("terminvon")).Date & " / " & drTermin("seminarort").ToString
                Else
                    NodeText = fTerminAdd.pTerminbez
                End If
                Node.Text = NodeText
                Node.Tag = drTermin
                trvSchulung.SelectedNode.Nodes.Add(Node)
            End If
            ' Runs whether or not the dialog was confirmed, reloading the dates of this course.
            LoadDatenTermin(CInt(drKurs("kursautoid")))
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the selected course in FKursAdd's edit mode. On OK only the node text is refreshed;
    ''' Tag keeps the row object it already held.
    ''' </summary>
    Private Sub cmnKursEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnKursEdit.Click, cmdKursEdit.Click
        Try
            Dim dr As DataRow = trvSchulung.SelectedNode.Tag
            Dim fKursAdd As New FKursAdd(m_ds, EnumKursStatus.Bearbeiten, CInt(dr("autoid")))
            fKursAdd.StartPosition = FormStartPosition.CenterParent
            If fKursAdd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim drKurs As DataRow = TORTERIO.BLL.FMEventmanagement.GetKursByKursAutoid(m_ds, fKursAdd.pKursAutoId)
                trvSchulung.SelectedNode.Text = drKurs("langbez").ToString
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the selected date. The dialog's SelectedTerminIDs decides which participant view is
    ''' loaded afterwards.
    ''' </summary>
    Private Sub cmnTerminEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnTerminEdit.Click, cmdTerminEdit.Click
        Try
            Dim dr As DataRow = trvSchulung.SelectedNode.Tag
            Dim fTerminAdd As New FTerminAdd(m_ds, CInt(dr("kursid")), "", EnumTerminStatus.Bearbeiten, CInt(dr("autoid")))
            fTerminAdd.StartPosition = FormStartPosition.CenterParent
            If fTerminAdd.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' A non-empty selection switches to import mode: it is stored under this date's
                ' autoid, m_LoadWithImports is set, and structure, data and extra import data load
                ' in that order. An empty one loads the plain participant structure and data and
                ' removes the import extras.
                If fTerminAdd.SelectedTerminIDs <> "" Then
                    If Not m_SelectedTerminIDS Is Nothing Then
                        ' Clearing first leaves this date's entry as the only one after the Add.
                        m_SelectedTerminIDS.Clear()
                    End If
                    m_SelectedTerminIDS.Add(CInt(dr("autoid")), fTerminAdd.SelectedTerminIDs)
                    m_LoadWithImports = True
                    LoadStrukturWithImports(CInt(dr("autoid")), fTerminAdd.SelectedTerminIDs)
                    LoadDatenWithImports(CInt(dr("autoid")), fTerminAdd.SelectedTerminIDs)
                    LoadImportZusatzData(fTerminAdd.SelectedTerminIDs)
                Else

                    LoadStrukturTeilnehmer()
                    LoadDatenTeilnehmer(CInt(dr("autoid")))
                    RemoveImportZusatzData()
                End If

                Dim drTermin As DataRow = TORTERIO.BLL.FMEventmanagement.GetTerminByTerminAutoid(m_ds, fTerminAdd.pTerminID)
                ' Rebuilds the node text from the re-read row in the same format as when adding.
                trvSchulung.SelectedNode.Text = fTerminAdd.pTerminbez & " / " & CDate(drTermin("terminvon")).Date & " / " & drTermin("seminarort")
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected course after confirmation. The node is removed only when
    ''' DeleteKursByAutoid returns True; a False result leaves the tree unchanged and shows no
    ''' message.
    ''' </summary>
    Private Sub cmnKursDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnKursDel.Click, cmdKursDel.Click
        Try
            Dim msg = MsgBox("Wollen Sie den Kurs wirklich löschen?" & vbNewLine & "Es werden alle dazugehörigen Termine ebenfalls gelöscht", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If msg = MsgBoxResult.Yes Then
                Dim dr As DataRow = trvSchulung.SelectedNode.Tag
                If TORTERIO.BLL.FMEventmanagement.DeleteKursByAutoid(m_ds, CInt(dr("autoid"))) Then
                    MsgBox("Löschen erfolgreich", MsgBoxStyle.Information)
                    trvSchulung.SelectedNode.Remove()
                End If
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for a single date: the node goes only if DeleteTerminByAutoid returns True.
    ''' </summary>
    Private Sub cmnTerminDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnTerminDel.Click, cmdTerminDel.Click
        Try
            Dim msg = MsgBox("Wollen Sie den Termin wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If msg = MsgBoxResult.Yes Then
                Dim dr As DataRow = trvSchulung.SelectedNode.Tag
                If TORTERIO.BLL.FMEventmanagement.DeleteTerminByAutoid(m_ds, CInt(dr("autoid"))) Then
                    MsgBox("Löschen erfolgreich", MsgBoxStyle.Information)
                    trvSchulung.SelectedNode.Remove()
                End If
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected date. TerminAutoID starts at 0 and is passed to CopyTermin before it is
    ''' used to read the copy back, so the new row is found only if CopyTermin sets it.
    ''' </summary>
    Private Sub cmnTerminCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnTerminCopy.Click
        Try
            Dim msg = MsgBox("Wollen Sie den Termin kopieren?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If msg = MsgBoxResult.Yes Then
                Dim drTermin As DataRow = trvSchulung.SelectedNode.Tag
                Dim TerminAutoID As Integer = 0
                TORTERIO.BLL.FMEventmanagement.CopyTermin(m_ds, CInt(drTermin("autoid")), TerminAutoID)
                Dim drTerminNew As DataRow = TORTERIO.BLL.FMEventmanagement.GetTerminByTerminAutoid(m_ds, TerminAutoID)
                Dim Node As New TreeNode(drTerminNew("terminbeschreibung"), 1, 1)
                Node.Text = drTerminNew("terminbeschreibung") & " / " & CDate(drTerminNew("terminvon")).Date & " / " & drTerminNew("seminarort").ToString
                Node.Tag = drTerminNew
                ' The parent of a date is its course, so the copy is appended at the end of the
                ' same course's dates.
                trvSchulung.SelectedNode.Parent.Nodes.Add(Node)
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Kopieren des Termins " & ex.Message, ex)
        End Try
    End Sub
    Private Sub cmnuVersenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuVersenden.Click

    End Sub

    ''' <summary>
    ''' Only courses (level 1) start a drag; the root and dates cannot be moved.
    ''' </summary>
    Public Sub trvSchulung_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles trvSchulung.ItemDrag
        If CType(e.Item, TreeNode).Level = 1 Then
            DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub

    ''' <summary>
    ''' The format string is the full type name under which DoDragDrop stores a TreeNode, so only
    ''' dragged nodes are accepted.
    ''' </summary>
    Public Sub trvSchulung_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvSchulung.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Selects the node under the cursor while dragging; DragDrop later reads SelectedNode as the
    ''' drop target.
    ''' </summary>
    Public Sub trvSchulung_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvSchulung.DragOver
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Dim targetPoint As Point
            Dim targetNode As TreeNode
            ' Get the tree object which is the sender
            Dim selectedTree As TreeView = CType(sender, TreeView)
            ' Retrieve the client coordinates of the drop location.
            targetPoint = selectedTree.PointToClient(New Point(e.X, e.Y))
            ' Select the node at the mouse position.
            targetNode = selectedTree.GetNodeAt(targetPoint)
            If selectedTree.SelectedNode IsNot targetNode Then
                selectedTree.SelectedNode = targetNode
            End If
            Dim TempNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            ' Walk up from the target through its parents, on every event. If the dragged node is
            ' among them, the drop would move a node into its own subtree, so it is refused.
            Do Until targetNode Is Nothing
                If targetNode Is TempNode Then
                    e.Effect = DragDropEffects.None
                    Return
                End If
                targetNode = targetNode.Parent
            Loop
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    ''' <summary>
    ''' The target is the node DragOver last selected, or Nothing when the cursor is below all
    ''' nodes.
    ''' </summary>
    Public Sub trvSchulung_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles trvSchulung.DragDrop
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Dim selectedTree As TreeView = CType(sender, TreeView)
            Dim droppedNodeTemp As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            Dim targetNode As TreeNode = selectedTree.SelectedNode
            ' A date stands for its course; a course dropped onto itself stays where it is.
            If targetNode IsNot Nothing AndAlso targetNode.Level = 2 Then targetNode = targetNode.Parent
            If targetNode Is droppedNodeTemp Then Return

            ' Removing first shifts indexes before Insert reads targetNode.Index. With courses A,
            ' B, C (0, 1, 2): dropping C on A gives C, A, B; dropping A on C removes A (C becomes
            ' index 1) and gives B, A, C, so a course dragged downward lands before its target.
            droppedNodeTemp.Remove()
            If targetNode Is Nothing Then
                ' Below the last node: the course goes to the end of the courses.
                trvSchulung.Nodes(0).Nodes.Add(droppedNodeTemp)
            Else
                ' Dropping on the root node itself uses its Index 0, so the course goes first.
                trvSchulung.Nodes(0).Nodes.Insert(targetNode.Index, droppedNodeTemp)
            End If

            'kurse neu sortieren
            Dim newSort As Integer = 10
            ' Every course under the root is renumbered in tree order in steps of 10, starting
            ' at 10. With three courses the sort values become 10, 20 and 30, whatever they were
            ' before.
            For Each k As TreeNode In trvSchulung.Nodes(0).Nodes
                ' Each course node's Tag must be a row with autoid for the update to be built.
                Dim dr As DataRow = k.Tag
                Dim CmdString As String = "update t_evm_kurse set sortierung=" & newSort & " where autoid=" & dr("autoid")
                ' One statement per course, each executed on its own through m_ds.
                m_ds.ExcecuteNonQuery(CmdString)
                newSort += 10
            Next

            ' Scrolls to the moved course and selects it again, since DragOver changed the
            ' selection while dragging.
            droppedNodeTemp.EnsureVisible()
            selectedTree.SelectedNode = droppedNodeTemp
        End If
    End Sub

    Private Sub cmnuBestaetigung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuBestaetigung.Click

    End Sub
End Class
