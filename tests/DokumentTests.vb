''' <summary>
''' Adds, edits and deletes documents through the plug-in's dialogs: one for participant 1002,
''' reached from the grid's document cell, and one without a record, shown through
''' FDokumentOhneRKVID. Plugin.Modal hands each window to the next handler in the order the windows
''' open, so a dialog opened from inside a handler goes to the handler after it. AddFile serves as
''' that last handler and fills the add dialog. Results are checked in ixdoc and t_doc_ext and on
''' disk.
''' </summary>
Public Class DokumentTests

    ''' <summary>Fills FDocAdd with a new file of the given name and presses OK.</summary>
    Private Shared Sub AddFile(f As Form, name As String)
        Dim datei = Path.Combine(Path.GetTempPath, name)
        File.WriteAllText(datei, "Inhalt")
        Dim tbs = Plugin.Find(Of TextBox)(f).ToList
        ' Find walks the controls depth-first, so the first TextBox found takes the file path and
        ' the second takes the description.
        tbs(0).Text = datei
        tbs(1).Text = "Zeugnis"
        Plugin.Press(f, "OK")
    End Sub

    <Fact>
    Public Sub AddsDocumentOfParticipant()
        Using p As New Plugin
            p.SelectNode(0, 0)
            ' The row is found by PNR, so the test does not rest on the grid's row order.
            Dim row = p.Main.dgAnzeige.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem("pnr").ToString = "1002").Index
            Plugin.Modal(Sub() Plugin.ClickCell(p.Main.dgAnzeige, "colDokumenteTeilnehmer", row),
                         Sub(f)
                             Plugin.Press(f, "Dokument hinzufügen") ' opens FDocAdd: the next handler
                             ' Closing the overview ends the step; FDocAdd has been handled by
                             ' then, because it opened and closed inside the Press above.
                             f.Close()
                         End Sub,
                         Sub(f) AddFile(f, "zeugnis-1002.txt"))
            ' filename holds the path the document was stored under, and that file must exist.
            Dim datei = Plugin.Scalar("select filename from ixdoc where dockey='1002'").ToString
            Assert.True(File.Exists(datei))
            Assert.Equal("Zeugnis", Plugin.Scalar("select e.bezeichnung from t_doc_ext e join ixdoc d on d.id=e.docid where d.dockey='1002'"))
        End Using
    End Sub

    <Fact>
    Public Sub AddsEditsAndDeletesDocumentWithoutRecord()
        Using p As New Plugin
            Dim az As Object = Nothing
            Dim d As New FDokumentOhneRKVID(Plugin.Ds, "EVM-1-1", EVMMain.DOC_CAT_PERSDOC, EVMMain.DOC_WID_PERSDOC, p.Main.PlugInManager)
            Plugin.Modal(Sub() d.ShowDialog(),
                         Sub(f)
                             d.cmdAdd.PerformClick()
                             ' a click on the row header, as .NET's grid reports it (Mono's raises no CellClick there)
                             GetType(FDokumentOhneRKVID).GetMethod("dgDokUebersicht_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {d.dgDokUebersicht, New DataGridViewCellEventArgs(-1, 0)})
                             Plugin.ClickCell(d.dgDokUebersicht, "colAZ", 0)
                             Assert.True(Plugin.EditCell(d.dgDokUebersicht, "colAZ", 0, "AZ-7"))
                             d.BindingContext(d.dgDokUebersicht.DataSource).EndCurrentEdit() ' the row is left, as a click on Speichern does
                             d.cmdSave.PerformClick()
                             ' Read inside the handler, before the delete below removes the
                             ' record.
                             az = Plugin.Scalar("select az from t_doc_ext")
                             Plugin.ClickCell(d.dgDokUebersicht, "colDelete", 0)
                             d.cmdClose.PerformClick()
                         End Sub,
                         Sub(f) AddFile(f, "plan.txt"))
            Assert.Equal("AZ-7", az)
            ' Deleting in the dialog removed the ixdoc row.
            Assert.Equal(0L, Plugin.Scalar("select count(*) from ixdoc"))
            ' The stored file stays on disk after the delete; the key EVM-1-1 shows up here as the
            ' folders EVM, 1 and 1 under the documents root.
            Assert.True(File.Exists(Path.Combine(TORTERIO.PropertyService.Get("RKVView.Eventmanagement.RootPathDokumente", ""), "EVM", "1", "1", "plan.txt")))
        End Using
    End Sub

End Class
