' Builds cancellation and confirmation letters as Word or PDF files from Word templates, one for
' each row checked in dgAnzeige. It also opens report windows for the checked people and copies a
' per-row agenda link to the clipboard. Each letter handler reads the template folder and the save
' folder, derives the target name with GetSaveFilePfad, and chooses a template by the
' "RKVView.Costumer" setting. Word is driven through late-bound COM, and its bookmarks are filled
' from the grid row and from the appointment row looked up in m_ds. Confirmations pass through
' small per-customer wrappers into BestaetigungSchreiben, which appends its results to one message
' string passed ByRef; the handler shows the collected text in a single window at the end. Report
' handlers join the checked rows' pnr values into a comma list and pass it with a terminID as SQL
' parameters to an FReports window.
Imports System.IO

Imports TORTERIO.Common
Imports TORTERIO.BLL
Imports TORTERIO.BLL.DRARALIO

Partial Public Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC


#Region "Bestätigungen"
    ''' <summary>
    ''' Handles both cancellation menu items; the sender's Name decides whether the filled Word copy
    ''' is kept or exported to PDF and then removed. Unlike the confirmation handler there is no
    ''' per-row Try, so a Word error in one row leaves the loop through the outer Catch: later rows
    ''' are not processed and the collected messages are not shown.
    ''' </summary>
    Private Sub AusgabeAusdruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmnuAbsageWord.Click, cmnuAbsagePDF.Click
        Try
            Dim tReturnMessage As String = ""
            ' Templates come from the "Templates" subfolder of the plug-in's AppDataPath; the save
            ' folder comes from a property that falls back to a fixed folder when it is not set.
            Dim tfilepfad As String = IO.Path.Combine(TORTERIO.PlugInLib.PlugInManager.AppDataPath, "Templates")
            Dim tFileSavePfad As String = TORTERIO.PropertyService.Get(Of String)("RKVView.Eventmanagement.SavePathBestaetigung", "D:\tmp\Schulungen")
            ' These header lines mean tReturnMessage is never empty by the time of the later
            ' emptiness check, so the message window is always shown when the loop finishes
            ' normally.
            tReturnMessage &= "Beginn Ausgabe" & vbCrLf
            tReturnMessage &= "Vorlagepfad: " & tfilepfad & vbCrLf
            tReturnMessage &= "Speicherpfad: " & tFileSavePfad & vbCrLf
            For Each row As DataGridViewRow In dgAnzeige.Rows
                ' Only rows whose colCHK check box is ticked are handled; DataBoundItem supplies
                ' the bound DataRowView that every later column read uses.
                If row.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = row.DataBoundItem
                    Dim tSaveFilePfad As String = GetSaveFilePfad(drv, tFileSavePfad)
                    ' Only the customer setting "DRARALIO" produces letters. "TORTERIO" and
                    ' "LORVEMEX" skip the row without any message, and every other value adds the
                    ' configuration notice.
                    If TORTERIO.PropertyService.Get(Of String)("RKVView.Costumer", "TORTERIO") <> "TORTERIO" AndAlso TORTERIO.PropertyService.Get(Of String)("RKVView.Costumer", "TORTERIO") <> "LORVEMEX" Then
                        If TORTERIO.PropertyService.Get(Of String)("RKVView.Costumer", "TORTERIO") = "DRARALIO" Then
                            ' The .dotx template is copied byte for byte to the .doc target, so
                            ' Word opens and edits the copy itself instead of creating a new
                            ' document from the template.
                            Dim tFileTemplatePfad As String = tfilepfad & "\" & "Absage_DRARALIO.dotx"
                            ' An existing target is never overwritten: the row is only reported.
                            ' Rerunning the command therefore writes letters only for rows that
                            ' have no file yet.
                            If IO.File.Exists(tSaveFilePfad) = False Then
                                IO.File.Copy(tFileTemplatePfad, tSaveFilePfad)
                                tReturnMessage &= "Das neue Dokument wurde gespeichert " & tSaveFilePfad & vbCrLf
                                Dim objWord As Object
                                Dim objDoc As Object

                                ' A separate Word instance is started for each letter. Because the
                                ' calls are late-bound, a bookmark name missing from the template
                                ' fails only when that line runs.
                                objWord = CreateObject("Word.Application")
                                Try
                                    objDoc = objWord.Documents.Open(tSaveFilePfad)
                                    objWord.Visible = True
                                    objDoc.Activate()

                                    ' DatumShort uses the current culture's short date format,
                                    ' whereas DatumKurs further down uses the fixed day.month.year
                                    ' pattern.
                                    objDoc.Bookmarks.Item("DatumShort").Range.Text = Now.ToShortDateString
                                    objDoc.Bookmarks.Item("TitelTeilnehmer").Range.Text = drv("Titel").ToString.TrimEnd
                                    objDoc.Bookmarks.Item("NameTeilnehmer").Range.Text = drv("ident")
                                    objDoc.Bookmarks.Item("Titel2Teilnehmer").Range.Text = drv("Titel2").ToString

                                    ' Course data come from the appointment row found by the row's
                                    ' terminid; NameKurs and NameKurs2 both receive the same long
                                    ' course name.
                                    Dim termindr As DataRow = TORTERIO.BLL.FMEventmanagement.GetTerminByTerminAutoid(Me.m_ds, drv("terminid"))
                                    objDoc.Bookmarks.Item("NameKurs").Range.Text = termindr("KursLangbezeichnung")
                                    objDoc.Bookmarks.Item("NameKurs2").Range.Text = termindr("KursLangbezeichnung")

                                    Dim tdatumvon As Date = termindr("terminvon")
                                    Dim tdatumBis As Date = termindr("terminBis")
                                    ' Only the start date goes into DatumKurs in the cancellation,
                                    ' formatted "dd.MM.yyyy" with leading zeros.
                                    objDoc.Bookmarks.Item("DatumKurs").Range.Text = tdatumvon.ToString("dd.MM.yyyy")

                                    objDoc.Bookmarks.Item("AZ").Range.Text = drv("AZ").ToString
                                    objDoc.Bookmarks.Item("Abteilung").Range.Text = drv("dstnrzk").ToString
                                    ' sender is typed Object, so its Name is read late-bound; the
                                    ' two menu item names select saving the Word copy or exporting
                                    ' a PDF.
                                    If sender.name = "cmnuAbsageWord" Then
                                        objDoc.Save()
                                    ElseIf sender.name = "cmnuAbsagePDF" Then
                                        Dim Format As Object = 17
                                        ' The PDF is written into the save folder under the .doc's
                                        ' base name, so "K01_Dr.A.B.doc" yields "K01_Dr.A.B.pdf"
                                        ' beside it.
                                        objDoc.ExportAsFixedFormat(Path.Combine(tFileSavePfad, Path.GetFileNameWithoutExtension(tSaveFilePfad) & ".pdf"), Format)
                                        tReturnMessage &= "Speichern als PDF" & vbCrLf
                                    End If

                                    ' The document is closed and Word quit before the .doc is deleted,
                                    ' because the file cannot be deleted while Word still holds it
                                    ' open. 0 closes without saving, so Word asks nothing after
                                    ' the PDF export.
                                    objDoc.Close(0)
                                    objDoc = Nothing
                                Catch
                                    ' On any error while the document is open, WordVerwerfen quits
                                    ' this Word instance and deletes the half-filled copy, then
                                    ' the exception is rethrown to the outer handler.
                                    WordVerwerfen(objWord, tSaveFilePfad)
                                    Throw
                                End Try

                                ' Quit sits outside the inner Try and therefore runs only on
                                ' success; the failure path quits Word inside WordVerwerfen
                                ' instead.
                                objWord.Quit
                                ' For PDF the intermediate .doc is removed. For Word it stays as
                                ' the result, and its presence makes later runs skip that row.
                                If sender.name = "cmnuAbsagePDF" Then
                                    System.IO.File.Delete(tSaveFilePfad)
                                    tReturnMessage &= "Worddokument wurde wieder entfernt" & vbCrLf
                                End If
                                tReturnMessage &= "Die Daten im Dokument wurden geändert. " & tSaveFilePfad & vbCrLf
                            Else
                                tReturnMessage &= "Speichern NICHT möglich da es das Dokument bereits gibt. " & tSaveFilePfad & vbCrLf
                            End If
                        Else
                            tReturnMessage &= "Es ist kein korrekter Kundenname im ConfigFile eingestellt." & vbCrLf
                        End If

                    End If
                End If

            Next
            If tReturnMessage <> String.Empty Then
                TORTERIO.BLL.FMCommon.ShowMeldungsFenster(tReturnMessage, 800, 600, "Information Bestätigungen")
            End If
        Catch ex As Exception
            ' Errors, including those rethrown from Word, are logged and shown here; the messages
            ' collected up to that point are discarded.
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Schreiben der Absage " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the target .doc path in the save folder from kurskurz, ident and the first word of
    ''' Rechnungsfirma. If reading any of these fails it shows the error and returns "". Splitting
    ''' on a single space keeps empty entries, so an empty Rechnungsfirma, a DBNull one or one with
    ''' a leading space gives arrRF(0) = "" and selects the form without a company.
    ''' </summary>
    Private Function GetSaveFilePfad(drv As DataRowView, tFileSavePfad As String) As String
        Try
            Dim arrRF() As String = drv("Rechnungsfirma").ToString.Split(" "c)
            Dim tSaveFilePfad As String = ""
            ' Example with kurskurz "K01" and ident "Dr. A. B.". Without a company the trailing
            ' dots are trimmed and spaces removed, giving "K01_Dr.A.B.doc". With Rechnungsfirma
            ' "Firma GmbH" no trimming is done, giving "K01_Dr.A.B._Firma.doc". Both branches
            ' replace ":" with "_".
            If arrRF(0) = String.Empty Then
                tSaveFilePfad = tFileSavePfad & "\" & drv("kurskurz").ToString & "_" & drv("ident").ToString.TrimEnd("."c).Replace(" ", "").Replace(":", "_") & ".doc"
            Else
                tSaveFilePfad = tFileSavePfad & "\" & drv("kurskurz").ToString & "_" & drv("ident").ToString.Replace(" ", "").Replace(":", "_") & "_" & arrRF(0).Replace(":", "_") & ".doc"
            End If
            Return tSaveFilePfad
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Setzen vom Speicherpfad " & vbCrLf & ex.Message, ex)
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Handles both confirmation menu items. Each row has its own Try, so a failure in one row
    ''' shows a message box and the loop continues with the next. BestaetigungSchreiben already
    ''' turns its own errors into message lines, so this catch mainly covers failures outside it,
    ''' such as a missing column read for a wrapper's arguments.
    ''' </summary>
    Private Sub cmnuBestaetigungWord_Click(sender As Object, e As EventArgs) Handles cmnuBestaetigungWord.Click, cmnuBestaetigungPDF.Click
        Try
            Dim tReturnMessage As String = ""
            Dim tfilepfad As String = IO.Path.Combine(TORTERIO.PlugInLib.PlugInManager.AppDataPath, "Templates")
            Dim tFileSavePfad As String = TORTERIO.PropertyService.Get(Of String)("RKVView.Eventmanagement.SavePathBestaetigung", "D:\tmp\Schulungen")
            ' As with the cancellation, the sender's Name decides between Word and PDF.
            Dim bPDF As Boolean = sender.name = "cmnuBestaetigungPDF"
            tReturnMessage &= "Beginn Ausgabe" & vbCrLf
            tReturnMessage &= "Vorlagepfad: " & tfilepfad & vbCrLf
            tReturnMessage &= "Speicherpfad: " & tFileSavePfad & vbCrLf
            For Each row As DataGridViewRow In dgAnzeige.Rows
                If row.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = row.DataBoundItem
                    Try
                        Dim tSaveFilePfad As String = GetSaveFilePfad(drv, tFileSavePfad)
                        ' The customer setting is read again for every row. TORTERIO and DRARALIO
                        ' each have a wrapper, LORVEMEX deliberately writes nothing, and any other
                        ' value adds the configuration notice once per checked row.
                        Select Case TORTERIO.PropertyService.Get(Of String)("RKVView.Costumer", "TORTERIO")
                            Case "TORTERIO"
                                ' "pdf" is passed even when bPDF is False; BestaetigungSchreiben
                                ' uses sFormat only to build the export file name.
                                BestaetigungTORTERIO(tfilepfad, tSaveFilePfad, tReturnMessage, drv, tFileSavePfad, bPDF, "pdf")
                            Case "DRARALIO"
                                BestaetigungDRARALIO(tfilepfad, tSaveFilePfad, tReturnMessage, drv, tFileSavePfad, bPDF, "pdf")
                            Case "LORVEMEX"
                            Case Else
                                tReturnMessage &= "Es ist kein korrekter Kundenname im ConfigFile eingestellt." & vbCrLf
                        End Select
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            Next
            ' The window is shown unconditionally here; with no row checked it contains only the
            ' three header lines.
            TORTERIO.BLL.FMCommon.ShowMeldungsFenster(tReturnMessage, 800, 600, "Information Bestätigungen")
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Schreiben der Bestätigung " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' TORTERIO confirmation: its own template and only the common bookmarks, with no extra
    ''' name/value pairs.
    ''' </summary>
    Private Function BestaetigungTORTERIO(sTemplatePfad As String, sSaveFilePfad As String, ByRef sMeldung As String, drv As DataRowView, sSavePfad As String, bPDF As Boolean, sFormat As String) As Boolean
        Return BestaetigungSchreiben(Path.Combine(sTemplatePfad, "Bestaetigung_TORTERIO.dotx"), sSaveFilePfad, sMeldung, drv, sSavePfad, bPDF, sFormat)
    End Function

    ''' <summary>
    ''' Adds four name/value pairs for the DRARALIO template: both titles, AZ, and Abteilung filled
    ''' from dstnrzk. These values are read from drv before BestaetigungSchreiben runs, so a missing
    ''' column throws in the caller rather than becoming a message line.
    ''' </summary>
    Private Function BestaetigungDRARALIO(sTemplatePfad As String, sSaveFilePfad As String, ByRef sMeldung As String, drv As DataRowView, sSavePfad As String, bPDF As Boolean, sFormat As String) As Boolean
        Return BestaetigungSchreiben(Path.Combine(sTemplatePfad, "Bestaetigung_DRARALIO.dotx"), sSaveFilePfad, sMeldung, drv, sSavePfad, bPDF, sFormat,
                                     "TitelTeilnehmer", drv("Titel").ToString.TrimEnd, "Titel2Teilnehmer", drv("Titel2").ToString, "AZ", drv("AZ").ToString, "Abteilung", drv("dstnrzk").ToString)
    End Function

    ''' <summary>
    ''' CDay confirmation: the Firma bookmark gets the whole Rechnungsfirma text, while the file
    ''' name uses only its first word.
    ''' </summary>
    Private Function BestaetigungISHCDay(sTemplatePfad As String, sSaveFilePfad As String, ByRef sMeldung As String, drv As DataRowView, sSavePfad As String, bPDF As Boolean, sFormat As String) As Boolean
        Return BestaetigungSchreiben(Path.Combine(sTemplatePfad, "Bestaetigung_CDay.dotx"), sSaveFilePfad, sMeldung, drv, sSavePfad, bPDF, sFormat, "Firma", drv("Rechnungsfirma").ToString)
    End Function

    ''' <summary>
    ''' Copies the template to sSaveFilePfad and fills its bookmarks (DatumShort, NameTeilnehmer,
    ''' NameKurs, DatumKurs, Ort, then the name/value pairs of Zusatz). Without bPDF the Word copy
    ''' is saved; with bPDF it is exported into sSavePfad as "name.sFormat" and removed again.
    ''' </summary>
    Private Function BestaetigungSchreiben(sTemplate As String, sSaveFilePfad As String, ByRef sMeldung As String, drv As DataRowView, sSavePfad As String, bPDF As Boolean, sFormat As String, ParamArray Zusatz() As String) As Boolean
        Try
            ' The check comes before any copy or Word start, so an existing letter stays untouched
            ' and the caller gets False.
            If IO.File.Exists(sSaveFilePfad) Then
                sMeldung &= "Speichern NICHT möglich da es das Dokument bereits gibt. " & sSaveFilePfad & vbCrLf
                Return False
            End If
            IO.File.Copy(sTemplate, sSaveFilePfad)
            ' The appointment row is looked up before Word starts, so a failed lookup leaves only
            ' the copied template behind and is reported by the outer Catch.
            Dim termindr As DataRow = TORTERIO.BLL.FMEventmanagement.GetTerminByTerminAutoid(Me.m_ds, drv("terminid"))
            ' With sSaveFilePfad ending in "K01_Dr.A.B.doc" and sFormat "pdf", this gives
            ' sSavePfad combined with "K01_Dr.A.B.pdf".
            Dim sPDFPfad As String = Path.Combine(sSavePfad, Path.GetFileNameWithoutExtension(sSaveFilePfad) & "." & sFormat)
            ' Unlike the cancellation, Word is not made visible while the letter is filled.
            Dim objWord As Object = CreateObject("Word.Application")
            Try
                Dim objDoc As Object = objWord.Documents.Open(sSaveFilePfad)
                objDoc.Bookmarks.Item("DatumShort").Range.Text = Now.ToShortDateString
                objDoc.Bookmarks.Item("NameTeilnehmer").Range.Text = drv("ident").ToString
                objDoc.Bookmarks.Item("NameKurs").Range.Text = termindr("KursLangbezeichnung").ToString
                ' DatumKurs gets "start - end", both dates as dd.MM.yyyy. CDate fails on a DBNull
                ' date, and that error is handled by the inner Catch.
                objDoc.Bookmarks.Item("DatumKurs").Range.Text = CDate(termindr("terminvon")).ToString("dd.MM.yyyy") & " - " & CDate(termindr("terminBis")).ToString("dd.MM.yyyy")
                objDoc.Bookmarks.Item("Ort").Range.Text = termindr("seminarort").ToString
                ' Zusatz is read as alternating bookmark name and value. With the 8 DRARALIO
                ' entries i runs 0, 2, 4, 6; an empty array runs no pass; with an odd count such
                ' as 3 only i = 0 runs and the last entry is ignored.
                For i As Integer = 0 To Zusatz.Length - 2 Step 2
                    objDoc.Bookmarks.Item(Zusatz(i)).Range.Text = Zusatz(i + 1)
                Next
                If bPDF Then
                    objDoc.ExportAsFixedFormat(sPDFPfad, 17)
                Else
                    objDoc.Save()
                End If
                objDoc.Close(0)
            Catch
                ' Word is quit and the copy deleted before rethrowing, so the outer Catch only
                ' records the message and a later run can write this letter again.
                WordVerwerfen(objWord, sSaveFilePfad)
                Throw
            End Try
            objWord.Quit()
            ' In PDF mode the filled .doc copy is removed after Word has quit, so only the
            ' exported file remains.
            If bPDF Then IO.File.Delete(sSaveFilePfad)
            ' The message names the file that was actually produced: the PDF path or the kept Word
            ' copy.
            sMeldung &= "Die Bestätigung wurde gespeichert. " & If(bPDF, sPDFPfad, sSaveFilePfad) & vbCrLf
            Return True
        Catch ex As Exception
            ' Every failure, including the rethrown Word error, ends as a message line and False,
            ' so callers never see an exception from this function.
            sMeldung &= "Fehler bei der Bestätigung " & sSaveFilePfad & ": " & ex.Message & vbCrLf
            Return False
        End Try
    End Function

    ''' <summary>
    ''' After a failure while Word fills a copy: quits Word without saving (0) and removes the
    ''' unfinished copy, so that a later run writes it anew.
    ''' </summary>
    Private Shared Sub WordVerwerfen(objWord As Object, sKopie As String)
        objWord.Quit(0)
        IO.File.Delete(sKopie)
    End Sub

    Private Sub TeilnehmerlisteAusdruckenToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

