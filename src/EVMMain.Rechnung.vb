' Turns the checked rows of the participant grid into Word invoices and mail recipient lists. The
' invoice handler proposes a running number from the files already saved today, copies a template
' once per checked row and fills its bookmarks through late-bound Word automation. The mail
' handlers gather the PNR values of the checked rows and hand the resolved addresses to a mailto
' link or to the clipboard. Select-all and select-none set the same "colCHK" cell these handlers
' test. The management handlers store the two save folders under the keys the output handlers read
' back.
Imports TORTERIO.Utilites.Clipboard

Partial Public Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

#Region "cmenu"

    ''' <summary>
    ''' Collects progress text in s and shows it at the end. Rows are handled in grid order, and
    ''' each invoice takes the next counter value. An error in one row shows a message box and moves
    ''' on to the next row. An error before the loop, such as a missing save folder, goes to the
    ''' outer Catch.
    ''' </summary>
    Private Sub cmnuRechnung_Click(sender As System.Object, e As System.EventArgs) Handles cmnuRechnung.Click

        Try
            Dim s As String = ""
            Dim strReportPath As String = IO.Path.Combine(TORTERIO.PlugInLib.PlugInManager.AppDataPath, "Templates")
            Dim arFiles() As String
            Dim strSaveP As String = TORTERIO.PropertyService.Get(Of String)("RKVView.Eventmanagement.SavePathRechnung", "D:\tmp\Schulungen")
            s += "Beginn Ausgabe" + vbCrLf
            s += "Vorlagepfad: " + strReportPath + vbCrLf
            s += "Speicherpfad: " + strSaveP + vbCrLf

            ' 101 is the number proposed when no file with today's date exists yet in the save
            ' folder.
            Dim rCount As Integer = 101

            ' The pattern matches file names that start with today's date, in the same ToX8Date
            ' form that the new names use at p1.
            arFiles = IO.Directory.GetFiles(strSaveP, (TORTERIO.BLL.FMCommon.ToX8Date(Now) + "*"))
            ' Sorting makes the loop's last assignment come from the highest name. With
            ' three-digit numbers, name order and number order agree.
            Array.Sort(arFiles)

            Dim filename As String

            If arFiles.Length > 0 Then
                For Each filename In arFiles
                    ' Skips the separator and the eight date characters, then reads the
                    ' three-digit number. Example: folder "D:\tmp\Schulungen" (17 characters)
                    ' gives index 26, so "…\<date>103_…" yields 103 + 1 = 104. The value comes
                    ' from the last file by name. Non-digit characters there fail the
                    ' conversion and end in the outer Catch.
                    rCount = filename.Substring(strSaveP.Length + 9, 3) + 1
                Next
            End If
            Dim diag As Rechnungscount

            diag = New Rechnungscount(rCount)
            diag.StartPosition = FormStartPosition.CenterParent
            ' Cancelling leaves before any file is written. The user may replace the proposed
            ' number.
            If diag.ShowDialog() <> DialogResult.OK Then Exit Sub
            rCount = diag.RechCnt


            For Each r As DataGridViewRow In dgAnzeige.Rows

                If r.Cells("colCHK").Value = True Then

                    Dim rv As DataRowView = DirectCast(r.DataBoundItem, DataRowView)

                    Try
                        'Firmenname nicht mehr zulässige Sonderzeichen berichtigen und 4 Wörter aus der Firmenangabe holen
                        Dim rf As String() = rv.Item("Rechnungsfirma").ToString.Split(" ")
                        ' count grows for every split token, empty ones too, so only the first
                        ' four positions count. Example: "A  B C D" splits into "A", "", "B", "C",
                        ' "D", which gives fn = "ABC". The kept words are joined without spaces.
                        Dim count As Integer = 0
                        Dim fn As String = ""
                        For Each w As String In rf
                            If w <> String.Empty AndAlso count <= 3 Then
                                fn += w
                            End If
                            count += 1
                        Next
                        ' Slashes would otherwise add folder levels to the target path, and a colon makes it invalid.
                        fn = fn.Replace("/", "_").Replace("\", "_").Replace(":", "_")

                        Dim tr As DataRow
                        tr = TORTERIO.BLL.FMEventmanagement.GetTerminByTerminAutoid(m_ds, CInt(rv.Item("terminid")))
                        ' With the counter at 104, p1 is "<date>104", the layout the scan above
                        ' reads back after the separator.
                        Dim p1 As String = TORTERIO.BLL.FMCommon.ToX8Date(Now) + CStr(rCount)
                        Dim f1 As String = strReportPath + "\Rechnung.dotx"


                        ' The name is <date><number>_<company>_<course short name>_<ident without
                        ' spaces>.doc. The course name gets the same slash and colon replacement
                        ' as the company.
                        Dim f2 As String = strSaveP + "\" + p1 + "_" + fn + "_" & tr.Item("KursKurzbezeichnung").ToString.Replace("/", "_").Replace("\", "_").Replace(":", "_") & "_" & rv.Item("ident").ToString.Replace(" ", "") & ".doc"
                        ' The counter advances as soon as the name is built, so a row that fails
                        ' later still uses up its number.
                        rCount += 1

                        ' Umlauts become two-letter ASCII pairs, for example "Müller" becomes
                        ' "Mueller".
                        f2 = f2.Replace("ö", "oe").Replace("ü", "ue").Replace("ä", "ae").Replace("Ö", "Oe").Replace("Ü", "Ue").Replace("Ä", "Ae")

                        ' An existing target file stops the whole row loop, not just this row, so
                        ' checked rows after it get no invoice.
                        If Not System.IO.File.Exists(f2) Then
                            System.IO.File.Copy(f1, f2)
                            s += "Das neue Dokument wurde gespeichert " & f2 & vbCrLf
                        Else
                            s += "Speichern NICHT möglich da es das Dokument bereits gibt." + vbCrLf
                            Exit For
                        End If



                        Dim appword
                        ' Late-bound COM call: every member access on appword and objDoc is
                        ' resolved at run time. Each row starts its own Word instance.
                        appword = CreateObject("Word.Application")
                        ' On any bookmark or save error, WordVerwerfen receives the Word instance
                        ' and the path. The exception is then rethrown to the row's Catch, which
                        ' shows its message.
                        Try
                            Dim objDoc
                            objDoc = appword.Documents.Open(f2)

                            appword.Visible = True
                            objDoc.activate()

                            ' The leading line break puts the company name one line below where
                            ' the bookmark sits.
                            objDoc.Bookmarks.Item("FirmaName").Range.Text = vbCrLf & rv.Item("Rechnungsfirma").ToString()

                            ' Builds three lines. The first is the street. The second is "PLZ
                            ' Ort", with the postcode and its space left out when empty. The
                            ' third, "UID: …", is added only when a UID number is present.
                            objDoc.Bookmarks.Item("FirmaAdresse").Range.Text = rv.Item("Rechnungsadresse").ToString() & vbCrLf &
                                If((rv.Item("plz") IsNot Nothing AndAlso rv.Item("plz").ToString() <> ""), rv.Item("plz").ToString() & " ", "") & rv.Item("ort").ToString() &
                                If((rv.Item("uidnummer") IsNot Nothing AndAlso rv.Item("uidnummer").ToString() <> ""), vbCrLf & "UID: " & rv.Item("uidnummer").ToString(), "")


                            Dim sEmail As String = ""
                            ' Address precedence: the row's Rechnungsemail first, then the address
                            ' looked up for the person's PNR, otherwise an empty bookmark.
                            sEmail = TORTERIO.BLL.FMCommon.GetEmailFromPNR(m_ds, rv.Item("PNR"), False, "")
                            If Not IsDBNull(rv.Item("Rechnungsemail")) AndAlso rv.Item("Rechnungsemail").ToString() <> "" Then
                                objDoc.Bookmarks.Item("Email").Range.Text = rv.Item("Rechnungsemail")
                            ElseIf sEmail <> String.Empty Then
                                objDoc.Bookmarks.Item("Email").Range.Text = sEmail
                            Else
                                objDoc.Bookmarks.Item("Email").Range.Text = ""
                            End If
                            objDoc.Bookmarks.Item("TitelTeilnehmer").Range.Text = ""
                            objDoc.Bookmarks.Item("NameTeilnehmer").Range.Text = rv.Item("ident")
                            objDoc.Bookmarks.Item("Titel2Teilnehmer").Range.Text = ""
                            ' Both course dates use ToX8Date and are joined as "von - bis" after
                            ' the course short name.
                            Dim von As String = TORTERIO.BLL.FMCommon.ToX8Date(CDate(tr.Item("terminvon"))) & " - " & TORTERIO.BLL.FMCommon.ToX8Date(CDate(tr.Item("terminBis")))
                            objDoc.Bookmarks.Item("NameKurs").Range.Text = tr.Item("KursKurzbezeichnung") & "   -   " & von
                            ' The price is written with exactly two decimals.
                            objDoc.Bookmarks.Item("Kosten").Range.Text = FormatNumber(rv.Item("preis"), 2)

                            ' The document is saved and closed before Word quits below.
                            objDoc.save()
                            objDoc.Close()
                            objDoc = Nothing
                        Catch
                            WordVerwerfen(appword, f2)
                            Throw
                        End Try

                        ' Quit runs only on the success path. A failed row goes through
                        ' WordVerwerfen instead.
                        appword.Quit()

                        s += "Die Daten im Dokument wurden geändert" & f2 & vbCrLf

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                End If

            Next


            ' s always holds the header lines written at the start, so the message window appears
            ' on every run that reaches here.
            If s <> String.Empty Then


                TORTERIO.BLL.FMCommon.ShowMeldungsFenster(s, 800, 600, "Information Bestätigungen")

            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Bestätigungen drucken " + vbNewLine + ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Checks every grid row so that the output handlers process all of them.
    ''' </summary>
    Private Sub cmnuAlle_Click(sender As System.Object, e As System.EventArgs) Handles cmnuAlle.Click
        Try
            For Each r As DataGridViewRow In dgAnzeige.Rows

                r.Cells("colCHK").Value = True

            Next
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Zuweisen " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the check on every grid row.
    ''' </summary>
    Private Sub cmnuKeine_Click(sender As System.Object, e As System.EventArgs) Handles cmnuKeine.Click

        Try
            For Each r As DataGridViewRow In dgAnzeige.Rows

                r.Cells("colCHK").Value = False

            Next

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Zuweisen " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a PNR list like "p1;p2;", trailing semicolon included, and resolves it in one
    ''' GetEmailFromPNR call. The result becomes the To part of a mailto link, which Process.Start
    ''' passes to the default mail program. Subject, cc, bcc and body are single spaces.
    ''' </summary>
    Private Sub cmnuAn_Click(sender As System.Object, e As System.EventArgs) Handles cmnuAn.Click

        Try

            Dim s As String = ""

            For Each r As DataGridViewRow In dgAnzeige.Rows

                If r.Cells("colCHK").Value = True Then

                    Dim rv As DataRowView = DirectCast(r.DataBoundItem, DataRowView)

                    s &= rv.Item("pnr") & ";"

                End If

            Next

            If s <> String.Empty Then

                Dim m As String = TORTERIO.BLL.FMCommon.GetEmailFromPNR(m_ds, s, False, "")

                If m <> String.Empty Then


                    Process.Start(String.Format("mailto:{0}?subject={1}&cc={2}&bcc={3}&body={4}", m, " ", " ", " ", " "))

                End If
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Versenden der EMails(AN) " + vbNewLine + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same collection as cmnuAn_Click, but the addresses go into cc and To stays empty. Errors
    ''' here are not caught locally.
    ''' </summary>
    Private Sub cmnuCC_Click(sender As System.Object, e As System.EventArgs) Handles cmnuCC.Click
        Dim s As String = ""
        For Each r As DataGridViewRow In dgAnzeige.Rows

            If r.Cells("colCHK").Value = True Then

                Dim rv As DataRowView = DirectCast(r.DataBoundItem, DataRowView)

                s &= rv.Item("pnr") & ";"

            End If

        Next

        If s <> String.Empty Then

            Dim m As String = TORTERIO.BLL.FMCommon.GetEmailFromPNR(m_ds, s, False, "")

            If m <> String.Empty Then

                Process.Start(String.Format("mailto:{0}?subject={1}&cc={2}&bcc={3}&body={4}", "", " ", m, " ", " "))

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same collection as cmnuAn_Click, but the addresses go into bcc, with To empty.
    ''' </summary>
    Private Sub cmnuBCC_Click(sender As System.Object, e As System.EventArgs) Handles cmnuBCC.Click
        Dim s As String = ""
        For Each r As DataGridViewRow In dgAnzeige.Rows

            If r.Cells("colCHK").Value = True Then

                Dim rv As DataRowView = DirectCast(r.DataBoundItem, DataRowView)

                s &= rv.Item("pnr") & ";"

            End If

        Next

        If s <> String.Empty Then

            Dim m As String = TORTERIO.BLL.FMCommon.GetEmailFromPNR(m_ds, s, False, "")

            If m <> String.Empty Then

                Process.Start(String.Format("mailto:{0}?subject={1}&cc={2}&bcc={3}&body={4}", "", " ", " ", m, " "))

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same PNR collection and lookup as the mail handlers, but the address string is copied to the
    ''' clipboard and confirmed with a message box.
    ''' </summary>
    Private Sub ZwischenablageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZwischenablageToolStripMenuItem.Click
        Dim s As String = ""
        For Each r As DataGridViewRow In dgAnzeige.Rows

            If r.Cells("colCHK").Value = True Then

                Dim rv As DataRowView = DirectCast(r.DataBoundItem, DataRowView)

                s &= rv.Item("pnr") & ";"

            End If

        Next

        If s <> String.Empty Then

            Dim m As String = TORTERIO.BLL.FMCommon.GetEmailFromPNR(m_ds, s, False, "")

            If m <> String.Empty Then

                TORTERIO.Utilites.Clipboard.SetText(m)
                MsgBox("Daten wurden in die Zwischenablage kopiert", MsgBoxStyle.Information)
            End If
        End If
    End Sub

#End Region

#Region " Verwaltung "

    ''' <summary>
    ''' Shows both stored folders in the menu's text boxes, with an empty string as default. The
    ''' invoice handler falls back to "D:\tmp\Schulungen" when its key is missing.
    ''' </summary>
    Private Sub cmdVerwaltung_Click(sender As System.Object, e As System.EventArgs) Handles cmdVerwaltung.Click
        tbPfadBestaetigung.Text = TORTERIO.PropertyService.Get(Of String)("RKVView.Eventmanagement.SavePathBestaetigung", "")
        tbPfadRechnung.Text = TORTERIO.PropertyService.Get(Of String)("RKVView.Eventmanagement.SavePathRechnung", "")

        ' The menu opens 10/10 pixels off the clicked control.
        cmsVerwaltung.Show(sender, 10, 10)
    End Sub

    ''' <summary>
    ''' The chosen folder is stored and saved at once. Cancelling leaves the setting unchanged.
    ''' </summary>
    Private Sub cmnuPfadBestaetigung_Click(sender As System.Object, e As System.EventArgs) Handles cmnuPfadBestaetigung.Click
        Try

            Dim fBD As FolderBrowserDialog = New FolderBrowserDialog()
            If fBD.ShowDialog() <> DialogResult.OK Then Exit Sub
            TORTERIO.PropertyService.Set(Of String)("RKVView.Eventmanagement.SavePathBestaetigung", fBD.SelectedPath)
            TORTERIO.PropertyService.Save()
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler bei der Pfadauswahl " + vbNewLine + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the folder under the key the invoice handler reads for its save path and file-number
    ''' scan.
    ''' </summary>
    Private Sub cmnuPfadRechnung_Click(sender As System.Object, e As System.EventArgs) Handles cmnuPfadRechnung.Click
        Try

            Dim fBD As FolderBrowserDialog = New FolderBrowserDialog()
            If fBD.ShowDialog() <> DialogResult.OK Then Exit Sub
            TORTERIO.PropertyService.Set(Of String)("RKVView.Eventmanagement.SavePathRechnung", fBD.SelectedPath)
            TORTERIO.PropertyService.Save()
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler bei der Pfadauswahl " + vbNewLine + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the calendar non-modally with the shared dataset and plug-in manager. Its icon comes
    ''' from the plug-in resource.
    ''' </summary>
    Private Sub cmdKalendar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKalendar.Click
        Try
            Dim diag As Calendaransicht
            diag = New Calendaransicht(m_ds, m_pluginmanager)
            diag.StartPosition = FormStartPosition.CenterParent
            diag.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            diag.Text = "Kalenderansicht"
            diag.Show()
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), " " + vbNewLine + ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs one fixed report with a single fixed number entry, no filter and report selection
    ''' disabled.
    ''' </summary>
    Private Sub GutscheineAusdruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GutscheineAusdruckenToolStripMenuItem.Click


        Try
            Dim pnummern As String() = {"000000-000-000"}

            Dim reportpath As String = TORTERIO.PlugInLib.PlugInManager.ReportsPath


            Dim r As New TORTERIO.BLL.DRARALIO.FReports(reportpath, "EVMDirekt", pnummern, m_ds.Connection, "", DRARALIOSecurityProvider.CurrentUser.Name, TORTERIO.BLL.DRARALIO.ReportWindowStyle.WindowedValue0, 0)

            r.Filter = TORTERIO.BLL.DRARALIO.FReports.FilterScope.NoFilter
            r.SelectedReport = "Anwenderseminar_Gutschein_2024"
            r.SelectReportEnabled = False

            ' The data-set handler is attached before Show and RunReport, so it is already
            ' subscribed when the report starts requesting data.
            AddHandler r.UpdateReportDataSetEvent, AddressOf Me.UpdateReportDataset

            r.Show()

            r.RunReport()

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Gutscheine drucken " + vbNewLine + ex.Message, ex)
        End Try
    End Sub
#End Region

End Class
