Imports System.Reflection

''' <summary>Participants of a date (dgAnzeige, FZuweisung, FUebersichtZuw, FEditTeilnehmer), its context menu, person overview and waiting list.</summary>
Public Class TeilnehmerTests

    ''' <summary>The index of the grid row whose bound column has the value.</summary>
    Private Shared Function RowOf(dg As DataGridView, column As String, value As Object) As Integer
        ' Values are compared as strings, so an Integer 2 matches a column value "2". First throws
        ' if no row matches.
        Return dg.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView)(column).ToString = value.ToString).Index
    End Function

    ''' <summary>Ticks the check box colCHK of the row as a click does and leaves the cell.</summary>
    Private Shared Sub Tick(dg As DataGridView, column As String, value As Object)
        Plugin.ClickCell(dg, "colCHK", RowOf(dg, column, value))
        ' The check box is set through a click so the grid's own handlers run. EndEdit then pushes
        ' the value into the bound data before the next action reads it.
        dg.EndEdit()
    End Sub

    ''' <summary>Clicks the person's details (two bookings listed) and documents column (the documents window of the key).</summary>
    Private Shared Sub DetailsAndDocuments(dg As DataGridView, pnr As String, docColumn As String, docTitle As String)
        Plugin.ClickCell(dg, "colDetails", RowOf(dg, "pnr", pnr))
        ' The details window opens without blocking, so it is found among the open forms rather
        ' than handled through Plugin.Modal.
        Dim d = Application.OpenForms.OfType(Of FPersDetails).Single
        ' DoEvents lets the window load its booking rows before they are counted.
        Application.DoEvents()
        Assert.Equal(2, d.dgUserInfo.Rows.Count)
        d.Close()
        Dim title As String = Nothing
        ' The documents window opens modally; its title is captured and the window closed inside
        ' the handler, then asserted after Modal returns.
        Plugin.Modal(Sub() Plugin.ClickCell(dg, docColumn, RowOf(dg, "pnr", pnr)),
                     Sub(f)
                         title = f.Text
                         f.Close()
                     End Sub)
        Assert.Equal(docTitle, title)
    End Sub

    Private Shared Function Zuw(column As String, terminid As Integer, pnr As String) As Object
        ' The column text goes into the SQL as is, so callers may pass an expression such as a
        ' concat_ws call instead of a column name.
        Return Plugin.Scalar("select " & column & " from t_evm_kurs_pnr_zuw where terminid=" & terminid & " and pnr='" & pnr & "'")
    End Function

    <Fact>
    Public Sub AssignsPersonAndCompanyToDate()
        Using p As New Plugin
            p.SelectNode(0)
            Dim dg = p.Main.dgAnzeige
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colTeilnehmerAdd", RowOf(dg, "autoid", 2)),
                         Sub(f)
                             Dim z = CType(f, FZuweisung)
                             Tick(z.dgPers, "pnr", "1001")
                             ' lbzugew counts the ticked persons: one after ticking 1001.
                             Assert.Equal("1", z.lbzugew.Text)
                             z.cmdSavePers.PerformClick()
                             z.chkWarteliste.Checked = True ' only those waiting for the course: moved, not added
                             ' With the waiting-list option on, the grid shrinks to the two
                             ' persons waiting for this course.
                             Assert.Equal(2, z.dgPers.Rows.Count)
                             Tick(z.dgPers, "pnr", "1005")
                             z.cmdSavePers.PerformClick()
                             z.TabControl1.SelectedTab = z.TabFirmen
                             z.tbAnzahlMitarbeiter.Value = 4
                             ' Company 2 is assigned with an employee count of 4, stored as
                             ' firmenanzahl with company 2 as billing company too.
                             Tick(z.dgFirma, "FirmenId", 2)
                             z.cmdSaveFirma.PerformClick()
                             z.cmdCloseFirma.PerformClick()
                         End Sub)
            Assert.Equal(1, CInt(Zuw("statusid", 2, "1001")))
            Assert.Equal(4L, Plugin.Scalar("select firmenanzahl from t_evm_kurs_pnr_zuw where terminid=2 and firmenid=2 and firmenidrechnung=2"))
            ' 1005 has a single row for course 1, on date 2 with status 1. The waiting entry was
            ' moved, not copied.
            Assert.Equal("2:1", Plugin.Scalar("select group_concat(terminid, ':', statusid) from t_evm_kurs_pnr_zuw where pnr='1005' and kursid=1"))
            ' The date's count of registrations in dgAnzeige is refreshed after the dialog closes.
            Assert.Equal("6", dg.Rows(RowOf(dg, "autoid", 2)).Cells("colCntAngemeldete").Value.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub OverviewChangesStatusInBulkSavesFiltersAndDeletes()
        Using p As New Plugin
            p.SelectNode(0)
            Dim dg = p.Main.dgAnzeige
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colZuweisungen", RowOf(dg, "autoid", 1)),
                         Sub(f)
                             Dim u = CType(f, FUebersichtZuw)
                             Tick(u.dgzuw, "pnr", "1004")
                             Tick(u.dgzuw, "pnr", "1005")
                             u.cmbStatus.SelectedValue = 3
                             ' cmdzuw gives status 3 to every ticked row at once.
                             u.cmdzuw.PerformClick()
                             ' The AZ edit is only written when cmdSave is clicked.
                             Plugin.EditCell(u.dgzuw, "colAZ", RowOf(u.dgzuw, "pnr", "1002"), "AZ-7")
                             u.cmdSave.PerformClick()
                             u.cmbFilter.SelectedValue = 3
                             ' Filter status 3 leaves just the two rows changed above, 1004 and
                             ' 1005.
                             Assert.Equal(2, u.dgzuw.Rows.Count)
                             ' The delete column removes the assignment from the grid and the
                             ' database at once; no save follows.
                             Plugin.ClickCell(u.dgzuw, "colDelete", RowOf(u.dgzuw, "pnr", "1005"))
                             Assert.Equal(1, u.dgzuw.Rows.Count)
                             u.cmdClose.PerformClick()
                         End Sub)
            Assert.Equal(3, CInt(Zuw("statusid", 1, "1004")))
            Assert.Equal("AZ-7", Zuw("AZ", 1, "1002"))
            Assert.Equal(0L, Plugin.Scalar("select count(*) from t_evm_kurs_pnr_zuw where terminid=1 and pnr='1005'"))
        End Using
    End Sub

    <Fact>
    Public Sub SavesEditedCellsFlagsAndBillingCompany()
        Using p As New Plugin
            p.SelectNode(0, 0)
            Dim dg = p.Main.dgAnzeige
            Dim r = RowOf(dg, "pnr", "1003")
            ' Cell edits in dgAnzeige are written as soon as they are made, with no save button
            ' involved.
            Plugin.EditCell(dg, "colBemerkung", r, "vegetarisch")
            Plugin.EditCell(dg, "colZusatz", r, "Rollstuhl")
            ' Clicking colMappe sets the Mappe flag.
            Plugin.ClickCell(dg, "colMappe", r)
            Assert.Equal("vegetarisch", Zuw("bemerkung", 1, "1003"))
            Assert.Equal("Rollstuhl", Zuw("zusatzinfo", 1, "1003"))
            Assert.True(CBool(Zuw("Mappe", 1, "1003")))
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colFirmenzuw", r),
                         Sub(f)
                             Dim g = Plugin.Find(Of DataGridView)(f).First
                             ' The billing company is the current row of the dialog's grid, here
                             ' the company with autoid 1.
                             g.CurrentCell = g.Rows(RowOf(g, "autoid", 1)).Cells(0)
                             Plugin.Press(f, "OK")
                         End Sub)
            Assert.Equal(1, CInt(Zuw("firmenidrechnung", 1, "1003")))
            ' The row's company column is refreshed with the chosen company's name.
            Assert.Equal("Muster Bau GmbH", dg.Rows(RowOf(dg, "pnr", "1003")).Cells("colFirma").Value)
            ' no choice: the entry is removed once confirmed
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colFirmenzuw", RowOf(dg, "pnr", "1003")), Sub(f) Plugin.Press(f, "Abbrechen"))
            ' After the confirmed removal, firmenidrechnung reads 0.
            Assert.Equal(0, CInt(Zuw("firmenidrechnung", 1, "1003")))
        End Using
    End Sub

    <Fact>
    Public Sub EditsParticipantButNotACreditWithoutUnit()
        Using p As New Plugin
            p.SelectNode(0, 0)
            Dim dg = p.Main.dgAnzeige
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colTeilnehmerBearbeiten", RowOf(dg, "pnr", "1004")),
                         Sub(f)
                             Dim t = CType(f, FEditTeilnehmer)
                             t.chkGutschrift.Checked = True
                             t.NumGutschrift.Value = 10
                             ' A credit without a unit is not saved, so HatRabatt stays false.
                             t.btSpeichern.PerformClick()
                             Assert.False(CBool(Zuw("HatRabatt", 1, "1004")))
                             t.cbRabattEinheit.SelectedItem = "Prozent"
                             t.chkHatHotel.Checked = True
                             t.cbUnterkunft.SelectedValue = "102"
                             t.tbAnmerkung.Text = "Spätanreise"
                             ' With a unit chosen, this save succeeds and closes the dialog with
                             ' DialogResult.Yes.
                             t.btSpeichern.PerformClick()
                             Assert.Equal(DialogResult.Yes, t.DialogResult)
                         End Sub)
            Assert.Equal("10", Zuw("Rabatt", 1, "1004"))
            Assert.Equal("Prozent", Zuw("Einheit", 1, "1004"))
            Assert.Equal("102", Zuw("LiegId_Hotel", 1, "1004"))
            Assert.Equal("Spätanreise", Zuw("bemerkung", 1, "1004"))
            ' The grid shows the discount as amount and unit: "10 Prozent".
            Assert.Equal("10 Prozent", dg.Rows(RowOf(dg, "pnr", "1004")).Cells("colRabatt").Value)
            ' a cancelled person selector keeps the companion
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colTeilnehmerBearbeiten", RowOf(dg, "pnr", "1002")),
                         Sub(f)
                             ' The third handler cancels the person selector; saving afterwards
                             ' must keep the existing companion.
                             CType(f, FEditTeilnehmer).btnPersonSelector.PerformClick()
                             CType(f, FEditTeilnehmer).btSpeichern.PerformClick()
                         End Sub,
                         Sub(f) Plugin.Press(f, "Abbrechen"))
            ' Companion pnr 1006 and the name Pichler Franz are still stored; the pnr has a
            ' trailing semicolon.
            Assert.Equal("1006;|Pichler Franz", Zuw("concat_ws('|', BegleitpersonPNR, Begleitpersonen)", 1, "1002"))
            ' a company has no PNR: the dialog opens all the same
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colTeilnehmerBearbeiten", RowOf(dg, "firmenid", 3)), Sub(f) CType(f, FEditTeilnehmer).btBeenden.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub OpensDetailsAndDocumentsOfParticipant()
        Using p As New Plugin
            p.SelectNode(0, 0)
            Dim dg = p.Main.dgAnzeige
            ' The window title joins the date id and the pnr: "Dokumente 1-1002".
            DetailsAndDocuments(dg, "1002", "colDokumenteTeilnehmerMitTerminID", "Dokumente 1-1002")
        End Using
    End Sub

    <Fact>
    Public Sub ContextMenuAddsPersonCompanionAndHotel()
        Using p As New Plugin
            p.SelectNode(0, 0)
            Dim dg = p.Main.dgAnzeige
            Tick(dg, "pnr", "1002")
            ' Finds a submenu entry by its Tag: a date id for the first two menus and a hotel
            ' liegid for the third.
            Dim item = Function(m As ToolStripMenuItem, tag As String) m.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Tag.ToString = tag)
            Plugin.Modal(Sub() item(p.Main.AddPersonTermin, "2").PerformClick())
            Plugin.Modal(Sub() item(p.Main.AddBegleitpersonTermin, "2").PerformClick())
            Plugin.Modal(Sub() item(p.Main.AddPersonenUnterkunft, "102").PerformClick())
            Assert.Equal(1, CInt(Zuw("statusid", 2, "1002")))
            ' 1006, who is 1002's companion, is added to date 2 with status 1 along with 1002.
            Assert.Equal(1, CInt(Zuw("statusid", 2, "1006")))
            ' The hotel is stored on 1002's row for the current date 1.
            Assert.Equal("102", Zuw("LiegId_Hotel", 1, "1002"))
            Plugin.Ds.ExcecuteNonQuery("update t_evm_hotel set name='' where liegid='101'") ' 1003's hotel has no name: not counted
            p.SelectNode(0)
            ' Selecting the course and then the date again reloads the hotel label after the
            ' direct database update.
            p.SelectNode(0, 0)
            ' The label shows each named hotel with its occupancy in brackets.
            Assert.Equal("Parkhotel: (1/1)", p.Main.lbHotelZimmerbelegt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PersonOverviewShowsDetailsAndDocuments()
        Using p As New Plugin
            Dim dg = p.Main.dgPers
            DetailsAndDocuments(dg, "1004", "colDokumenteTeilnehmer", "Dokumente 1004")
        End Using
    End Sub

    <Fact>
    Public Sub RemovesFromWaitingListOnlyWhenConfirmed()
        Using p As New Plugin
            Dim dg = p.Main.dgWarteliste
            ' A second person, 1001, now waits with status 8 for course 1 on date 2.
            Plugin.Ds.ExcecuteNonQuery("insert into t_evm_kurs_pnr_zuw (kursid, terminid, pnr, statusid) values (1, 2, '1001', 8)") ' waits for the same course
            ' Answering No leaves 1005 on the waiting list with status 8.
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colZuw", RowOf(dg, "pnr", "1005")), Sub(f) Plugin.Press(f, "No", "Nein"))
            Assert.Equal(8, CInt(Zuw("statusid", 1, "1005")))
            Plugin.Modal(Sub() Plugin.ClickCell(dg, "colZuw", RowOf(dg, "pnr", "1005")))
            ' Once confirmed, 1005 gets status 3.
            Assert.Equal(3, CInt(Zuw("statusid", 1, "1005")))
            ' The other waiting entry of the same course stays untouched.
            Assert.Equal(8, CInt(Zuw("statusid", 2, "1001")))
            ' The waiting list is refreshed and shows only 1001.
            Assert.Equal("1001", dg.Rows.Cast(Of DataGridViewRow).Single.Cells("colPNR").Value)
        End Using
    End Sub

End Class