#End Region

#Region "Personendatenblatt"

    Private Sub Personendatenblatt(Berichtsname As String)
        Try
            Dim pnrs() As String = {"000000-000-000"}
            Dim reportPath As String = TORTERIO.PlugInLib.PlugInManager.ReportsPath
            Dim tReport As New TORTERIO.BLL.DRARALIO.FReports(reportPath,
                                                  "EVMDirekt",
                                                  pnrs,
                                                  m_ds.Connection,
                                                  "",
                                                  DRARALIOSecurityProvider.CurrentUser.Name,
                                                  1,
                                                  0)
            tReport.Filter = FReports.FilterScope.NO_TAXNUMBER_FILTER

            Dim termid As Integer = 0
            Dim tpnrs As String = ""
            For Each row As DataGridViewRow In dgAnzeige.Rows
                If row.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = row.DataBoundItem
                    ' Values are joined with a trailing comma that is trimmed afterwards, so pnr
                    ' values 101 and 102 give "101,102". With no row checked @pnrs is "" and
                    ' @terminid is "0".
                    tpnrs = tpnrs & drv("pnr").ToString & ","
                    ' termid is overwritten for each checked row, so @terminid carries the
                    ' terminID of the last checked row.
                    termid = drv("terminID")
                End If
            Next
            tpnrs = tpnrs.TrimEnd(","c)
            tReport.SQLParameters.Add("@pnrs", tpnrs)
            tReport.SQLParameters.Add("@terminid", CStr(termid))
            tReport.SelectedReport = Berichtsname
            tReport.SelectReportEnabled = False
            tReport.Show()
            tReport.RunReport()

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), " " & vbCrLf & ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' This and the following menu handlers differ only in the fixed report name they pass to
    ''' Personendatenblatt.
    ''' </summary>
    Private Sub TORTERIOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TORTERIOToolStripMenuItem.Click
        Personendatenblatt("Anwenderseminar_Personenblatt TORTERIO_2024")
    End Sub
    Private Sub ISHkleineSchriftToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ISHkleineSchriftToolStripMenuItem.Click

        Personendatenblatt("Anwenderseminar_Personenblatt TORTERIO_2024 kleine Schrift")

    End Sub

    Private Sub KundenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KundenToolStripMenuItem.Click

        Personendatenblatt("Anwenderseminar_Personenblatt Kunden_2019")

    End Sub
    Private Sub VortragendeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VortragendeToolStripMenuItem.Click

        Personendatenblatt("Anwenderseminar_Personenblatt externe Vortragende_2019")

    End Sub
    Private Sub AusstellerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusstellerToolStripMenuItem.Click

        Personendatenblatt("Anwenderseminar_Personenblatt Aussteller_2019")

    End Sub

