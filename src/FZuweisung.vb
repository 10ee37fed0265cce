' A Windows form assigns participants to one appointment of a course, either persons ticked in one
' grid or companies ticked in a second grid together with an employee count. The constructor
' stores the data source, course and appointment ids and the counts, builds the columns of both
' grids and only then binds their data. The person list is rebuilt by LoadDatenPers whenever a
' filter checkbox changes or a person is added. The label lbzugew keeps a running count of
' assigned persons that tick clicks and reloads adjust. Saving passes the grid and ids to
' FMEventmanagement and, on success, clears every tick and disables the save button.
Imports TORTERIO
Imports TORTERIO.BLL
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL.Persons

Public Class FZuweisung

    ''' <summary>
    ''' Shared data source for every query here, also passed on to FMEventmanagement, the person
    ''' detail view and the person selector.
    ''' </summary>
    Private m_ds As TORTERIODataSource
    Private m_KursId As Integer
    Private m_TerminID As Integer
    ''' <summary>
    ''' Only the starting value of lbzugew; later changes are made on the label text, not on this
    ''' field.
    ''' </summary>
    Private m_PersZugewiesen As Integer
    Private m_PersMax As Integer

    Public Sub New(ByVal ds As TORTERIODataSource, ByVal KursAutoid As Integer, ByVal TerminAutoid As Integer, ByVal PersZugewiesen As Integer, ByVal PersMax As Integer)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        m_ds = ds
        m_KursId = KursAutoid
        m_TerminID = TerminAutoid
        m_PersMax = PersMax
        m_PersZugewiesen = PersZugewiesen

        ' Only the columns added in LoadStrukturPers are shown, and each is bound by the name that
        ' matches a column alias in the person query (chk, pnr, ident, dstnrzk, details).
        dgPers.AutoGenerateColumns = False

        ' Columns must exist before data is bound. This first LoadDatenPers finds no rows yet, so
        ' its tick correction loop changes nothing.
        LoadStrukturPers()
        LoadDatenPers()

        LoadStrukturFirma()
        LoadDatenFirma()
        lbMax.Text = PersMax
        ' lbzugew holds a number as text. The later +1 and -1 steps rely on VB converting it
        ' implicitly, so "5" - 1 gives 4.
        lbzugew.Text = m_PersZugewiesen

    End Sub

    Private Sub LoadStrukturPers()
        Try
            ' Bound to the chk column, which the query fills with 'false', so every row starts
            ' unticked after a load.
            FMCommon.AddCheckboxColumnToDG(dgPers, "colCHK", "", "chk", 30, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddTextboxColumnToDG(dgPers, "colpnr", "PNR", "pnr", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgPers, "colIdent", "Personenename", "ident", 10, 180, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgPers, "coldstnrzk", "Abteilung", "dstnrzk", 10, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            ' Shows the constant text 'Personendetails' from the query. Clicks are handled in
            ' dgPers_CellContentClick.
            FMCommon.AddLinkColumnToDG(dgPers, "colDetail", "", "details", 100, DataGridViewAutoSizeColumnsMode.None, False, True)

        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDatenPers()
        Try
            ' The ticks that the reload clears are taken off the assigned count again.
            For Each r As DataGridViewRow In dgPers.Rows
                ' EditedFormattedValue also sees a tick the user has set but not yet committed.
                ' Example: three ticked rows and a label of 7 leave 4.
                If r.Cells("colCHK").EditedFormattedValue = True Then lbzugew.Text = lbzugew.Text - 1
            Next
            Dim sSql As String

            ' ident is trimmed of trailing blanks for display. The joins below are appended before
            ' the where clause, so they must keep this order.
            sSql = "select   rtrim(ident) as ident,t_fms_person.pnr,t_fms_person.dstnrzk,'Personendetails' as details,'false' as chk from t_fms_person " & vbNewLine

            ' The inner join limits the list to persons whose pnr also has a row in ixuser.
            If chkIxuser.Checked Then
                sSql &= "inner join ixuser on ixuser.pnr = t_fms_person.pnr" & vbNewLine
            End If
            If chkWarteliste.Checked Then
                sSql &= " left join T_EVM_KURS_PNR_ZUW zuw on T_FMS_Person.PNR = zuw.pnr" & vbNewLine
            End If


            ' Always applied. The optional status filter is added after it with "and".
            sSql &= " where dvernr=1" & vbNewLine

            If chkWarteliste.Checked Then
                ' The where condition on zuw only matches persons that have an assignment row for
                ' this course with status KeineZuweisung or Warteliste, so the left join keeps no
                ' unmatched persons.
                sSql &= " and zuw.KursID=" & m_KursId & " and (StatusID =" & EnumStatusSchulung.KeineZuweisung & " or statusid=" & EnumStatusSchulung.Warteliste & ")" 'Registriert und Warteliste sichtbar
            End If
            Dim dt As DataTable = m_ds.RunQuery(sSql)

            ' Replacing the data source drops all ticks, which is why the loop above subtracts
            ' them first.
            dgPers.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Laden der Daten " & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgPers_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgPers.CellClick
        ' Any cell click enables saving, even one that ticks nothing.
        cmdSavePers.Enabled = True

    End Sub

    Private Sub LoadStrukturFirma()
        Try

            FMCommon.AddCheckboxColumnToDG(dgFirma, "colCHK", "", "chk", 30, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddTextboxColumnToDG(dgFirma, "colfirmenId", "FirmenId", "FirmenId", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgFirma, "colFirma", "Firmenname", "Firma", 10, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgFirma, "colPlz", "Plz", "plz", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgFirma, "colOrt", "Ort", "ort", 10, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgFirma, "colAdresse", "Straße", "adresse", 10, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try
    End Sub


    Private Sub LoadDatenFirma()
        Try

            Dim dt As DataTable = FMEventmanagement.GetFirmen(m_ds)
            ' Grid columns are matched by name to those defined in LoadStrukturFirma.
            dgFirma.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Laden der Daten " & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgfirma_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgFirma.CellClick
        cmdSaveFirma.Enabled = True
    End Sub

    Private Sub cmdSavePers_Click(sender As Object, e As EventArgs) Handles cmdSavePers.Click
        Dim row As DataGridViewRow
        Try
            ' The grid itself and both checkbox states are handed over. If the call returns False,
            ' nothing is reset, so the ticks remain for another attempt.
            If FMEventmanagement.InsertTeilnehmerZuTermin(m_ds, dgPers, m_KursId, m_TerminID, chkWarteliste.Checked, chkAufWartelisteSetzen.Checked) Then
                MsgBox("Zuweisungen erfolgreich", MsgBoxStyle.Information)

                For Each row In dgPers.Rows
                    ' Only the ticks are cleared. lbzugew is not lowered, so the saved persons
                    ' stay counted as assigned.
                    row.Cells("colCHK").Value = False
                Next
                cmdSavePers.Enabled = False
            End If


        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Speichern der Personen. " & ex.Message, ex)
        End Try
    End Sub


    Private Sub cmdSaveFirma_Click(sender As Object, e As EventArgs) Handles cmdSaveFirma.Click
        Dim row As DataGridViewRow
        Try

            ' The employee count is passed as text built from the control's value.
            If FMEventmanagement.InsertFirmaZuTermin(m_ds, dgFirma, m_KursId, m_TerminID, tbAnzahlMitarbeiter.Value.ToString) Then
                MsgBox("Zuweisungen erfolgreich", MsgBoxStyle.Information)


                For Each row In dgFirma.Rows
                    row.Cells("colCHK").Value = False
                Next
                cmdSaveFirma.Enabled = False
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler beim Speichern. " & ex.Message, ex)
        End Try
    End Sub


    Private Sub cmdCloseFirma_Click(sender As Object, e As EventArgs) Handles cmdCloseFirma.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both close buttons close the whole form.
    ''' </summary>
    Private Sub cmdClosePers_Click(sender As Object, e As EventArgs) Handles cmdClosePers.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloading with the new filter drops the current ticks, and LoadDatenPers subtracts them from
    ''' the count.
    ''' </summary>
    Private Sub chkIxuser_CheckedChanged(sender As Object, e As EventArgs) Handles chkIxuser.CheckedChanged
        LoadDatenPers()
    End Sub

    Private Sub chkWarteliste_CheckedChanged(sender As Object, e As EventArgs) Handles chkWarteliste.CheckedChanged
        LoadDatenPers()
    End Sub

    Private Sub dgPers_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgPers.CellContentClick
        Try
            ' A negative index means a header click, which is ignored.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim row As DataRowView = dgPers.Rows(e.RowIndex).DataBoundItem
                If dgPers.Columns(e.ColumnIndex).Name = "colDetail" Then
                    ' The bound DataRowView of the clicked row is passed to the detail view.
                    EVMMain.PersonenDetailsAnzeigen(m_ds, row)
                ElseIf dgPers.Columns(e.ColumnIndex).Name = "colCHK" Then
                    ' During CellContentClick the edit is not yet committed, so
                    ' EditedFormattedValue holds the new state. Example: with a label of 4,
                    ' ticking gives 5 and unticking gives 3.
                    If CType(dgPers.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).EditedFormattedValue = True Then
                        lbzugew.Text = lbzugew.Text + 1
                    Else
                        lbzugew.Text = lbzugew.Text - 1
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FZuweisung), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdAddPerson_Click(sender As Object, e As EventArgs) Handles cmdAddPerson.Click
        Try

            ' The string and number arguments are passed as they stand to the selector.
            Dim selector As New TORTERIO.BLL.Persons.PersonSelector("", 6, m_ds, PersonSelector.FormContent.New_Person, PersonSelector.FormInitialState.New_Person, PersonSelector.ExternalActions.ExelExport, Nothing)
            selector.ShowSelector(Nothing)

            ' Personenliste neu laden
            LoadDatenPers()

        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

End Class
