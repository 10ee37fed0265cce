''' <summary>
''' Drives course handling in EVMMain against a freshly reset seed: adding and renaming a course
''' through FKursAdd, refusing an empty long name, deleting a course with its dates, reordering by
''' drag and drop, hiding date commands for another signed-in user, and writing the public flag from
''' the grid. Tree positions are picked with Plugin.SelectNode, and dialogs and confirmations go
''' through Plugin.Modal. Protected mouse handlers are raised by reflection; the tree's drag
''' handlers are called directly. Results are read back from t_evm_kurse, t_evm_termin and the tree.
''' </summary>
Public Class KursTests

    <Fact>
    Public Sub AddsAndEditsCourse()
        Using p As New Plugin
            ' With no indexes, the root node itself is selected.
            p.SelectNode()
            Plugin.Modal(Sub() p.Main.cmdKursAdd.PerformClick(),
                         Sub(f)
                             Dim d = CType(f, FKursAdd)
                             d.cbGruppe.Text = "SEM" : d.cbKursID.Text = "9" : d.cbKurz.Text = "NEU" : d.cbLang.Text = "Neuer Kurs" : d.tbKurspreis.Text = "99"
                             d.cmdSave.PerformClick()
                         End Sub)
            ' grpid joins the group and the course ID as SEM:9, and sortierung comes out as 40,
            ' one step of 10 past the seed's highest value of 30.
            Assert.Equal("SEM:9|NEU|99,00|40", String.Join("|", Plugin.Ds.RunQuery("select grpid, kurzbez, preis, sortierung from t_evm_kurse where langbez='Neuer Kurs'").Rows(0).ItemArray))
            ' The new course appears as the third node below the root.
            p.SelectNode(2)
            Dim kursID As String = Nothing
            Plugin.Modal(Sub() p.Main.cmdKursEdit.PerformClick(),
                         Sub(f)
                             Dim d = CType(f, FKursAdd)
                             kursID = d.cbKursID.Text
                             d.cbLang.Text = "Kurs umbenannt"
                             d.cmdSave.PerformClick()
                         End Sub)
            ' The edit dialog shows the course's ID, 9.
            Assert.Equal("9", kursID)
            Assert.Equal("Kurs umbenannt", p.Main.trvSchulung.Nodes(0).Nodes(2).Text)
            Assert.Equal("SEM:9", Plugin.Scalar("select grpid from t_evm_kurse where langbez='Kurs umbenannt'"))
        End Using
    End Sub

    <Fact>
    Public Sub RefusesCourseWithEmptyRequiredField()
        Using p As New Plugin
            p.SelectNode()
            Plugin.Modal(Sub() p.Main.cmdKursAdd.PerformClick(),
                         Sub(f)
                             Dim d = CType(f, FKursAdd)
                             d.cbLang.Text = ""
                             d.cmdSave.PerformClick()
                             ' The refused save leaves the dialog open, so it is closed here;
                             ' otherwise Modal would fail it after ten seconds. A message box the
                             ' save opens gets Modal's Yes/OK answer.
                             d.cmdClose.PerformClick()
                         End Sub)
            ' The seed's three courses are all that remain, and the tree still lists two of them.
            Assert.Equal(3L, Plugin.Scalar("select count(*) from t_evm_kurse"))
            Assert.Equal(2, p.Main.trvSchulung.Nodes(0).Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DeletesCourseWithItsDates()
        Using p As New Plugin
            p.SelectNode(1)
            ' No handler is given, so Modal answers the confirmation with Yes or OK.
            Plugin.Modal(Sub() p.Main.cmdKursDel.PerformClick())
            Assert.Equal(0L, Plugin.Scalar("select count(*) from t_evm_kurse where autoid=2"))
            ' The course's dates in t_evm_termin are deleted with it.
            Assert.Equal(0L, Plugin.Scalar("select count(*) from t_evm_termin where kursid=2"))
            Assert.Equal(1, p.Main.trvSchulung.Nodes(0).Nodes.Count)
        End Using
    End Sub

    ''' <summary>Dropping a course onto another puts it in front of it and renumbers sortierung in tree order.</summary>
    <Fact>
    Public Sub ReordersCoursesByDragAndDrop()
        Using p As New Plugin
            Dim tree = p.Main.trvSchulung
            ' Lists each course as kurzbez:sortierung, ordered by sortierung.
            Dim sortierung = Function() String.Join(",", Plugin.Ds.RunQuery("select concat(kurzbez, ':', sortierung) from t_evm_kurse order by sortierung").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
            ' Raises DragDrop with the node as data; before each call, the target is set by what
            ' is selected.
            Dim drop = Sub(n As TreeNode) p.Main.trvSchulung_DragDrop(tree, New DragEventArgs(New DataObject(n), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
            Dim e As New DragEventArgs(New DataObject("text"), 0, 0, 0, DragDropEffects.Move, DragDropEffects.None)
            p.Main.trvSchulung_DragEnter(tree, e)
            ' Data that is not a tree node is refused with None, while a course node gets Move.
            Assert.Equal(DragDropEffects.None, e.Effect)
            e = New DragEventArgs(New DataObject(tree.Nodes(0).Nodes(1)), 0, 0, 0, DragDropEffects.Move, DragDropEffects.None)
            p.Main.trvSchulung_DragEnter(tree, e)
            Assert.Equal(DragDropEffects.Move, e.Effect)
            p.SelectNode(0)
            ' Course 1 (GRUND) is dropped while course 0 is selected, so it goes in front of it,
            ' and all courses are renumbered 10, 20 and 30 in tree order.
            p.Main.trvSchulung_DragDrop(tree, e)
            Assert.Equal("GRUND:10,AWS:20,BRAND:30", sortierung())
            ' Checking the box rebuilds the tree, which then shows all three courses in the new
            ' order.
            p.Main.chkAktivKurs.Checked = True
            Assert.Equal({"Grundschulung Facility Management", "Anwenderseminar", "Brandschutzschulung"}, tree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            ' onto a date: in front of its course; onto itself: nothing moves; below the last node: to the end
            p.SelectNode(1, 0)
            drop(tree.Nodes(0).Nodes(2))
            ' BRAND is dropped while a date of AWS is selected, so it lands in front of AWS.
            Assert.Equal("GRUND:10,BRAND:20,AWS:30", sortierung())
            p.SelectNode(0)
            drop(tree.Nodes(0).Nodes(0))
            tree.SelectedNode = Nothing
            drop(tree.Nodes(0).Nodes(0))
            ' Dropping GRUND onto itself changes nothing; with no selection, the second drop moves
            ' it to the end, giving BRAND, AWS, GRUND.
            Assert.Equal("BRAND:10,AWS:20,GRUND:30", sortierung())
            ' Every move stays below the single root.
            Assert.Equal(1, tree.Nodes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub HidesDateCommandsAboveLevel100()
        ' Signs in the seed's user mayr instead of the host's user.
        Using p As New Plugin("mayr")
            Dim node = p.SelectNode(0, 0)
            ' A right click on the date node, raised through the protected handler as the mouse
            ' would raise it.
            GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(p.Main.trvSchulung, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Right, 1, 0, 0)})
            ' None of the four date commands is available to this user.
            Assert.Equal({False, False, False, False}, {p.Main.cmnTerminAdd, p.Main.cmnTerminEdit, p.Main.cmnTerminDel, p.Main.cmnTerminCopy}.Select(Function(i) i.Available))
        End Using
    End Sub

    ''' <summary>The Öffentlich check box of a course row writes the flag at once; the grid reloads for the next node.</summary>
    <Fact>
    Public Sub WritesPublicFlagFromGrid()
        Using p As New Plugin
            p.SelectNode(0)
            ' Selecting course 0 and then the root makes the grid load anew with the course rows.
            p.SelectNode()
            Click(p.Main.dgAnzeige, "colCHKOeffentlich", 1)
            Click(p.Main.dgAnzeige, "colCHKOeffentlich", 0)
            ' No save command is used; the flags were written at once, as the database already
            ' shows them.
            Assert.Equal("False,True", String.Join(",", Plugin.Ds.RunQuery("select isoeffentlich from t_evm_kurse where autoid<3 order by autoid").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
            ' the ticked cell, or one far to the right, is still current when the next node clears the columns
            p.SelectNode(0)
            Assert.Equal(2, p.Main.dgAnzeige.Rows.Count)
            ' Cell 11 stands for a current cell in a column far to the right.
            p.Main.dgAnzeige.CurrentCell = p.Main.dgAnzeige.Rows(0).Cells(11)
            p.SelectNode()
            Assert.Equal(2, p.Main.dgAnzeige.Rows.Count)
            ' The column is built again for the reloaded grid.
            Assert.Contains("colCHKOeffentlich", p.Main.dgAnzeige.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
        End Using
    End Sub

    ''' <summary>A mouse click on the centre of a grid cell, as the grid receives it.</summary>
    Friend Shared Sub Click(dg As DataGridView, col As String, row As Integer)
        ' Takes the bounds of the visible cell; the point below is its centre, halved by integer
        ' division.
        Dim r = dg.GetCellDisplayRectangle(dg.Columns(col).Index, row, False)
        Dim a As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        ' Down, up and click, in the order the grid receives them from the mouse.
        For Each m In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(m, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dg, {a})
        Next
        ' Lets the messages the clicks queued run before the caller checks the result.
        Application.DoEvents()
    End Sub

End Class