#End Region

#Region "Cday2019"

    ''' <summary>
    ''' Always produces PDFs and only under customer setting TORTERIO; any other setting adds the
    ''' configuration notice for every checked row. The Boolean result is not used, because success
    ''' and failure are both reported through tReturnMessage.
    ''' </summary>
    Private Sub BestätigungenVersendenPDFCDayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BestätigungenVersendenPDFCDayToolStripMenuItem.Click
        Try
            Dim tReturnMessage As String = ""
            Dim tfilepfad As String = IO.Path.Combine(TORTERIO.PlugInLib.PlugInManager.AppDataPath, "Templates")
            Dim tFileSavePfad As String = TORTERIO.PropertyService.Get(Of String)("RKVView.Eventmanagement.SavePathBestaetigung", "D:\tmp\Schulungen")
            tReturnMessage &= "Beginn Versenden" & vbCrLf
            tReturnMessage &= "Vorlagepfad: " & tfilepfad & vbCrLf
            tReturnMessage &= "Speicherpfad: " & tFileSavePfad & vbCrLf
            For Each row As DataGridViewRow In dgAnzeige.Rows
                If row.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = row.DataBoundItem
                    Try

                        Dim tSaveFilePfad As String = GetSaveFilePfad(drv, tFileSavePfad)
                        ' Confirmations are sent only for the customer setting "TORTERIO".
                        If TORTERIO.PropertyService.Get(Of String)("RKVView.Costumer", "TORTERIO") = "TORTERIO" Then
                            If BestaetigungISHCDay(tfilepfad,
                                                tSaveFilePfad,
                                                tReturnMessage,
                                                drv,
                                                tFileSavePfad,
                                                True,
                                                "pdf") Then
                            End If
                        Else
                            tReturnMessage &= "Es ist kein korrekter Kundenname im ConfigFile eingestellt." & vbCrLf
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                End If
            Next
            If tReturnMessage <> String.Empty Then
                TORTERIO.BLL.FMCommon.ShowMeldungsFenster(tReturnMessage, 800, 600, "Information Bestätigungen")
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Bestätigungen drucken " & vbCrLf & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmsBestaetigungen_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsBestaetigungen.Opening

    End Sub

    ''' <summary>
    ''' Runs the Feedbackbogen_CDay report with no SQL parameters, so the grid's check boxes have no
    ''' effect on it.
    ''' </summary>
    Private Sub FeedbackbogenCDay2019ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FeedbackbogenCDay2019ToolStripMenuItem.Click
        Try
            Dim pnrs() As String = {"000000-000-000"}

            Dim reportPath As String = TORTERIO.PlugInLib.PlugInManager.ReportsPath
            Dim tReport As New TORTERIO.BLL.DRARALIO.FReports(reportPath,
                                                  "EVMDirekt",
                                                  pnrs,
                                                  m_ds.Connection,
                                                  "",
                                                  DRARALIOSecurityProvider.CurrentUser.Name,
                                                  1,
                                                  0)
            tReport.Filter = FReports.FilterScope.NO_TAXNUMBER_FILTER

            tReport.SelectedReport = "Feedbackbogen_CDay"
            tReport.SelectReportEnabled = False
            tReport.Show()
            tReport.RunReport()
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Gutscheine drucken " & vbCrLf & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' For each checked row, builds an agenda link from the configured web URL and the colPNR value
    ''' encrypted with DecryptPW and DecrypSalt, then puts it on the clipboard. Each checked row
    ''' replaces the clipboard content, so only the last row's link remains once the loop ends.
    ''' </summary>
    Private Sub Anmeldelink_Click(sender As Object, e As EventArgs) Handles Anmeldelink.Click
        Try

            Dim tReturnMessage As String = ""

            For Each row As DataGridViewRow In dgAnzeige.Rows
                If row.Cells("colCHK").Value = True Then
                    Dim tURI As Object = TORTERIO.BLL.FMWebLayer.GetRKVViewWebURL(Me.m_ds)

                    ' The web URL is fetched again for each checked row; when it is empty the row
                    ' gets a notice and no link is built.
                    If tURI.ToString <> String.Empty Then
                        Dim tencryptuserid As String = TORTERIO.Crypto.AESCrypto.EncryptByPassword(row.Cells("colPNR").Value, DecryptPW, DecrypSalt)
                        ' The characters +, = and / in the encrypted text are escaped so it
                        ' survives as a query value: "ab+c/d=" becomes "ab%2Bc%2Fd%3D".
                        tencryptuserid = tURI + "/EventMgmt/EventMgmt/Agenda?user=" & Replace(Replace(Replace(tencryptuserid, "+", "%2B"), "=", "%3D"), "/", "%2F")
                        Call TORTERIO.Utilites.Clipboard.SetText(tencryptuserid)
                        MsgBox("PNR (" & row.Cells("colPNR").Value & ") wurde in die Zwischenablage kopiert", MsgBoxStyle.Information)
                    Else
                        MsgBox("es ist kein Config eintrag vorhanden." & vbCrLf & "Link wurde nicht erstellt", MsgBoxStyle.Information)
                    End If

                End If

            Next


        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Speichern des Anmeldelinks " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same selection as Personendatenblatt for the personal agenda report. It
    ''' additionally attaches UpdateReportDataset to UpdateReportDataSetEvent before the report is
    ''' shown and run.
    ''' </summary>
    Private Sub CDayPersönlicheAgendaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CDayPersönlicheAgendaToolStripMenuItem.Click
        Try
            Dim pnrs() As String = {"000000-000-000"}

            Dim reportPath As String = TORTERIO.PlugInLib.PlugInManager.ReportsPath

            Dim tReport As New TORTERIO.BLL.DRARALIO.FReports(reportPath,
                                                  "EVMDirekt",
                                                  pnrs,
                                                  m_ds.Connection,
                                                  "",
                                                  DRARALIOSecurityProvider.CurrentUser.Name,
                                                  1,
                                                  0)
            tReport.Filter = FReports.FilterScope.NO_TAXNUMBER_FILTER

            Dim termid As Integer = 0
            Dim tpnrs As String = ""
            For Each row As DataGridViewRow In dgAnzeige.Rows
                If row.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = row.DataBoundItem
                    tpnrs = tpnrs & drv("pnr").ToString & ","
                    termid = drv("terminID")
                End If
            Next
            tpnrs = tpnrs.TrimEnd(","c)

            tReport.SQLParameters.Add("@pnrs", tpnrs)
            tReport.SQLParameters.Add("@terminid", CStr(termid))
            tReport.SelectedReport = "Anwenderseminar_PersoenlicheAgenda_2024"
            tReport.SelectReportEnabled = False
            AddHandler tReport.UpdateReportDataSetEvent, AddressOf UpdateReportDataset
            tReport.Show()
            tReport.RunReport()


        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Gutscheine drucken " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the personal agenda handler, but runs the agenda report for companions and attaches
    ''' the same UpdateReportDataset handler.
    ''' </summary>
    Private Sub CDayPersönlicheAgendaBegleitpersonToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CDayPersönlicheAgendaBegleitpersonToolStripMenuItem.Click
        Try
            Dim pnrs() As String = {"000000-000-000"}

            Dim reportPath As String = TORTERIO.PlugInLib.PlugInManager.ReportsPath

            Dim tReport As New TORTERIO.BLL.DRARALIO.FReports(reportPath,
                                                  "EVMDirekt",
                                                  pnrs,
                                                  m_ds.Connection,
                                                  "",
                                                  DRARALIOSecurityProvider.CurrentUser.Name,
                                                  1,
                                                  0)
            tReport.Filter = FReports.FilterScope.NO_TAXNUMBER_FILTER

            Dim termid As Integer = 0
            Dim tpnrs As String = ""
            For Each row As DataGridViewRow In dgAnzeige.Rows
                If row.Cells("colCHK").Value = True Then
                    Dim drv As DataRowView = row.DataBoundItem
                    tpnrs = tpnrs & drv("pnr").ToString & ","
                    termid = drv("terminID")
                End If
            Next
            tpnrs = tpnrs.TrimEnd(","c)

            tReport.SQLParameters.Add("@pnrs", tpnrs)
            tReport.SQLParameters.Add("@terminid", CStr(termid))
            tReport.SelectedReport = "Anwenderseminar_PersoenlicheAgendaBegleitpersonen_2024"
            tReport.SelectReportEnabled = False
            AddHandler tReport.UpdateReportDataSetEvent, AddressOf UpdateReportDataset
            tReport.Show()
            tReport.RunReport()


        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(EVMMain), "Fehler beim Gutscheine drucken " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

#End Region

End Class
