' Shows the participant assignments of one appointment in a grid, filtered by status, and lets the
' user edit and save rows, give a status to all checked rows at once, delete entries, open details
' or documents, and register new participants. The constructor builds the grid columns first, then
' loads the data, and only then binds the status and filter combo boxes. Most actions reload the
' grid from the data source by replacing m_dt. Any edits not yet saved are lost when that happens.
' Option Strict Off allows the late-bound checks on checkbox cells, such as comparing a cell's
' Value to True.
Option Strict Off
Option Explicit On
Imports TORTERIO
Imports TORTERIO.BLL.FMEventmanagement
Imports TORTERIO.PlugInLib
Imports TORTERIO.BLL
Imports TORTERIO.XMLStructure
Public Class FUebersichtZuw
    Private m_ds As TORTERIODataSource
    Private m_KursID As Integer
    Private m_TerminID As Integer
    ''' <summary>
    ''' Table bound to the grid. cmdSave_Click walks its rows to find edits, and LoadDaten replaces
    ''' it with a new table on every reload.
    ''' </summary>
    Private m_dt As DataTable
    Private m_Pluginmanager As PlugInManager
    Private m_SecPolicy As DRARALIOSecurityPolicy

    Public Sub New(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer, ByVal TerminAutoid As Integer, ByVal PluginM As PlugInManager)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Turned off so the grid shows only the columns added in LoadStruktur, each linked to a
        ' field of m_dt by its data property name.
        dgzuw.AutoGenerateColumns = False
        m_SecPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy("Eventmanagement")
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_ds = ds
        m_KursID = KursAutoid
        m_TerminID = TerminAutoid
        m_Pluginmanager = PluginM
        ' LoadDaten runs before LoadFilter has bound cmbFilter, so the first load uses an unbound
        ' filter value.
        LoadStruktur()
        LoadDaten()
        loadComboStatus()
        LoadFilter()
    End Sub

    Private Sub LoadStruktur()
        Try

            ' Checkbox column with no data property name; its values only mark rows for
            ' cmdzuw_Click and ZeilenMarkieren.
            AddCheckboxColumnToDG(dgzuw, "colCHK", "", "", 30, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            AddTextboxColumnToDG(dgzuw, "colpnr", "PNR", "pnr", 30, 80, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            AddTextboxColumnToDG(dgzuw, "colIdent", "Name", "Ident", 30, 120, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            AddTextboxColumnToDG(dgzuw, "colFirmaAnzahl", "Bei Firma Anzahl", "firmenanzahl", 10, 80, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            AddTextboxColumnToDG(dgzuw, "colDstnrzk", "Abteilung", "dstnrzk", 30, 170, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            AddTextboxColumnToDG(dgzuw, "colAZ", "AZ", "AZ", 30, 120, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            AddDatumColumnToDG(dgzuw, "colEingangsdt", "Eingangsdatum", "eingangsdatum", 110, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft)
            dgzuw.Columns.Item("colEingangsdt").SortMode = DataGridViewColumnSortMode.Automatic
            AddTextboxColumnToDG(dgzuw, "colPreis", "Preis", "preis", 10, 40, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            ' The status column's choices come from the same status list that feeds both combo
            ' boxes; cell values match on StatusID.
            Dim dtStatus As DataTable = GetStatusAlle(m_ds, "3")
            AddCmbBoxColumnToDG(dgzuw, "colStatus", "Status", "StatusID", 120, dtStatus, "Statusbez", "StatusID", DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet)
            AddLinkColumnToDG(dgzuw, "colDetails", "", "details", 100, DataGridViewAutoSizeColumnsMode.None, True, True)
            AddLinkColumnToDG(dgzuw, "colDokumente", "", "dokumente", 140, DataGridViewAutoSizeColumnsMode.None, False, True)
            AddDeleteColumnToDG(dgzuw)
            ' Holds autoidzuw, the key that cmdzuw_Click uses in its update statement.
            AddTextboxColumnToDG(dgzuw, "colAutoidZuw", "autoidzuw", "autoidzuw", 30, 120, DataGridViewAutoSizeColumnsMode.Fill, True, False, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDaten()
        Try
            'Ansicht filtern oder alle
            Dim filter As Integer = CInt(cmbFilter.SelectedValue)
            ' The value -1 is mapped to 0, so it is treated the same as an unbound filter.
            If (filter = -1) Then
                filter = 0
            End If

            ' Replaces the bound table, so pending edits in the old m_dt are dropped without being
            ' saved.
            m_dt = GetTeilnehmerAlle(m_ds, m_TerminID, filter)
            dgzuw.DataSource = m_dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Laden der Daten " & ex.Message, ex)
        End Try
    End Sub

    Private Sub loadComboStatus()
        Try
            ' The combo's value is the status autoid, which cmdzuw_Click writes into statusid.
            cmbStatus.ValueMember = "autoid"
            cmbStatus.DisplayMember = "statusbez"
            cmbStatus.DataSource = GetStatusAlle(m_ds, "3")


        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadFilter()
        Try
            cmbFilter.DisplayMember = "statusbez"
            cmbFilter.ValueMember = "autoid"
            Dim dt As DataTable = GetStatusAlle(m_ds, "3")
            ' Adds a "Bitte wählen" entry to the filter list; LoadDaten maps its selection
            ' together with the -1 case.
            InsertLeerzeileToDatatable(dt, "autoid", "Statusbez", "Bitte wählen")

            ' Binding the data source can raise SelectedIndexChanged, which reloads the grid once
            ' more.
            cmbFilter.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(FUebersichtZuw), "Fehler beim befüllen des Status " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Only rows in the Modified state are sent; rows in any other state are skipped.
            For Each row As DataRow In m_dt.Rows
                If row.RowState = DataRowState.Modified Then
                    UpdateZuwByZuwAutoID(m_ds, row)
                End If
            Next
            ' Resets every row to Unchanged so the next save does not send them again. If an
            ' update throws, this line is skipped and all edited rows stay Modified.
            m_dt.AcceptChanges()
            ' Stays disabled until the next cell click in dgzuw_CellClick.
            cmdSave.Enabled = False
            MsgBox("Speichern erfolgreich", MsgBoxStyle.Information)
        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), " " & ex.Message, ex)

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub cmdzuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdzuw.Click
        Try
            Dim SQL As String
            For Each row As DataGridViewRow In dgzuw.Rows
                ' Cells never checked hold Nothing, which under late binding does not equal True,
                ' so those rows are skipped.
                If row.Cells("colCHK").Value = True Then
                    ' Writes the status straight to the table for this one row, without going
                    ' through m_dt and UpdateZuwByZuwAutoID.
                    SQL = "update t_evm_kurs_pnr_zuw set statusid=" & CInt(cmbStatus.SelectedValue) & " where autoid=" & CInt(row.Cells("colAutoidZuw").Value)
                    m_ds.ExcecuteNonQuery(SQL)
                    ' Updates the bound cell so the grid shows the new status. This also marks the
                    ' row Modified, so a later Save sends it again.
                    row.Cells("colstatus").Value = cmbStatus.SelectedValue

                End If
            Next
            ' Shown even when no row was checked.
            MsgBox("Speichern erfolgreich", MsgBoxStyle.Information)
            ' A second pass clears the checks only after every checked row has been updated.
            For Each row As DataGridViewRow In dgzuw.Rows
                If row.Cells("colCHK").Value = True Then
                    row.Cells("colCHk").Value = False
                End If
            Next
        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Zuweisen " & ex.Message, ex)

        End Try
    End Sub

    Private Sub dgzuw_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgzuw.CellClick
        ' Any cell click enables saving, including clicks on checkboxes or links that change no
        ' data.
        cmdSave.Enabled = True
    End Sub

    Private Sub dgzuw_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgzuw.CellFormatting
        Try
            ' This runs on every formatting pass, so the read-only state is recomputed whenever
            ' the cell is drawn. The company count can be edited only in rows whose PNR is DBNull.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso dgzuw.Columns(e.ColumnIndex).Name = "colFirmaAnzahl" Then
                If IsDBNull(CType(dgzuw.Rows(e.RowIndex).DataBoundItem, DataRowView)("PNR")) Then
                    dgzuw.Rows(e.RowIndex).Cells("colFirmaAnzahl").ReadOnly = False
                Else
                    dgzuw.Rows(e.RowIndex).Cells("colFirmaAnzahl").ReadOnly = True
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FUebersichtZuw), "Fehler " & ex.Message, ex)

        End Try
    End Sub

    Private Sub dgzuw_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgzuw.CellContentClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

                Dim drwv As DataRowView
                drwv = CType(dgzuw.Rows(e.RowIndex).DataBoundItem, DataRowView)
                If (dgzuw.Columns(e.ColumnIndex).Name = "colDelete") Then
                    'Wollen Sie den Teilnehmer wirklich löschen?
                    If (MsgBox("Wollen Sie den Teilnehmer/Firma wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes) Then
                        ' Deletes by the row's autoid field, not autoidzuw. The grid is reloaded
                        ' only when the delete reports success.
                        If DeletePnrFirmaZuw(m_ds, CInt(drwv("autoid"))) Then
                            LoadDaten()
                        End If
                    End If
                ElseIf (dgzuw.Columns(e.ColumnIndex).Name = "colDetails") Then
                    'Person anzeigen
                    EVMMain.PersonenDetailsAnzeigen(m_ds, drwv)

                ElseIf (dgzuw.Columns(e.ColumnIndex).Name = "colDokumente") Then
                    ' Passes the bound row, the plugin manager and the security policy from the
                    ' constructor to the documents view.
                    EVMMain.LoadDokumenteTeilnehmer(m_ds, drwv, m_Pluginmanager, False, m_SecPolicy)
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FUebersichtZuw), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    'Aufgerufen durch das Ereignis KontextMenü "Alle auswählen" 
    Private Sub cmnAlle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnAlle.Click
        ZeilenMarkieren(1)
    End Sub

    'Aufgerufen durch das Ereignis KontextMenü "Keine auswählen"
    Private Sub cmnKeine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnKeine.Click
        ZeilenMarkieren(0)
    End Sub

    'Aufgerufen durch das Ereignis KontextMenü "Auswahl umkehren"
    Private Sub cmnUmkehr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnUmkehr.Click
        ZeilenMarkieren(2)
    End Sub

    ''' <summary>
    ''' Sets the checkbox column of every grid row: 0 clears it, 1 sets it and 2 inverts it. Any
    ''' other value leaves the rows unchanged.
    ''' </summary>
    Private Sub ZeilenMarkieren(ByVal Selected As Integer)
        For Each row As DataGridViewRow In dgzuw.Rows
            If Selected = 0 Then
                '0 = kein Haken
                row.Cells("colCHK").Value = False
            ElseIf Selected = 1 Then
                '1= Häkchen
                row.Cells("colCHK").Value = True
            ElseIf Selected = 2 Then
                '2 = Umkehr
                row.Cells("colCHK").Value = Not (row.Cells("colCHK").Value)
            End If

        Next
    End Sub

    Private Sub cmbFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilter.SelectedIndexChanged
        ' Each filter change reloads the grid, so unsaved edits are discarded.
        LoadDaten()
    End Sub

    Private Sub cmdTeilnehmerAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTeilnehmerAdd.Click
        'Neuen Teilnehmer anmelden
        Try
            ' Opens the registration dialog for this course and appointment. Once the modal dialog
            ' closes, it is disposed and the grid is reloaded so new participants appear.
            Dim fManagTeilnehmer As New FZuweisung(m_ds, m_KursID, m_TerminID, 0, 0)
            fManagTeilnehmer.StartPosition = FormStartPosition.CenterParent
            fManagTeilnehmer.ShowDialog()
            fManagTeilnehmer.Dispose()
            LoadDaten()
        Catch ex As Exception
            LogHandler.ShowError(GetType(FUebersichtZuw), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
End Class
