' A dialog for editing the start and end times of the sessions on one day. The constructor builds
' the grid columns and then binds the day's times, which come from the business layer as a
' DataTable. Cell validation checks each typed time against the other time in its row and turns
' the save button on or off. Save writes the added or changed rows and reloads the table, and the
' delete column removes a stored row and reloads. Every business-layer call gets the data source
' and day id that the constructor stored.
Imports TORTERIO

Public Class SessionZeitenEdit
    Const constlbTag As String = "Session-Zeiten bearbeiten für: "
    Private m_TagID As Integer
    Private m_ds As TORTERIO.XMLStructure.TORTERIODataSource

    Sub New(ds As TORTERIO.XMLStructure.TORTERIODataSource, TagID As Integer, TagDatum As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        m_TagID = TagID
        m_ds = ds
        lbTag.Text = constlbTag & TagDatum

        ' Only the columns added in LoadStrukturSessionTime are shown. They must exist before
        ' LoadDataFromDT binds the table, because they bind by field name.
        dgSessionTime.AutoGenerateColumns = False
        LoadStrukturSessionTime()
        LoadDataFromDT()

    End Sub

    ''' <summary>
    ''' The new row is in state Added, and its cells hold the column defaults, which are DBNull
    ''' unless the table sets them. Save stops at it until both of its times are filled in.
    ''' </summary>
    Private Sub BtnAddTime_Click(sender As Object, e As EventArgs) Handles btnAddTime.Click
        Dim dt As DataTable = dgSessionTime.DataSource
        If Not dt Is Nothing Then
            dt.Rows.Add()
            dgSessionTime.DataSource = dt
        End If
    End Sub

    Private Sub LoadStrukturSessionTime()
        Try
            ' The column names given here are the keys the other handlers look up. ColDelete is
            ' matched by exact name in CellContentClick, the two time columns by name in
            ' CellValidating, and ColSesID is bound to AutoId, which delete uses to tell a stored
            ' row from a new one.
            TORTERIO.BLL.FMCommon.AddImageColumnToDG(dgSessionTime, "ColDelete", My.Resources.delete, 30, Nothing)
            TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(dgSessionTime, "ColSesID", "SesTimeID", "AutoId", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(dgSessionTime, "colZeitVon", "ZeitVon", "ZeitVon", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(dgSessionTime, "colZeitBis", "ZeitBis", "ZeitBis", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try
    End Sub


    Private Sub LoadDataFromDT()
        ' Setting the new table as the grid's source discards every unsaved edit in the grid.
        Dim dt As DataTable = BLL.FMEventmanagement.GetSessionTime(m_ds, m_TagID)
        dgSessionTime.DataSource = dt
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim dt As DataTable = dgSessionTime.DataSource
        ' BoolRefresh records that at least one row was written, and BoolFehler records that any
        ' row failed or was rejected. Together they decide whether the reload runs.
        Dim BoolRefresh As Boolean = False
        Dim BoolFehler As Boolean = False
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                ' Only Added or Modified rows are written, and each is marked unchanged once
                ' written. An empty time stops the loop, but rows already written stay saved. A
                ' failing row is logged and the loop goes on.
                For Each row As DataRow In dt.Rows
                    If row.RowState = DataRowState.Added OrElse row.RowState = DataRowState.Modified Then
                        Try
                            If Not IsDBNull(row("ZeitVon")) AndAlso Not IsDBNull(row("ZeitBis")) Then
                                BLL.FMEventmanagement.InsertUpdateSessionTime(m_ds, row, m_TagID)
                                ' After AcceptChanges the row is Unchanged, so if a later row
                                ' fails, pressing Save again does not write this row a second
                                ' time.
                                row.AcceptChanges()
                                BoolRefresh = True
                            Else
                                MsgBox("Zeit kann nicht Null sein.", MsgBoxStyle.Exclamation)
                                BoolFehler = True
                                Exit For
                            End If
                        Catch ex As Exception
                            BoolFehler = True
                            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Speichern " & ex.Message, ex)
                        End Try
                    End If
                Next
                ' Reloading replaces the table. It runs only when every row was saved, so that the
                ' rows not saved keep their edits in the grid.
                If BoolRefresh AndAlso Not BoolFehler Then
                    LoadDataFromDT()
                    MsgBox("Speichern war erfolgreich", MsgBoxStyle.Information)
                    ' Save stays off until validation accepts a changed time.
                    btnSave.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A time cell is accepted only if its text parses as a TimeSpan and, when the other cell in
    ''' the row is filled, ZeitVon is strictly earlier than ZeitBis. For example, typing 10:00 into
    ''' ZeitVon while ZeitBis holds 09:00 gives Compare(09:00, 10:00) = -1. Equal times give 0. Both
    ''' results are not 1, so the edit is cancelled and focus stays in the cell.
    ''' </summary>
    Private Sub dgSessionTime_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgSessionTime.CellValidating
        If e.ColumnIndex > -1 AndAlso e.RowIndex > -1 Then
            If dgSessionTime.Columns(e.ColumnIndex).Name.ToLower = "colZeitVon".ToLower OrElse
                dgSessionTime.Columns(e.ColumnIndex).Name.ToLower = "colZeitBis".ToLower Then
                Try
                    Dim currentCell = dgSessionTime.Item(e.ColumnIndex, e.RowIndex)
                    'Wert User  Eingabe
                    Dim newValue As TimeSpan
                    If Not IsDBNull(e.FormattedValue) Then
                        Dim stringresult = e.FormattedValue.ToString
                        If TimeSpan.TryParse(stringresult, newValue) Then
                            dgSessionTime.Rows(e.RowIndex).ErrorText = ""
                            dgSessionTime.UpdateRowErrorText(e.RowIndex)
                            'Wert von zweiter Zelle
                            Dim resultValue
                            If dgSessionTime.Columns(e.ColumnIndex).Name.ToLower = "colZeitVon".ToLower Then
                                resultValue = dgSessionTime.Item(dgSessionTime.Columns("colZeitBis").Index, e.RowIndex).Value
                                ' When the other cell is still DBNull, its ToString is empty, so
                                ' the value is accepted without a comparison and without turning
                                ' Save on.
                                If resultValue.ToString = "" OrElse newValue.ToString = "" Then
                                    Exit Sub
                                End If
                                If TimeSpan.Compare(CType(resultValue, TimeSpan), newValue) <> 1 Then
                                    btnSave.Enabled = False
                                    e.Cancel = True
                                    dgSessionTime.Rows(e.RowIndex).ErrorText = "ZeitVon muss niedriger als ZeitBis sein!"
                                    dgSessionTime.UpdateRowErrorText(e.RowIndex)
                                    Exit Sub

                                End If
                                ' If the value is the same as before, Save is not turned on, so
                                ' entering and leaving a cell alone changes nothing.
                                If currentCell.Value.ToString = e.FormattedValue.ToString Then
                                    Exit Sub
                                End If
                                btnSave.Enabled = True
                            ElseIf dgSessionTime.Columns(e.ColumnIndex).Name.ToLower = "colZeitBis".ToLower Then
                                resultValue = dgSessionTime.Item(dgSessionTime.Columns("colZeitVon").Index, e.RowIndex).Value
                                If resultValue.ToString = "" OrElse newValue.ToString = "" Then
                                    Exit Sub
                                End If
                                ' The arguments are in the reverse order from the ZeitVon branch
                                ' because here newValue is the end time. For example, ZeitBis
                                ' 12:00 against ZeitVon 11:30 gives 1, so the edit is accepted.
                                If TimeSpan.Compare(newValue, CType(resultValue, TimeSpan)) <> 1 Then
                                    btnSave.Enabled = False
                                    e.Cancel = True
                                    dgSessionTime.Rows(e.RowIndex).ErrorText = "ZeitVon muss niedriger als ZeitBis sein!"
                                    dgSessionTime.UpdateRowErrorText(e.RowIndex)
                                    Exit Sub

                                End If
                                If currentCell.Value.ToString = e.FormattedValue.ToString Then
                                    Exit Sub
                                End If
                                btnSave.Enabled = True
                            End If
                            Exit Sub
                        End If
                    End If

                    ' This point is reached only when the value is DBNull or fails to parse. Both
                    ' cases are rejected with a row error.
                    e.Cancel = True
                    dgSessionTime.Rows(e.RowIndex).ErrorText = "Eingabe ist keine gültige Zeiteingabe!"
                    dgSessionTime.ShowRowErrors = True
                    dgSessionTime.UpdateRowErrorText(e.RowIndex)
                    btnSave.Enabled = False

                Catch ex As Exception
                    ' Any exception in the checks above, such as a failed cast of the other cell
                    ' to TimeSpan, also cancels the edit and turns Save off.
                    e.Cancel = True
                    btnSave.Enabled = False
                    MsgBox("Eingabe ist keine Gültige Uhrzeit!", MsgBoxStyle.Information)
                End Try

            End If
        End If

    End Sub

    Private Sub DgSessionTime_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgSessionTime.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
            Exit Sub
        End If

        Dim row As DataRowView = CType(Me.dgSessionTime.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If Me.dgSessionTime.Columns(e.ColumnIndex).Name = "ColDelete" Then
            If MsgBox("Wollen Sie den Eintrag wirklich löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                ' A row with an empty AutoId was never stored, for example one added with
                ' btnAddTime and not yet saved. It is not deleted in the database, and the reload
                ' simply drops it.
                If Not row.Item("AutoId").ToString = "" Then
                    TORTERIO.BLL.FMEventmanagement.DeleteSessionTime(m_ds, row)
                End If
                ' The reload also discards unsaved edits in all other rows, not only the deleted
                ' one.
                LoadDataFromDT()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the save button's click handler, so it gets the same checks and messages as pressing
    ''' Save.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        btnSave.PerformClick()
    End Sub
End Class
