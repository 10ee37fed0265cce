''' <summary>
''' Tests the session tab of a date. Open selects the first date of the first course and switches to
''' the session tab. Waehle moves the session grid's current cell to a row. Both then call
''' Application.DoEvents so pending form events run before the test reads the editor fields. The
''' tests edit, save and delete sessions and read t_evm_session directly through SQL. They also add
''' session times in SessionZeitenEdit, pick an internal speaker through a selector dialog and fill
''' the category field from FKategorienEdit. One test checks that Save before any date is chosen
''' leaves the two seeded sessions unchanged.
''' </summary>
Public Class SessionTests

    ''' <summary>The plug-in on the session tab of course 1's first date (day 1: two sessions).</summary>
    Private Shared Function Open() As Plugin
        ' The plug-in is not wrapped in Using here; the caller owns it and disposes it through
        ' Using p = Open().
        Dim p As New Plugin
        ' Node (0, 0) is the first date under the first course.
        p.SelectNode(0, 0)
        p.Main.TabControl1.SelectedTab = p.Main.TabSessionBearbeiten
        Application.DoEvents()
        Return p
    End Function

    Private Shared Sub Waehle(p As Plugin, row As Integer)
        ' Setting CurrentCell on colName makes that row current, which loads the session into the
        ' editor fields.
        p.Main.dgSession.CurrentCell = p.Main.dgSession.Rows(row).Cells("colName")
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub EditsSavesAndDeletesSessions()
        Using p = Open()
            Dim m = p.Main ' the first session (internal speaker 1003) is selected as the tab opens
            m.tbSessionName.Text = "Workshop Instandhaltung"
            m.tbSessionOrt.Text = "Saal 3"
            m.cbExternerVortragender.Checked = True
            m.tbExternerVortragender.Text = "Dr. Gast"
            Plugin.Modal(Sub() m.btnSave.PerformClick())
            ' concat_ws skips NULLs. So "Workshop Instandhaltung|Saal 3|Dr. Gast|1" has four parts
            ' for five columns, showing that vortragender_pnr is NULL once the speaker is
            ' external.
            Assert.Equal("Workshop Instandhaltung|Saal 3|Dr. Gast|1", Plugin.Scalar("select concat_ws('|', name, ort, vortragender_pnr, vortragender_text, isvortragenderextern) from t_evm_session where autoid=1"))
            ' not the last row: the editor then shows the one that is left, and Save keeps it as it is
            Plugin.Modal(Sub() Plugin.ClickCell(m.dgSession, "colSessionDelete", 0))
            Assert.Equal(1, m.dgSession.Rows.Count)
            Assert.Equal("Workshop Wartungsplanung", m.tbSessionName.Text)
            Plugin.Modal(Sub() m.btnSave.PerformClick())
            ' group_concat yields a single entry, so only autoid 2 is left and Save wrote back its
            ' values unchanged.
            Assert.Equal("2|Workshop Wartungsplanung|Raum 2|Prof. Max Extern", Plugin.Scalar("select group_concat(concat_ws('|', autoid, name, ort, vortragender_text)) from t_evm_session"))
            m.dgSession.ClearSelection() ' Save with no row selected
            ' Save with nothing selected must not throw or open an unexpected dialog.
            Plugin.Modal(Sub() m.btnSave.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub SaveBeforeAnyDateIsSelectedSavesNothing()
        Using p As New Plugin
            p.Main.TabControl1.SelectedTab = p.Main.TabSessionBearbeiten
            p.Main.btnSave.PerformClick()
            ' The count is the seed's two sessions: Save with no date selected writes nothing.
            Assert.Equal(2L, Plugin.Scalar("select count(*) from t_evm_session"))
        End Using
    End Sub

    <Fact>
    Public Sub SessionTimesAreAddedInOrder()
        Using p = Open()
            Plugin.Modal(Sub() p.Main.btnSessionZeitenEdit.PerformClick(),
                         Sub(f)
                             Dim d = CType(f, SessionZeitenEdit)
                             ' EditCell returns False when the grid refuses the edit: the end time
                             ' 08:00 is before the row's 09:00 start.
                             Assert.False(Plugin.EditCell(d.dgSessionTime, "colZeitBis", 0, "08:00")) ' before 09:00
                             Assert.Equal("ZeitVon muss niedriger als ZeitBis sein!", d.dgSessionTime.Rows(0).ErrorText)
                             ' CancelEdit drops the refused value so the grid can leave the cell
                             ' and accept further edits.
                             d.dgSessionTime.CancelEdit()
                             d.btnAddTime.PerformClick()
                             ' Index 2 is the row just added after the two seeded times.
                             Assert.True(Plugin.EditCell(d.dgSessionTime, "colZeitVon", 2, "13:00"))
                             Assert.True(Plugin.EditCell(d.dgSessionTime, "colZeitBis", 2, "14:00"))
                             d.btnAddTime.PerformClick() ' a row without its end time stays in the grid, the other is saved once
                             Assert.True(Plugin.EditCell(d.dgSessionTime, "colZeitVon", 3, "15:00"))
                             d.btnSave.PerformClick()
                             Assert.True(Plugin.EditCell(d.dgSessionTime, "colZeitBis", 3, "16:00"))
                             ' The second Save runs after row 3 has its end time. Each interval
                             ' appears only once in the final query, so row 2 was not stored
                             ' twice.
                             d.btnSave.PerformClick()
                             d.Close()
                         End Sub)
            ' Times come back from the database with seconds and are ordered by zeitvon, giving
            ' four consecutive intervals.
            Assert.Equal("09:00:00-10:30:00,11:00:00-12:30:00,13:00:00-14:00:00,15:00:00-16:00:00", Plugin.Scalar("select group_concat(concat(zeitvon, '-', zeitbis) order by zeitvon) from t_evm_sessiontime where tagid=1"))
        End Using
    End Sub

    <Fact>
    Public Sub NewSessionStoresInternalSpeaker()
        Using p = Open()
            Dim m = p.Main
            ' The time combo starts with an empty entry, then lists the day's two times formatted
            ' as HH:mm - HH:mm.
            Assert.Equal({"", "09:00 - 10:30", "11:00 - 12:30"}, m.cbTime.Items.Cast(Of DataRowView).Select(Function(r) r("Zeit")))
            m.btnSessionAdd.PerformClick()
            ' The added session is row 2, after the two existing ones.
            Waehle(p, 2)
            m.tbSessionName.Text = "Neu"
            m.cbExternerVortragender.Checked = False ' a new row shows as external (no PNR): the selector is for internal ones
            Plugin.Modal(Sub() m.btpsVortragender.PerformClick(),
                         Sub(f)
                             Dim dg = Plugin.Find(Of DataGridView)(f).First
                             dg.ClearSelection()
                             ' The selector returns its selected rows; ClearSelection beforehand
                             ' makes 1002 the only one.
                             dg.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("pnr").Value.ToString = "1002").Selected = True
                             Plugin.Press(f, "OK")
                         End Sub)
            Plugin.Modal(Sub() m.btnSave.PerformClick())
            ' The pnr is stored with a trailing semicolon, vortragender_text is NULL (skipped by
            ' concat_ws) and the external flag is 0.
            Assert.Equal("1002;|0", Plugin.Scalar("select concat_ws('|', vortragender_pnr, vortragender_text, isvortragenderextern) from t_evm_session where name='Neu' and tagid=1"))
            Assert.Equal(3L, Plugin.Scalar("select count(*) from t_evm_session"))
            ' the saved new session carries its id: deleting it removes it from the database
            Plugin.Modal(Sub() Plugin.ClickCell(m.dgSession, "colSessionDelete", 2))
            ' Deleting row 2 removes the row from the database at once, with no Save.
            Assert.Equal(0L, Plugin.Scalar("select count(*) from t_evm_session where name='Neu'"))
        End Using
    End Sub

    <Fact>
    Public Sub ChosenCategoriesFillTheSessionField()
        Using p = Open()
            Dim m = p.Main
            Dim vorher As Boolean
            Waehle(p, 0) ' Eröffnung: Organisation
            Plugin.Modal(Sub() m.btnKategorienEdit.PerformClick(),
                         Sub(f)
                             Dim d = CType(f, FKategorienEdit)
                             Dim zeile = Function(name As String) d.dgKategories.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("colBezeichnung").Value.ToString = name)
                             ' Read before any click, so it shows that the session's stored
                             ' category is ticked when the dialog opens.
                             vorher = CBool(zeile("Organisation").Cells("colCheck").Value)
                             Plugin.ClickCell(d.dgKategories, "colCheck", zeile("Technik").Index)
                             ' EndEdit commits the check box value to the grid before btnSave
                             ' reads it.
                             d.dgKategories.EndEdit()
                             d.btnSave.PerformClick()
                         End Sub)
            Assert.True(vorher)
            ' The field lists all ticked category names joined by semicolons, the existing one
            ' first.
            Assert.Equal("Organisation;Technik", m.tbSessionKategorien.Text)
        End Using
    End Sub

End Class
