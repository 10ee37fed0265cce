' This Windows form lists the documents stored under the Individual key type for one HID value and
' lets the user open, add, edit and delete them. The constructor builds the grid columns and binds
' them to a DataTable loaded through the shared data source. Edits to the name, AZ and short-info
' cells stay in the bound table until Save writes every modified row back with two UPDATE
' statements. Adding goes through the FDocAdd dialog and DocumentHelper.AddDocument. Deleting
' removes the row from t_doc_ext and from ixdoc. After an add or a delete the table is reloaded.
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL
Imports TORTERIO.PlugInLib
Imports TORTERIO.BLL.Documents.DocumentHelper
Imports TORTERIO.BLL.Documents

Public Class FDokumentOhneRKVID


#Region "Deklarationen"

    ''' <summary>
    ''' One data source serves every query on this form: the load, the updates in Save and the
    ''' deletes.
    ''' </summary>
    Dim m_ds As TORTERIODataSource

    Dim m_HID As String
    Dim m_CatID As Integer
    Dim m_WID As Integer
    Dim m_pluginmanager As PlugInManager
    ''' <summary>
    ''' This table is bound to the grid, and Save reads each row's RowState from it. LoadDaten
    ''' replaces it with a new table, so any edits not yet saved are lost.
    ''' </summary>
    Dim m_dt As DataTable

#End Region

