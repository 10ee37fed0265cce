' Builds the column layouts of the event plug-in's grids and fills those grids, plus a few count
' labels and a time combo box, from FMEventmanagement queries against the shared data source m_ds.
' The LoadStruktur methods add columns whose data property names match fields of the tables that
' the LoadDaten methods later assign as DataSource. dgAnzeige is shared: courses, dates and
' participants are all shown in it by replacing its DataSource, and only the participant layout
' clears its columns first. Most methods catch exceptions and show them through
' LogHandler.ShowError, but the import-summary, session and time-combo loaders let exceptions
' reach their caller. Filtering also draws on m_SecPolicy, m_pnrKursVerantwortlicher and m_kursid.
Imports TORTERIO
Imports TORTERIO.ClientInterfaces
Imports TORTERIO.PlugInLib
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL
Imports System.Data.OleDb
Imports TORTERIO.PropertyService

Partial Public Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

    ''' <summary>
    ''' Rebuilds the participant layout of dgAnzeige from scratch. The order of the Add calls below
    ''' is the left-to-right column order the user sees before a stored list view is applied.
    ''' </summary>
    Private Sub LoadStrukturTeilnehmer()
        Try
            If dgAnzeige IsNot Nothing Then
                ' Removes columns left by a previous view of the shared grid, so the participant
                ' columns are not appended after them.
                dgAnzeige.Columns.Clear()
            End If



            ' The leading checkbox column has an empty header and no data property name, so it is
            ' not tied to any field of the assigned table.
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colCHK", "", "", 25, DataGridViewAutoSizeColumnsMode.None, False, True, False)


            FMCommon.AddImageColumnToDG(dgAnzeige, "colTeilnehmerBearbeiten", My.Resources.i_edit, 25, Nothing)
            ' The CDayMode setting defaults to False. Only when it is True are first-name and
            ' last-name columns placed between the edit icon and the participant column.
            If PropertyService.Get(Of Boolean)("RKKView.Eventmanagement.CDayMode", False) Then
                FMCommon.AddTextboxColumnToDG(dgAnzeige, "colVNAM", "Vorname", "vnam", 30, 110, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
                FMCommon.AddTextboxColumnToDG(dgAnzeige, "colFNAM", "Nachname", "fnam", 30, 110, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            End If
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colIdent", "Teilnehmer", "IdentMitAnzahl", 30, 210, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colDstnrzk", "Abteilung", "dstnrzk", 30, 220, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddDatumColumnToDG(dgAnzeige, "colEingangsdt", "Eingangsdatum", "eingangsdatum", 150, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colStatus", "Status", "statusbez", 10, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colUnterkung", "Unterkunft", "Unterkunft", 10, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colUnterkungCB", "hat Unterkunft", "Hotel", 80, DataGridViewAutoSizeColumnsMode.None, True, True, False)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colHotelBegleitung", "HotelBegleitung", "HotelBegleitung", 30, 120, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddImageColumnToDG(dgAnzeige, "colDetails", My.Resources.Info, 25, "Personendetails")
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "ColBegleitpersonen", "Begleitpersonen", "Begleitpersonen", 30, 120, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

            FMCommon.AddImageColumnToDG(dgAnzeige, "colDokumenteTeilnehmer", My.Resources.AddDocument, 25, "Dokumente hinzufügen")
            FMCommon.AddImageColumnToDG(dgAnzeige, "colDokumenteTeilnehmerMitTerminID", My.Resources.AddDocument, 25, "Dokumente hinzufügen(Termin+PNR/FirmendID)")
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colFirma", "Rechnung/Firma", "rechnungsfirma", 10, 150, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddImageColumnToDG(dgAnzeige, "colFirmenzuw", My.Resources.verschieben, 25, Nothing)
            ' Several checkbox columns such as this one pass False where most text columns pass
            ' True, so they differ from the text columns in one of the helper's flags.
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colCHKRechnungGesendet", "Rechnung versendet", "RechnungGesendet", 80, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colRabatt", "Rabatt", "RabattEinheit", 100, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colMappe", "Mappe", "Mappe", 80, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colUnvertraeglichkeiten", "Allergene/Unverträglichkeiten", "Allergene", 10, 150, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colBilduTonmittschnitt", "Bild- u. Tonmittschnitt", "BilduTonmittschnitt", 80, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colVeroeffentlichungFirma", "Veröffentlichung Firma", "VeroeffentlichungFirma", 80, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colMailBestaetigung", "Mailbestätigung", "MailBestaetigung", 80, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colCHKGutschein", "Gutschein", "Gutschein", 80, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddCheckboxColumnToDG(dgAnzeige, "colCHKAbendveranstaltung", "Abend", "Abendveranstaltung", 80, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colBemerkung", "Bemerkung", "bemerkung", 255, 200, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colZusatz", "Zusatzinfo", "zusatzinfo", 255, 200, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colpnr", "PNR", "pnr", 30, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAnzeige, "colAZ", "AZ", "AZ", 30, 120, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            ' Runs after every column has been added, so the user's saved list view for this
            ' plug-in and the "Uebersicht" view can act on the complete column set.
            FMWPFLayer.ApplyListenansicht(m_ds, ProvidedName, "Uebersicht", DRARALIOSecurityProvider.CurrentUser.ID, dgAnzeige)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Struktur Teilnehmer " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the person overview columns to dgPers without clearing any existing ones. The Fill-mode
    ''' text columns share the width left over after the fixed-width PNR and link columns.
    ''' </summary>
    Private Sub LoadStrukturPersUebersicht()
        Try
            FMCommon.AddTextboxColumnToDG(dgPers, "colPNR", "PNR", "pnr", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgPers, "colIdent", "Name", "ident", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgPers, "colAbt", "Abteilung lang", "orgbez", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgPers, "colAbt", "Abteilung kurz", "dstnrzk", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            ' The two link columns take their link text from the details and dokumente fields of
            ' the bound table.
            FMCommon.AddLinkColumnToDG(dgPers, "colDetails", "", "details", 100, DataGridViewAutoSizeColumnsMode.None, True, True)
            FMCommon.AddLinkColumnToDG(dgPers, "colDokumenteTeilnehmer", "", "dokumente", 150, DataGridViewAutoSizeColumnsMode.None, True, True)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Struktur " + ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Defines the waiting-list grid. It starts with the course name, and several Fill-mode columns
    ''' share the remaining width.
    ''' </summary>
    Private Sub LoadStrukturWarteliste()
        Try
            FMCommon.AddTextboxColumnToDG(dgWarteliste, "colKurs", "Kurs", "kurslang", 10, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgWarteliste, "colPNR", "PNR", "pnr", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgWarteliste, "colIdent", "Name", "ident", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgWarteliste, "colLoginname", "Loginname", "User", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgWarteliste, "colAbt", "Abteilung lang", "orgbez", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgWarteliste, "colAbt", "Abteilung kurz", "dstnrzk", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgWarteliste, "colStatus", "", "Statusbez", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgWarteliste, "colAusdat", "Austrittsdatum", "ausdat", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Struktur(Warteliste) " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Defines the session grid, with a delete icon column first and then text columns bound to the
    ''' session list fields.
    ''' </summary>
    Private Sub LoadStrukturSession()
        Try
            FMCommon.AddImageColumnToDG(dgSession, "colSessionDelete", My.Resources.delete, 25, Nothing)
            FMCommon.AddTextboxColumnToDG(dgSession, "colName", "Name", "Name", 10, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgSession, "colZeit", "Zeitspanne", "Zeit", 10, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgSession, "colKategorien", "Kategorien", "Kategorien", 10, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgSession, "colZusKat", "ZusKategorien", "ZusKategorien", 10, 50, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgSession, "colVortragender", "Vortragender", "Vortragender", 10, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgSession, "colOrt", "Ort", "Ort", 10, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgSession, "colMaxTeilnehmer", "Max.Teilnehmer", "MaxTeilnehmer", 10, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgSession, "colMaxTeilnehmerPassiv", "Max.TeilnehmerPassiv", "MaxTeilnehmerPassiv", 10, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Struktur(Session) " + ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Replaces dgAnzeige's data with the course list and passes the current state of chkAktivKurs
    ''' as the first flag. The grid keeps whatever columns it already has.
    ''' </summary>
    Private Sub LoadDatenKurs()
        Try
            Dim dt As DataTable = FMEventmanagement.GetKurseAlle(m_ds, chkAktivKurs.Checked, False)
            dgAnzeige.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Kurse " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the dates of one course in dgAnzeige, filtered by the current state of chkAktivTermin.
    ''' </summary>
    Private Sub LoadDatenTermin(ByVal KursID As Integer)
        Try
            Dim dtTermine As DataTable = FMEventmanagement.GetTermineByKursID_Cnt(m_ds, KursID, chkAktivTermin.Checked)
            dgAnzeige.DataSource = dtTermine
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Termine " + ex.Message, ex)
        End Try
    End Sub



    ''' <summary>
    ''' Binds the participants of one date directly to dgAnzeige. The participant columns from
    ''' LoadStrukturTeilnehmer pick their values by field name.
    ''' </summary>
    Private Sub LoadDatenTeilnehmer(ByVal TerminAutoid As Integer)
        Try
            dgAnzeige.DataSource = FMEventmanagement.GetTeilnehmerAlle(m_ds, TerminAutoid, 0)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Daten(Teilnehmer). " + ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns Nothing after showing the error when the query fails, so callers must test the
    ''' result before using it.
    ''' </summary>
    Private Function LoadDatenTeilnehmerImport(ByVal TerminAutoId As Integer, ByVal pnr As String) As DataTable
        Try
            Return FMEventmanagement.GetTeilnehmerFromSession(m_ds, TerminAutoId, pnr)

        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Import-Daten(Teilnehmer). " + ex.Message, ex)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Fills the four count labels from a single row. When no row comes back, the labels keep their
    ''' previous text and the hotel rooms are not reloaded.
    ''' </summary>
    Private Sub LoadDatenTeilnehmerAnzahl(ByVal TerminAutoId As Integer)
        Try
            Dim dr As DataRow = FMEventmanagement.GetTerminCnts(m_ds, TerminAutoId)
            If dr IsNot Nothing Then
                lbmaxAnzahl.Text = "Max. Teilnehmer: " + dr("TeilnehmerMax").ToString
                LbFreie.Text = "Freie: " + dr("cntfreie").ToString
                lbAngemeldet.Text = "Angemeldete: " + dr("cntAngemeldete").ToString
                lbZusage.Text = "Zusagen: " + dr("cntteilnehmer").ToString
                ' The hotel rooms are loaded for the course held in m_kursid, not for the date id
                ' passed to this method.
                LoadHotelZimmer(m_kursid)

            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler  " + ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a one-line summary for a comma-separated list of date ids: each date's short
    ''' description followed by the number of people linked to it. This method has no exception
    ''' handling, so a failing query propagates to the caller.
    ''' </summary>
    Private Sub LoadImportZusatzData(ByVal terminAutoIds As String)
        Dim dt As DataTable = CType(dgAnzeige.DataSource, DataTable)
        Dim lt As Object = terminAutoIds.Split(",")
        Dim d As String = ""
        Dim Kurzbeschreibung As Object

        ' The label is cleared first, so if an id below fails to parse, the label stays empty
        ' instead of showing a stale summary.
        RemoveImportZusatzData()

        ' Integer.Parse throws on any non-numeric entry. An empty input string splits into one
        ' empty entry, so it throws as well.
        For Each s As String In lt

            Kurzbeschreibung = FMEventmanagement.GetTerminKurzbeschreibung(m_ds, Integer.Parse(s))
            Dim dtPers As DataTable = FMEventmanagement.GetPersonenzuTermin(m_ds, Integer.Parse(s))
            d &= Kurzbeschreibung & ": "
            ' Example: ids "3,7" whose descriptions are A and B, with 4 and 0 people, build "A: 4
            ' B: 0    ".
            d &= dtPers.Rows.Count.ToString + "    "

        Next
        ' Removes the trailing four spaces that the last loop pass appended, turning the example
        ' above into "A: 4    B: 0".
        d = d.TrimEnd()

        lbImportData.Text = d
    End Sub
    ''' <summary>
    ''' Empties the import summary label.
    ''' </summary>
    Private Sub RemoveImportZusatzData()
        lbImportData.Text = ""
    End Sub

    ''' <summary>
    ''' Loads the person overview for the current user's group level and then narrows it by
    ''' ownership before binding it to dgPers.
    ''' </summary>
    Private Sub LoadDatenPersUebersicht()
        Try

            Dim dt As DataTable = FMEventmanagement.GetPersUebersichtAlle(m_ds, m_SecPolicy.GroupLevel, 0)
            ' Clone copies only the schema, which ImportRow needs so that it can copy matching
            ' rows into an empty table.
            Dim dtFiltered As DataTable = dt.Clone

            '' 100	Kursverantwortlicher
            '200	Administrator Planung
            '1000	Sachbearbeiter Planung
            For Each dr As DataRow In dt.Rows
                ' Users at level 100 or lower see every row. Above that, a row is kept only when
                ' its kursverantwortlicher equals m_pnrKursVerantwortlicher. For example, at level
                ' 1000 with m_pnrKursVerantwortlicher "123", rows owned by "123" stay and rows
                ' owned by "456" are dropped.
                If (m_SecPolicy.GroupLevel <= 100) Then
                    dtFiltered.ImportRow(dr)
                Else
                    If (m_pnrKursVerantwortlicher = dr("kursverantwortlicher").ToString) Then
                        dtFiltered.ImportRow(dr)
                    End If
                End If
            Next
            dgPers.DataSource = dtFiltered
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Daten(Personenübersicht). " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows nominated waiting-list entries, leaving out any person who also has an entry of status
    ''' KeineZuweisung for the same course.
    ''' </summary>
    Private Sub LoadDatenWarteliste()
        Try

            Dim dt As DataTable = FMEventmanagement.GetWartelisteAlle(m_ds, EnumStatusSchulung.Nominiert)
            Dim arCol As New ArrayList
            ' One query runs per row, so the cost grows with the length of the waiting list.
            For Each dr As DataRow In dt.Rows
                Try
                    ' Single quotes in the PNR are doubled so that the value stays inside the SQL
                    ' string literal. The course id is forced to an integer through CInt.
                    Dim sql As String = "select * from T_EVM_KURS_PNR_ZUW where kursid=" & CInt(dr("kursid")) & " and statusid=" & EnumStatusSchulung.KeineZuweisung & " and pnr='" & dr("pnr").ToString.Replace("'", "''") & "'"
                    Dim dt1 As DataTable = m_ds.RunQuery(sql)
                    If dt1.Rows.Count > 0 Then
                        arCol.Add(dr)
                    End If
                Catch ex As Exception
                End Try
            Next
            ' Rows are removed only after the loop finishes, because removing them from dt.Rows
            ' inside the For Each over the same collection would break the enumeration.
            For Each dr As DataRow In arCol
                dt.Rows.Remove(dr)
            Next
            dgWarteliste.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Daten(Warteliste). " + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the data source passed in rather than m_ds and has no exception handling, so query
    ''' errors reach the caller.
    ''' </summary>
    Private Sub LoadDatenSessionEdit(ByVal ds As TORTERIODataSource, ByVal terminid As Integer, ByVal TagId As Integer)

        Dim tb As DataTable = FMEventmanagement.GetSessionListe(ds, terminid, TagId)

        dgSession.DataSource = tb
    End Sub
    ''' <summary>
    ''' Fills cbTime with the session times of one day plus an extra blank entry. Exceptions are not
    ''' caught here.
    ''' </summary>
    Private Sub LoadDatenComboSessionTime(ByVal tagId As Integer)

        Dim dttime As DataTable = FMEventmanagement.GetSessionTime(m_ds, tagId)
        Dim drempty As DataRow = dttime.NewRow()

        ' The blank row uses AutoID -1, which no real id is expected to use, so a selected value
        ' of -1 means no time chosen.
        drempty("AutoID") = -1
        drempty("Zeit") = ""
        dttime.Rows.Add(drempty)

        Dim dv As DataView = dttime.DefaultView
        ' Sorting by AutoId puts the -1 blank row ahead of any non-negative ids, so it appears
        ' first in the list even though it was added last.
        dv.Sort = "AutoId"

        ' DataSource is assigned before DisplayMember and ValueMember, so the combo box shows the
        ' Zeit text and returns AutoId as its selected value.
        cbTime.DataSource = dv
        cbTime.DisplayMember = "Zeit"
        cbTime.ValueMember = "AutoId"

    End Sub
End Class
