' Dialog that shows the dates assigned to one course and appointment pair in a grid, lets the user
' add the date from the picker or delete a row, and reloads the grid after each successful change.
' LoadStruktur has to run before LoadDaten because automatic column generation is switched off, so
' only the explicitly added columns show data. Each successful insert or delete sets the stored
' result to OK, and the close button hands that result back to the caller.
Imports TORTERIO.BLL
Imports TORTERIO.XMLStructure
Imports TORTERIO

Public Class FAddDatum

    Dim m_ds As TORTERIODataSource
    Dim m_KursID As Integer
    Dim m_TerminID As Integer
    ''' <summary>
    ''' Starts as Cancel and becomes OK after the first successful insert or delete. It is kept
    ''' separately because it is only assigned to the form when the dialog closes.
    ''' </summary>
    Dim m_DialogResult As DialogResult = DialogResult.Cancel

    Public Sub New(ds As TORTERIODataSource, KursID As Integer, TerminID As Integer)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        m_ds = ds
        m_KursID = KursID
        m_TerminID = TerminID

        dgDokumente.AutoGenerateColumns = False

        LoadStruktur()
        LoadDaten()

    End Sub
    Private Sub LoadStruktur()
        Try

            FMCommon.AddTextboxColumnToDG(dgDokumente, "colDatum", "Datum", "datumausgabe",
                          10, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddDeleteColumnToDG(dgDokumente)

        Catch ex As Exception
            LogHandler.ShowError(GetType(FAddDatum), " " + vbNewLine + ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDaten()
        Try

            Dim dt As DataTable = FMEventmanagement.GetDatumTerminZuw(m_ds, m_KursID, m_TerminID)
            dgDokumente.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(FAddDatum), "Fehler beim Laden der Daten " + vbNewLine + ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            ' The grid is reloaded only when the insert reports success. A false result leaves
            ' both the grid and the stored result unchanged.
            If FMEventmanagement.InsertDatumTermin(m_ds, m_KursID, m_TerminID, DateTimePicker1.Value) Then
                LoadDaten()
                m_DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FAddDatum), "Fehler beim Hinzufügen " + vbNewLine + ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.DialogResult = m_DialogResult
        Me.Close()
    End Sub

    Private Sub dgDokumente_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDokumente.CellContentClick
        Try
            ' Header clicks arrive with a row or column index of -1, so they are ignored.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

                ' Delete
                If dgDokumente.Columns(e.ColumnIndex).Name = "colDelete" Then
                    If MsgBox("Wollen Sie die Zuweisung des Tages wirklich löschen?", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
                        ' The row's bound DataRowView supplies the autoid key of the assignment to
                        ' delete.
                        Dim rowView As DataRowView = CType(dgDokumente.Rows(e.RowIndex).DataBoundItem, DataRowView)
                        If FMEventmanagement.DeleteDatumTerminZuw(m_ds, CInt(rowView("autoid"))) Then
                            LoadDaten()
                            m_DialogResult = System.Windows.Forms.DialogResult.OK
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(FAddDatum), "Fehler" + ex.Message, ex)
        End Try
    End Sub
End Class
