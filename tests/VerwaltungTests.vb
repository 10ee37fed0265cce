''' <summary>
''' Tests for the plugin's main form, driven through Plugin helpers. One test sets the invoice path
''' with the folder dialog, checks that a cancelled second dialog keeps it, and restores the stored
''' setting afterwards. The other test checks the select-all and select-none commands, then saves a
''' changed grid width and column order, verifies both after the node is selected again, and writes
''' the previous layout back.
''' </summary>
Public Class VerwaltungTests

    ''' <summary>
    ''' Setting key for the invoice path; its old value is read before the test and written back
    ''' afterwards.
    ''' </summary>
    Private Const PfadKey As String = "RKVView.Eventmanagement.SavePathRechnung"

    ''' <summary>Chooses the folder in the folder dialog (under Mono a Form whose tree knows the dialog) and presses OK.</summary>
    Private Shared Sub ChooseFolder(f As Form, dir As String)
        Dim tv = Plugin.Find(Of TreeView)(f).First
        ' Sets the path through the tree's non-public parentDialog field; the cast fails if that
        ' field holds no FolderBrowserDialog.
        CType(tv.GetType.GetField("parentDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tv), FolderBrowserDialog).SelectedPath = dir
        Plugin.Press(f, "OK")
    End Sub

    <Fact>
    Public Sub SavesInvoicePath()
        ' An empty default means an unset key is restored as an empty string.
        Dim alt = TORTERIO.PropertyService.Get(PfadKey, "")
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "garlaren-rechnungen")).FullName
        Try
            Using p As New Plugin
                ' The first dialog picks the folder and the second is cancelled, so the assertion
                ' shows that Cancel leaves the path unchanged.
                Plugin.Modal(Sub() p.Main.cmnuPfadRechnung.PerformClick(), Sub(f) ChooseFolder(f, dir))
                Plugin.Modal(Sub() p.Main.cmnuPfadRechnung.PerformClick(), Sub(f) Plugin.Press(f, "Cancel")) ' keeps the path
                p.Main.cmdVerwaltung.PerformClick()
                Assert.Equal(dir, p.Main.tbPfadRechnung.Text)
                ' Closes the menu that cmdVerwaltung opened.
                p.Main.cmsVerwaltung.Close()
            End Using
        Finally
            TORTERIO.PropertyService.Set(PfadKey, alt)
            TORTERIO.PropertyService.Save()
        End Try
    End Sub

    <Fact>
    Public Sub SavesListViewAndSelectsAllOrNone()
        Using p As New Plugin
            Dim dg = p.Main.dgAnzeige
            p.SelectNode(0, 0)
            p.Main.cmnuAlle.PerformClick()
            Assert.All(dg.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.True(CBool(r.Cells("colCHK").Value)))
            p.Main.cmnuKeine.PerformClick()
            Assert.All(dg.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.False(CBool(r.Cells("colCHK").Value)))

            Dim col = dg.Columns(dg.Columns.Count - 1)
            Dim breite = col.Width
            ' For example, a width of 100 becomes 137, which must reappear after the reload.
            col.Width = breite + 37
            Dim reihenfolge = Function() dg.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name).ToList
            Dim vorher = reihenfolge()
            Dim pnr = dg.Columns("colpnr").DisplayIndex ' pnr and Dstnrzk change places
            dg.Columns("colpnr").DisplayIndex = dg.Columns("colDstnrzk").DisplayIndex
            dg.Columns("colDstnrzk").DisplayIndex = pnr
            Dim gespeichert = reihenfolge()
            Plugin.Modal(Sub() p.Main.btnSaveView.PerformClick())
            Try
                ' Selecting the parent node and then the child again reloads the grid with the
                ' saved view.
                p.SelectNode(0)
                p.SelectNode(0, 0)
                Assert.Equal(breite + 37, dg.Columns(col.Name).Width)
                Assert.Equal(gespeichert, reihenfolge())
            Finally
                dg.Columns(col.Name).Width = breite
                Plugin.Modal(Sub() p.Main.btnSaveView.PerformClick())
                ' Writes each column name back with its old position as the "Index" value.
                For i = 0 To vorher.Count - 1 ' the order saved as it was
                    TORTERIO.BLL.FMWPFLayer.SaveListenansicht(Plugin.Ds, EVMMain.ProvidedName, "Uebersicht", DRARALIOSecure.DRARALIOSecurityProvider.CurrentUser.ID, vorher(i), "Index", CStr(i))
                Next
            End Try
        End Using
    End Sub

End Class
