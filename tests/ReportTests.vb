Imports TORTERIO
Imports TORTERIO.BLL.DRARALIO

Public Class ReportTests

    ''' <summary>The report windows opened by the step (closed again): report name, parameters, data.</summary>
    Private Shared Function Berichte(stepAction As Action) As List(Of FReports)
        Plugin.Modal(stepAction)
        ' ToList takes a snapshot first, so the loop that closes the windows does not iterate
        ' OpenForms while it changes. The returned forms stay readable for the caller after
        ' closing.
        Dim rs = Application.OpenForms.OfType(Of FReports).ToList
        rs.ForEach(Sub(r) r.Close())
        Return rs
    End Function

    <Fact>
    Public Sub PrintsVouchersWithQRCodeOfTickedParticipantsWithVoucher()
        Using p As New Plugin
            Tick(p, "1002", "1003")
            p.Main.GutscheineAusdruckenToolStripMenuItem.PerformClick()
            ' Exactly one voucher report window must be open after the click.
            Dim r = Application.OpenForms.OfType(Of FReports).Single
            Assert.Equal("Anwenderseminar_Gutschein_2024", r.SelectedReport)
            ' Two persons are ticked but the grid holds a single row, so only one of them gets a
            ' voucher.
            Dim row = CType(Plugin.Find(Of DataGridView)(r).First.DataSource, DataTable).Rows.Cast(Of DataRow).Single
            r.Close()
            ' FullText is title, upper-cased surname, given name and company, joined as shown.
            Assert.Equal("Ing. MAYR Bernhard, Muster Bau GmbH", row("FullText"))
            ' The QRCode column holds encoded image bytes; decoding them as a Bitmap proves it is
            ' a real image 220 pixels wide.
            Using img As New Drawing.Bitmap(New MemoryStream(CType(row("QRCode"), Byte())))
                Assert.Equal(220, img.Width)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ShowsReportsForTickedParticipants()
        Using p As New Plugin
            Tick(p, "1002", "1003")
            Dim m = p.Main
            ' Each of these menu items must open exactly one report filtered by the ticked persons
            ' and the selected date.
            Dim items = {m.TORTERIOToolStripMenuItem, m.ISHkleineSchriftToolStripMenuItem, m.KundenToolStripMenuItem, m.VortragendeToolStripMenuItem,
                         m.AusstellerToolStripMenuItem, m.CDayPersönlicheAgendaToolStripMenuItem, m.CDayPersönlicheAgendaBegleitpersonToolStripMenuItem}
            For Each i In items
                Dim r = Berichte(Sub() i.PerformClick()).Single
                ' @pnrs is the ticked pnrs joined by commas, in grid order: 1003 before 1002.
                Assert.Equal("1003,1002", r.SQLParameters("@pnrs"))
                Assert.Equal("1", r.SQLParameters("@terminid"))
            Next
            Assert.Equal("Anwenderseminar_Login", Berichte(Sub() m.cmnLoginAS2016.PerformClick()).Single.SelectedReport)
            Assert.Equal("Feedbackbogen_CDay", Berichte(Sub() m.FeedbackbogenCDay2019ToolStripMenuItem.PerformClick()).Single.SelectedReport)
            ' the agenda's data are the ticked persons; with a web URL each gets the QR code of its link, without one none (the table still paints)
            Dim old = PropertyService.Get("RKVView.WebURL", "")
            Try
                For Each url In {"http://localhost/rkv/", ""}
                    PropertyService.Set("RKVView.WebURL", url)
                    Plugin.Modal(Sub() m.CDayPersönlicheAgendaToolStripMenuItem.PerformClick())
                    Dim r = Application.OpenForms.OfType(Of FReports).Single
                    Dim g = Plugin.Find(Of DataGridView)(r).First
                    Assert.Equal({"1003", "1002"}, CType(g.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(x) x("pnr").ToString))
                    ' A cell's FormattedValue is an Image only when a web URL is set; with an
                    ' empty URL every QR cell is empty.
                    Assert.All(g.Rows.Cast(Of DataGridViewRow), Sub(x) Assert.Equal(url <> "", TypeOf x.Cells("QRCode").FormattedValue Is Drawing.Image))
                    r.Close()
                Next
            Finally
                PropertyService.Set("RKVView.WebURL", old)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MailsTickedParticipantsAndCopiesTheirAddresses()
        Using p As New Plugin
            Dim items = {p.Main.cmnuAn, p.Main.cmnuCC, p.Main.cmnuBCC}
            Tick(p)
            ' With no rows ticked, none of the three mail items may start a mail or fail.
            Array.ForEach(items, Sub(i) i.PerformClick()) ' nothing ticked: no mail is started
            Tick(p, "1002", "1003")
            ' Mono finds no mail program for mailto: here; To reports it, CC and BCC pass the error on.
            p.Main.cmnuAn.PerformClick()
            Assert.Contains("Fehler beim Versenden der EMails(AN)", p.Errors.ToString)
            ' The error writer is emptied so the later checks only see text written by later
            ' clicks.
            p.Errors.GetStringBuilder.Clear()
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() p.Main.cmnuCC.PerformClick())
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() p.Main.cmnuBCC.PerformClick())
            Plugin.Modal(Sub() p.Main.ZwischenablageToolStripMenuItem.PerformClick())
            ' The clipboard gets the ticked persons' addresses joined by semicolons, in the same
            ' 1003, 1002 order.
            Assert.Equal("claudia.gruber@example.com;bernhard.mayr@example.com", Clipboard.GetText)
        End Using
    End Sub

    <Fact>
    Public Sub CopiesRegistrationLinkAndStoresEncryptedPnr()
        ' The global WebURL is saved and restored in Finally around the whole test.
        Dim old = PropertyService.Get("RKVView.WebURL", "")
        Try
            Using p As New Plugin
                Tick(p, "1002")
                PropertyService.Set("RKVView.WebURL", "")
                ' This marker text stays on the clipboard only if the click with an empty URL
                ' copies nothing.
                Clipboard.SetText("leer")
                Plugin.Modal(Sub() p.Main.Anmeldelink.PerformClick())
                Assert.Equal("leer", Clipboard.GetText)
                PropertyService.Set("RKVView.WebURL", "http://localhost/rkv")
                Plugin.Modal(Sub() p.Main.Anmeldelink.PerformClick())
                Dim link = Clipboard.GetText
                ' The base URL has no trailing slash, yet the link continues with a single slash
                ' before EventMgmt.
                Assert.StartsWith("http://localhost/rkv/EventMgmt/EventMgmt/Agenda?user=", link)
                ' Clicking twice must still leave exactly one encrypted row for 1002, which the
                ' count below checks.
                For i = 1 To 2
                    Plugin.Modal(Sub() p.Main.CDayUsersecToolStripMenuItem.PerformClick())
                Next
                Dim enc = Plugin.Ds.RunQuery("select encrypted from T_FMS_PNR_Encrypted where pnr='1002'")
                Assert.Equal(1, enc.Rows.Count)
                ' The link ends with the stored ciphertext URL-encoded: + becomes %2B, = becomes
                ' %3D and / becomes %2F.
                Assert.EndsWith(CStr(enc.Rows(0)(0)).Replace("+", "%2B").Replace("=", "%3D").Replace("/", "%2F"), link)
            End Using
        Finally
            PropertyService.Set("RKVView.WebURL", old)
        End Try
    End Sub

End Class