#Region "Form Events"

    Public Sub New(ByVal ds As TORTERIODataSource, ByVal HID As String, ByVal CatID As Integer, WID As Integer, pluginmanager As PlugInManager)

        InitializeComponent()
        ' Only the columns added in LoadStrukturDokumente appear, each bound by its data property
        ' name to a field of the loaded table.
        dgDokUebersicht.AutoGenerateColumns = False

        m_HID = HID
        m_CatID = CatID
        m_WID = WID
        m_pluginmanager = pluginmanager
        m_ds = ds


        ' The columns are built before the data is bound so that the bound fields line up with
        ' them.
        LoadStrukturDokumente()
        LoadDaten()

        ' Save starts disabled and is enabled by dgDokUebersicht_CellClick.
        cmdSave.Enabled = False
        AddHandler dgDokUebersicht.CellContentClick, AddressOf dgDokUebersicht_CellContentClick
    End Sub

    Private Sub LoadStrukturDokumente()
        Try
            ' This image column is what dgDokUebersicht_CellContentClick checks for to open a
            ' document's file.
            Call TORTERIO.BLL.FMCommon.AddImageColumnToDG(dgDokUebersicht, "colShow", My.Resources.search, 25)

            Call TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(dgDokUebersicht, "colDokname", "Dokument", "bezeichnung", 200, 100, DataGridViewAutoSizeColumnsMode.Fill)
            Call TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(dgDokUebersicht, "colAZ", "AZ", "AZ", 200, 60, DataGridViewAutoSizeColumnsMode.None)
            Call TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(dgDokUebersicht, "colKurzinfo", "Kurzinfo", "tooltip", 250, 100, DataGridViewAutoSizeColumnsMode.None)

            Call TORTERIO.BLL.FMCommon.AddDeleteColumnToDG(dgDokUebersicht)

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FDokumentOhneRKVID), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try

    End Sub


    Private Sub LoadDaten()
        Try

            ' The table must hold the fields id, filename, bezeichnung, az and tooltip, because
            ' the grid and the handlers below read them.
            m_dt = TORTERIO.BLL.FMDocuments.SelectDocuments(m_ds, DocumentHelper.DocumentKeyType.Individual, m_HID)
            dgDokUebersicht.DataSource = m_dt


        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FDokumentOhneRKVID), "Fehler beim Laden der Daten " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Buttons"

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            ' With CatID 5 and WID 12, the dialog gets "5;" and "5,12;".
            Dim docAdd As New TORTERIO.BLL.Documents.FDocAdd(m_ds, DRARALIOSecurityProvider.CurrentUser, m_CatID & ";", m_CatID & "," & m_WID & ";", "")
            If docAdd.ShowDialog() = DialogResult.OK Then

                Dim doc As TORTERIO.BLL.Documents.Document = docAdd.Document
                doc.KeyType = DocumentHelper.DocumentKeyType.Individual
                doc.Key = m_HID
                ' Each dash in the HID becomes a directory level. On Windows, the HID "A-B" gives
                ' the configured root path followed by A\B.
                doc.RootFolder = System.IO.Path.Combine(TORTERIO.PropertyService.Get("RKVView.Eventmanagement.RootPathDokumente", "L:\RKVView_Dokumente"), m_HID.Replace("-", System.IO.Path.DirectorySeparatorChar))


                Call DocumentHelper.AddDocument(doc, m_ds, m_pluginmanager, DRARALIOSecurityProvider.CurrentUser.ID)

                ' Reloads the table so the new document appears in the grid.
                LoadDaten()


            End If
            docAdd.Dispose()
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FDokumentOhneRKVID), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim sql As String

        Try

            ' Only rows in the Modified state are written, and each one produces two updates keyed
            ' by the same id. Single quotes in the values are doubled so they stay inside the SQL
            ' string literals.
            For Each dr As DataRow In m_dt.Rows
                If dr.RowState = DataRowState.Modified Then

                    sql = "update t_doc_ext set bezeichnung='" & Convert.ToString(dr("bezeichnung")).Replace("'", "''") & "',az='" & Convert.ToString(dr("az")).Replace("'", "''") & "' where docid=" & dr("id")
                    m_ds.ExcecuteNonQuery(sql)

                    sql = "update ixdoc set tooltip ='" & Convert.ToString(dr("tooltip")).Replace("'", "''") & "' where id=" & dr("id")
                    m_ds.ExcecuteNonQuery(sql)

                End If
            Next

            MsgBox("Daten erfolgreich gespeichert.", MsgBoxStyle.Information)
            ' Disables Save again until the next click on an editable cell.
            cmdSave.Enabled = False

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FDokumentOhneRKVID), "Fehler " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Datagrid"

    Private Sub dgDokUebersicht_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDokUebersicht.CellClick
        Try
            ' The row header has column index -1 and no column.
            If e.ColumnIndex < 0 Then Exit Sub
            ' A click on any of the three editable columns enables Save, even if no value changes.
            Select Case dgDokUebersicht.Columns(e.ColumnIndex).Name
                Case "colDokname", "colAZ", "colKurzinfo"
                    cmdSave.Enabled = True
                Case Else

            End Select
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FDokumentOhneRKVID), "Fehler " & ex.Message, ex)
        End Try
    End Sub


    Private Sub dgDokUebersicht_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        Try
            ' Rules out the header row and the row-header column, which have index -1.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim rowView As DataRowView = CType(dgDokUebersicht.Rows(e.RowIndex).DataBoundItem, DataRowView)
                If dgDokUebersicht.Columns(e.ColumnIndex).Name = "colShow" Then
                    ' Opens the stored file path with the program that the shell associates with
                    ' it.
                    Process.Start(rowView("filename").ToString)
                ElseIf dgDokUebersicht.Columns(e.ColumnIndex).Name = "colDelete" Then
                    If MsgBox("Wollen Sie das Dokument wirklich löschen?", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
                        ' Both deletes use the row's id as a parameter, and the reload then
                        ' removes the row from the grid.
                        m_ds.ExcecuteNonQuery("delete from t_doc_ext where docid=@id", m_ds.GetNewParameter("@id", rowView("id")))
                        m_ds.ExcecuteNonQuery("delete from ixdoc where id=@id", m_ds.GetNewParameter("@id", rowView("id")))
                        LoadDaten()
                    End If
                End If
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FDokumentOhneRKVID), "Fehler " & ex.Message, ex)
        End Try
    End Sub

#End Region


End Class
