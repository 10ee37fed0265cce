' Handles formatting and clicks for a plug-in's course, appointment and participant grids, and
' offers two shared helpers that open document and person-detail windows.
' dgAnzeige_CellContentClick dispatches on the clicked column's Name. Some columns open a dialog
' and then reload the affected grids through the Load... methods. Others write a checkbox state or
' a chosen company straight to the database through m_ds with parameterized updates.
' dgAnzeige_CellFormatting formats date and count cells and, when m_CdayMode is on, tints rows
' from three flag columns read through ConvertToBoolean. The checkbox and company updates in
' dgAnzeige run only when m_SecPolicy.AllowWrite is set.
Imports TORTERIO
Imports TORTERIO.ADGV
Imports TORTERIO.XMLStructure
Imports TORTERIO.PlugInLib
Imports TORTERIO.BLL
Imports TORTERIO.Utilites
Imports TORTERIO.BLL.DRARALIO
Imports TORTERIO.TORTERIO_Theming
Imports RKVView.Utilites.Controls
Imports System.IO
Imports GarlaRen.UtlListViewExtension

Partial Public Class EVMMain
    Inherits AbstractPlugInUC

#Region "Methods ..."
    ''' <summary>
    ''' Fills cbTerminTag with the day rows that FMEventmanagement returns for one appointment,
    ''' showing Datum and yielding AutoID as the selected value; a null or empty table leaves the
    ''' combo empty instead of keeping the previous appointment's days.
    ''' </summary>
    Private Sub LoadTageZuTermin(ByVal terminID As String)
        Dim dt As DataTable
        dt = FMEventmanagement.GetTageZuTermin(m_ds, terminID)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

            ' DisplayMember and ValueMember are set before DataSource, so the binding picks up
            ' both members when the table is attached.
            cbTerminTag.DisplayMember = "Datum"
            cbTerminTag.ValueMember = "AutoID"
            cbTerminTag.DataSource = dt
        Else
            ' The data source is detached before Items.Clear, because WinForms rejects changes to
            ' Items while a DataSource is bound.
            cbTerminTag.DataSource = Nothing
            cbTerminTag.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Runs once per cell as it is painted, so the row tint below is applied cell by cell, and the
    ''' whole row ends up in one colour. Any exception is shown through LogHandler rather than
    ''' breaking painting.
    ''' </summary>
    Private Sub dgAnzeige_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgAnzeige.CellFormatting
        Try
            If dgAnzeige.Columns(e.ColumnIndex).Name = "colTerminVon" OrElse dgAnzeige.Columns(e.ColumnIndex).Name = "colTerminBis" Then
                ' The IsDate check lets non-date text through unchanged; real dates are shown as
                ' day.month.year with a four-digit year.
                If Not IsDBNull(e.Value) AndAlso IsDate(e.Value) Then
                    Dim dtDate As Date = CDate(e.Value)
                    e.Value = Format(dtDate, "dd.MM.yyyy")
                End If
            ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colCntFreie" Then
                ' The comparison with 0 is late bound on the raw cell value; only negative counts
                ' get the Coral background.
                If Not IsDBNull(e.Value) AndAlso e.Value < 0 Then
                    e.CellStyle.BackColor = Color.Coral

                End If
            ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colReportTeilnehmerliste" Then

                ' The tooltip is re-set every time a cell in this column is formatted, so it stays
                ' in place after rebinding.
                dgAnzeige.Rows(e.RowIndex).Cells("colReportTeilnehmerliste").ToolTipText = "Bericht Teilnehmerliste"

            End If
            ' This block runs after the column-specific formatting, so in this mode the row colour
            ' replaces the Coral set for a negative count.
            If m_CdayMode Then
                ' The tint applies only to grids that currently have all three flag columns; other
                ' layouts of dgAnzeige keep their normal colours.
                If dgAnzeige.Columns.Contains("colMailBestaetigung") AndAlso dgAnzeige.Columns.Contains("colCHKGutschein") AndAlso dgAnzeige.Columns.Contains("colCHKRechnungGesendet") Then
                    Dim row As DataGridViewRow = dgAnzeige.Rows(e.RowIndex)

                    Dim mailBestaetigung As Boolean = ConvertToBoolean(row.Cells("colMailBestaetigung").Value)
                    Dim gutscheinGegeben As Boolean = ConvertToBoolean(row.Cells("colCHKGutschein").Value)
                    Dim rechnungVersendet As Boolean = ConvertToBoolean(row.Cells("colCHKRechnungGesendet").Value)

                    ' The checks are ordered by priority. For example, mail true, voucher false
                    ' and invoice true gives PersNormalColor, because the mail test comes before
                    ' the invoice test. All three false falls through to PersAusgetretenColor.
                    If mailBestaetigung AndAlso gutscheinGegeben Then
                        e.CellStyle.BackColor = Theming.CurrentTheme.PersPensionColor
                    ElseIf mailBestaetigung Then
                        e.CellStyle.BackColor = Theming.CurrentTheme.PersNormalColor
                    ElseIf rechnungVersendet Then
                        e.CellStyle.BackColor = Theming.CurrentTheme.PersAbwesendColor
                    Else
                        e.CellStyle.BackColor = Theming.CurrentTheme.PersAusgetretenColor
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a loosely typed cell value into a Boolean, so that DBNull, Nothing and unknown types
    ''' count as False instead of throwing.
    ''' </summary>
    Private Function ConvertToBoolean(ByVal value As Object) As Boolean
        If IsDBNull(value) OrElse value Is Nothing Then Return False
        If TypeOf value Is Boolean Then Return CBool(value)

        If TypeOf value Is String Then
            ' Strings are matched after trimming and lower-casing, so " TRUE " gives True. "yes",
            ' "0" or "2" give False, because this branch returns before the numeric test.
            Dim strVal As String = value.ToString().Trim().ToLower()
            Return strVal = "true" OrElse strVal = "1"
        End If

        ' Other numeric values go through CInt, which rounds first. For example, 0.4 becomes 0 and
        ' gives False, while 1.6 becomes 2 and gives True.
        If IsNumeric(value) Then Return CInt(value) <> 0
        Return False
    End Function
    ''' <summary>
    ''' Header clicks (index -1) are ignored, and the colDelete column is skipped entirely. Every
    ''' other column is matched by name in a fixed chain, so a column listed earlier wins over the
    ''' checkbox map at the end.
    ''' </summary>
    Private Sub dgAnzeige_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgAnzeige.CellContentClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                ' The bound DataRowView gives access to the underlying row's fields, some of which
                ' are not shown as grid columns.
                Dim rowView As DataRowView = dgAnzeige.Rows(e.RowIndex).DataBoundItem
                Dim actColName As String = dgAnzeige.Columns(e.ColumnIndex).Name
                ' Maps grid checkbox column names to the T_EVM_KURS_PNR_ZUW column each one
                ' writes. Only these fixed values are ever placed into the update's SQL text.
                Dim map As New Dictionary(Of String, String) From {
                    {"colMappe", "Mappe"},
                    {"colBilduTonmittschnitt", "BilduTonmittschnitt"},
                    {"colVeroeffentlichungFirma", "VeroeffentlichungFirma"},
                    {"colMailBestaetigung", "MailBestaetigung"},
                    {"colCHKRechnungGesendet", "rechnunggesendet"},
                    {"colCHKGutschein", "Gutschein"},
                    {"colCHKAbendveranstaltung", "Abendveranstaltung"}
                }

                If dgAnzeige.Columns(e.ColumnIndex).Name <> "colDelete" Then
                    If dgAnzeige.Columns(e.ColumnIndex).Name = "colTeilnehmerBearbeiten" Then

                        Dim fedit As New FEditTeilnehmer(m_ds, rowView)
                        ' The grids are reloaded only when the edit dialog returns Yes.
                        If fedit.ShowDialog = DialogResult.Yes Then
                            ' A non-empty id means the appointment has added data, so structure
                            ' and data are loaded together with the imports. Otherwise the plain
                            ' participant layout is restored and the import extras are removed.
                            Dim zusatzdataterminID As String = FMEventmanagement.GetAddedDatesToTermin(m_ds, m_terminid)
                            If zusatzdataterminID <> "" Then 'Bei Terminen mit Zusatzdaten
                                LoadStrukturWithImports(m_terminid, zusatzdataterminID)
                                LoadDatenWithImports(m_terminid, zusatzdataterminID)
                                LoadImportZusatzData(zusatzdataterminID)
                            Else
                                LoadStrukturTeilnehmer()
                                LoadDatenTeilnehmer(m_terminid)
                                RemoveImportZusatzData()
                            End If
                            ' The participant count is refreshed in both cases, because an edit
                            ' can change it.
                            LoadDatenTeilnehmerAnzahl(m_terminid)

                        End If

                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colTeilnehmerAdd" Then
                        Dim cntAngemeldete As Integer = 0
                        ' A missing registration count is treated as 0. The course id, appointment
                        ' id and maximum are converted without a DBNull check.
                        If Not IsDBNull(rowView("cntAngemeldete")) Then
                            cntAngemeldete = CInt(rowView("cntAngemeldete"))
                        End If
                        Dim frmZU As FZuweisung = New FZuweisung(m_ds, CInt(rowView("AutoIdkurs")), CInt(rowView("AutoIdTermin")), cntAngemeldete, CInt(rowView("teilnehmermax")))
                        frmZU.StartPosition = FormStartPosition.CenterParent
                        frmZU.ShowDialog()
                        frmZU.Dispose()
                        ' The appointment, person overview and waiting list are reloaded however
                        ' the dialog was closed, because assignments may have changed in it.
                        LoadDatenTermin(CInt(rowView("autoidkurs")))
                        LoadDatenPersUebersicht()
                        LoadDatenWarteliste()
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colZuweisungen" Then
                        Dim frmZUUebersicht As FUebersichtZuw = New FUebersichtZuw(m_ds, CInt(rowView("AutoIdkurs")), CInt(rowView("AutoIdTermin")), m_pluginmanager)
                        frmZUUebersicht.StartPosition = FormStartPosition.CenterParent
                        frmZUUebersicht.ShowDialog()
                        frmZUUebersicht.Dispose()
                        LoadDatenTermin(CInt(rowView("autoidkurs")))
                        LoadDatenPersUebersicht()
                        LoadDatenWarteliste()
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colDokumente" Then
                        ' Course documents are keyed "EVM-" plus the course id and stored in a
                        ' subfolder named after that id under the configured course document path.
                        Dim EVMDocPath As String = PropertyService.Get("RKVView.Eventmanagement.KursDokPfad", "c:\tmp")
                        ' Writing documents is governed by the inherited policy for ProvidedName,
                        ' while the add-link button follows this plug-in's own m_SecPolicy. The
                        ' two permissions can differ.
                        Dim secpolOfMDocAdd As DRARALIOSecurityPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy(ProvidedName)
                        Dim docForm As New FDoc(m_ds, m_pluginmanager, 1767, DOC_WID_PERSDOC, "EVM-" & rowView("kursautoid"), secpolOfMDocAdd.AllowWrite, Path.Combine(EVMDocPath, rowView("kursautoid"))) With {.DocServerPath = DocServerLib.DocServer.SettingDocServerPath, .DocServerVerifyPath = DocServerLib.DocServer.SettingDocServerVerifyPath, .DocServerTimeOut = DocServerLib.DocServer.SettingDocServerTimeOut, .DocServerUse = DocServerLib.DocServer.SettingUseDocServer, .ShowAddLink = m_SecPolicy.AllowWrite}

                        docForm.ShowDialog()
                        docForm.Dispose()
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colDokumenteTeilnehmer" Then
                        ' The two document columns differ only in whether the appointment id is
                        ' prefixed to the participant's document key; see LoadDokumenteTeilnehmer.
                        LoadDokumenteTeilnehmer(m_ds, rowView, m_pluginmanager, False, m_SecPolicy)
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colDokumenteTeilnehmerMitTerminID" Then
                        LoadDokumenteTeilnehmer(m_ds, rowView, m_pluginmanager, True, m_SecPolicy)
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colDokumentTermin" Then
                        Dim secpolOfMDocAdd As DRARALIOSecurityPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy(ProvidedName)
                        ' Appointment documents are keyed "EVM-<course id>-<appointment id>",
                        ' always opened with write enabled, and kept in the database rather than a
                        ' file path.
                        Dim docForm As New FDoc(m_ds, m_pluginmanager, 1767, DOC_WID_PERSDOC, "EVM-" & rowView("autoidKurs") & "-" & rowView("AutoIDTermin"), True) With {.DocServerPath = DocServerLib.DocServer.SettingDocServerPath, .DocServerVerifyPath = DocServerLib.DocServer.SettingDocServerVerifyPath, .DocServerTimeOut = DocServerLib.DocServer.SettingDocServerTimeOut, .DocServerUse = DocServerLib.DocServer.SettingUseDocServer, .UseDatabaseForDocuments = True, .ShowAddLink = m_SecPolicy.AllowWrite}
                        docForm.ShowDialog()
                        docForm.Dispose()
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colDetails" Then
                        PersonenDetailsAnzeigen(m_ds, rowView)
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colFirmenzuw" Then
                        If m_SecPolicy.AllowWrite Then
                            Dim spFirmenzuw As New dtSpalten
                            spFirmenzuw.AddNeueSpalte("colFirmenID", "FirmenID", "autoid", 50, DataGridViewAutoSizeColumnMode.None)
                            spFirmenzuw.AddNeueSpalte("colFirmenname", "Firma", "firma", 120, DataGridViewAutoSizeColumnMode.Fill)
                            spFirmenzuw.AddNeueSpalte("colFirmenadresse", "Firmenadresse", "adresse", 150, DataGridViewAutoSizeColumnMode.Fill)
                            Dim dtFirmen As DataTable = FMFirmen.GetAlleFirmen(m_ds, True, True)

                            ' The selection dialog lists all companies, with autoid as the key
                            ' returned in AuswahlID.
                            Dim fm As New FAuswahl(m_ds, "Auswahl Firma", System.Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon), "Firmenauswahl", dtFirmen, spFirmenzuw, "autoid")
                            fm.StartPosition = FormStartPosition.CenterParent
                            fm.ShowDialog()
                            ' An AuswahlID of 0 means nothing was chosen. If the user confirms, 0
                            ' is written to firmenidrechnung, which removes the existing billing
                            ' company. Answering No leaves the row untouched.
                            If fm.AuswahlID = 0 Then
                                Dim dlgresult = MsgBox("Sie haben keine Auswahl getroffen." & vbNewLine & "Wollen Sie den vorhandenen Eintrag entfernen?", vbYesNo + vbQuestion)
                                If dlgresult = vbYes Then
                                    Dim sqlupdate As String = ""
                                    sqlupdate = "update t_evm_kurs_pnr_zuw set firmenidrechnung=@firmenid" & vbNewLine
                                    sqlupdate &= "where autoid=@aid"
                                    m_ds.ExcecuteNonQuery(sqlupdate,
                                                          m_ds.GetNewParameter("@firmenid", fm.AuswahlID),
                                                          m_ds.GetNewParameter("@aid", rowView("autoid")))
                                End If

                            Else
                                Dim sqlupdate As String = ""
                                sqlupdate = "update t_evm_kurs_pnr_zuw set firmenidrechnung=@firmenid" & vbNewLine
                                sqlupdate &= "where autoid=@aid"
                                m_ds.ExcecuteNonQuery(sqlupdate,
                                                      m_ds.GetNewParameter("@firmenid", fm.AuswahlID),
                                                      m_ds.GetNewParameter("@aid", rowView("autoid")))
                            End If
                            fm.Dispose()
                            ' Reloads participants for the row's own terminid so the changed
                            ' company appears.
                            LoadDatenTeilnehmer(rowView("terminid"))
                        End If
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colReportTeilnehmerliste" Then
                        ' The report is fixed to the Teilnehmerliste report of the EVMDirekt
                        ' group, with selection disabled. The appointment id is passed as the
                        ' @TermindID SQL parameter.
                        Dim argument() As String = {"000000-000-000"}
                        Dim reportpath As String = PlugInManager.ReportsPath
                        Dim fr As New FReports(reportpath, "EVMDirekt", argument, m_ds.Connection, "", DRARALIOSecurityProvider.CurrentUser.Name, ReportWindowStyle.Window, EnumReportAusgabe.Vorschau) With {.Filter = FReports.FilterScope.Reportgroup, .SQLParameters = {{"@TermindID", rowView("AutoIDTermin")}}, .SelectedReport = "Teilnehmerliste", .SelectReportEnabled = False}
                        ' The report window is shown non-modally before RunReport, so the preview
                        ' renders into a visible window.
                        fr.Show()
                        fr.RunReport()
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colCHKOeffentlich" Then
                        If m_SecPolicy.AllowWrite Then
                            ' EditedFormattedValue is read because, during CellContentClick, a
                            ' checkbox cell's committed Value still holds the state from before
                            ' the click.
                            If dgAnzeige.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue = True Then
                                ' Writes the public flag as 1 or 0 to the course row with the grid
                                ' row's autoid.
                                Dim sqlupdate As String = "update T_EVM_KURSE " _
                                    & " set isoeffentlich=1 where autoid= @aid"
                                m_ds.ExcecuteNonQuery(sqlupdate, m_ds.GetNewParameter("@aid", rowView("autoid")))
                            ElseIf dgAnzeige.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue = False Then
                                Dim sqlupdate As String = "update T_EVM_KURSE set isoeffentlich=0 " _
                                    & "where autoid= @aid"
                                m_ds.ExcecuteNonQuery(sqlupdate, m_ds.GetNewParameter("@aid", rowView("autoid")))
                            End If
                        End If
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colCHKOeffentlichTermin" Then
                        If m_SecPolicy.AllowWrite Then
                            If dgAnzeige.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue = True Then
                                ' Same toggle as the course column, but written to the appointment
                                ' table by the row's autoid.
                                Dim sqlupdate As String = "update t_evm_termin " _
                                & " set isoeffentlich=1 where autoid= @aid"
                                m_ds.ExcecuteNonQuery(sqlupdate, m_ds.GetNewParameter("@aid", rowView("autoid")))
                            ElseIf dgAnzeige.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue = False Then
                                Dim sqlupdate As String = "update t_evm_termin" _
                                 & " set isoeffentlich=0 where autoid= @aid"
                                m_ds.ExcecuteNonQuery(sqlupdate, m_ds.GetNewParameter("@aid", rowView("autoid")))
                            End If
                        End If
                    ElseIf dgAnzeige.Columns(e.ColumnIndex).Name = "colIdent" OrElse
                      dgAnzeige.Columns(e.ColumnIndex).Name = "colFirma" OrElse
                      dgAnzeige.Columns(e.ColumnIndex).Name = "colVNAM" OrElse
                      dgAnzeige.Columns(e.ColumnIndex).Name = "colFNAM" Then

                        ' Copies the clicked identifier or name cell to the clipboard as text.
                        TORTERIO.Utilites.Clipboard.SetText(CStr(dgAnzeige.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))


#Region "Kurstab - Checkboxen"
                    ElseIf map.ContainsKey(actColName) AndAlso
                           m_SecPolicy.AllowWrite Then
                        ' The column name comes only from the map above, while the value and row
                        ' id travel as parameters. For example, a click on colCHKGutschein updates
                        ' the Gutschein column.
                        Dim sqlUpdate As String = String.Format(
                            "UPDATE T_EVM_KURS_PNR_ZUW SET {0} = @val WHERE Autoid = @aid", map(actColName))

                        ' The new checkbox state is taken from EditedFormattedValue for the same
                        ' reason as the public-flag columns.
                        m_ds.ExcecuteNonQuery(sqlUpdate,
                                      m_ds.GetNewParameter("@val", dgAnzeige.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue),
                                      m_ds.GetNewParameter("@aid", rowView("autoid")))
#End Region
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler" & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Person overview grid: only details and participant documents react to clicks, and the shared
    ''' helpers do the work.
    ''' </summary>
    Private Sub dgPers_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgPers.CellContentClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim rowView As DataRowView = dgPers.Rows(e.RowIndex).DataBoundItem
                If dgPers.Columns(e.ColumnIndex).Name <> "colDelete" Then
                    If dgPers.Columns(e.ColumnIndex).Name = "colDetails" Then
                        PersonenDetailsAnzeigen(m_ds, rowView)
                    ElseIf dgPers.Columns(e.ColumnIndex).Name = "colDokumenteTeilnehmer" Then
                        LoadDokumenteTeilnehmer(m_ds, rowView, m_pluginmanager, False, m_SecPolicy)
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Waiting list grid: colZuw withdraws the person after a confirmation.
    ''' </summary>
    Private Sub dgWarteliste_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgWarteliste.CellContentClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim rowView As DataRowView = dgWarteliste.Rows(e.RowIndex).DataBoundItem
                If dgWarteliste.Columns(e.ColumnIndex).Name <> "colDelete" Then
                    If dgWarteliste.Columns(e.ColumnIndex).Name = "colZuw" Then
                        Dim dlgresult = MsgBox("Wollen Sie die Person wirklich aus der Warteliste entfernen?" & vbNewLine & "Wird auf Status ""Abgemeldet"" gesetzt.", vbYesNo + vbQuestion)
                        If dlgresult = vbYes Then
                            Dim sql As String = ""
                            ' The row is first set to Abgemeldet, so it no longer has Warteliste
                            ' status and survives the delete that follows.
                            sql = "update t_evm_kurs_pnr_zuw set statusid=" & EnumStatusSchulung.Abgemeldet & " where autoid=@zuwid"
                            m_ds.ExcecuteNonQuery(sql, m_ds.GetNewParameter("@zuwid", rowView("zuwid")))
                            ' This removes the person's other entries of the course (by kursid)
                            ' that still have status Warteliste; other persons stay waiting.
                            sql = "delete from t_evm_kurs_pnr_zuw where kursid=@kursid and pnr=@pnr and statusid=" & EnumStatusSchulung.Warteliste
                            m_ds.ExcecuteNonQuery(sql, m_ds.GetNewParameter("@kursid", rowView("kursid")), m_ds.GetNewParameter("@pnr", rowView("pnr")))
                            ' The waiting list is reloaded before the success message, so the grid
                            ' is already current when the message appears.
                            LoadDatenWarteliste()
                            MsgBox("Person erfolgreich entfernt", MsgBoxStyle.Information)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Either active filter changing rebuilds the tree, so it reflects both checkboxes.
    ''' </summary>
    Private Sub chkAktivKurs_CheckedChanged(sender As Object, e As EventArgs) Handles chkAktivKurs.CheckedChanged
        LoadTree()
    End Sub

    Private Sub chkAktivTermin_CheckedChanged(sender As Object, e As EventArgs) Handles chkAktivTermin.CheckedChanged
        LoadTree()
    End Sub

#End Region
#Region "Shared..."
    ''' <summary>
    ''' Shared so other grids and forms can open a participant's document window. The document key
    ''' and folder come from the row: an optional "terminID-" prefix, then pnr, or "F" plus firmenID
    ''' when pnr is DBNull. For example, terminID 12, no pnr and firmenID 7 give "12-F7". The same
    ''' string names the subfolder under the configured staff document path. Failures are shown
    ''' through LogHandler.
    ''' </summary>
    Shared Sub LoadDokumenteTeilnehmer(ByVal ds As TORTERIODataSource, ByVal dr As DataRowView, ByVal PluginM As PlugInManager, ByVal SaveMitTerminID As Boolean, ByVal SecPolicy As DRARALIOSecurityPolicy)
        Try
            Dim EVMDocPath As String = PropertyService.Get("RKVView.Personaldatenverwaltung.MitarbeiterDokPfad", "c:\tmp")
            Dim secpolOfMDocAdd As DRARALIOSecurityPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy(ProvidedName)
            Dim persMandantPath As String = ""
            If SaveMitTerminID Then persMandantPath = dr("terminID") & "-"
            If IsDBNull(dr("pnr")) Then
                persMandantPath &= "F" & dr("firmenID")
            Else
                persMandantPath &= dr("pnr")
            End If

            ' As in the course document branch, writing follows the inherited policy for
            ' ProvidedName and the add link follows the SecPolicy that is passed in.
            Dim docForm As New FDoc(ds, PluginM, DOC_CAT_PERSDOC, DOC_WID_PERSDOC, persMandantPath, secpolOfMDocAdd.AllowWrite, Path.Combine(EVMDocPath, persMandantPath)) With {.DocServerPath = DocServerLib.DocServer.SettingDocServerPath, .DocServerVerifyPath = DocServerLib.DocServer.SettingDocServerVerifyPath, .DocServerTimeOut = DocServerLib.DocServer.SettingDocServerTimeOut, .DocServerUse = DocServerLib.DocServer.SettingUseDocServer, .ShowAddLink = SecPolicy.AllowWrite}
            docForm.ShowDialog()

            docForm.Dispose()
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Hinzufügen eines Dokumentes " & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the person's details non-modally, so several detail windows can stay open while the
    ''' grid remains usable. The pnr is passed through ToString, so a DBNull pnr becomes an empty
    ''' string.
    ''' </summary>
    Shared Sub PersonenDetailsAnzeigen(ByVal ds As TORTERIODataSource, ByVal dr As DataRowView)
        Dim fd As New FPersDetails(ds, dr("pnr").ToString)
        fd.StartPosition = FormStartPosition.CenterParent
        fd.Show()
    End Sub
#End Region

#Region "Properties ..."


#End Region


End Class
