Imports System.Windows.Forms
Imports TORTERIO
Imports TORTERIO.BLL

''' <summary>
''' Dialog that shows the rows of one category table with a checkbox each, and returns the names the
''' user leaves checked.
''' </summary>
Public Class FKategorienEdit
    Const Table_Kategorien = "T_EVM_Kategorien"
    Const Table_KategorienZus = "T_EVM_KategorienZus"
    Dim m_ds As XMLStructure.TORTERIODataSource
    Dim m_isKategorie As Boolean
    ''' <summary>
    ''' Holds the incoming selection as single-quoted, comma-separated literals, e.g. "A;O'B"
    ''' becomes "'A','O''B'".
    ''' </summary>
    Dim m_SelectedValues As String

    ''' <summary>
    ''' Selected 
    ''' </summary>
    Public Property NewSelectedValues As String

    Public Sub New(ds As XMLStructure.TORTERIODataSource, isKategorie As Boolean, selectedValues As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        Call InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_ds = ds
        m_isKategorie = isKategorie
        ' Split on Nothing throws, so callers must pass at least an empty string.
        Dim arr = selectedValues.Split(";"c)
        m_SelectedValues = ""
        If selectedValues <> "" Then
            For Each entry In arr
                ' Doubling embedded single quotes keeps each name a single literal when it is
                ' embedded in a quoted list.
                m_SelectedValues &= "'" & entry.Replace("'", "''") & "',"
            Next
            m_SelectedValues = m_SelectedValues.TrimEnd(","c)
        Else
            ' Empty input becomes one empty literal, so the list passed to GetAllKategorien always
            ' has at least one item.
            m_SelectedValues = "''"
        End If


        ' Only the columns added in LoadStruktur are shown, so the grid must be built before the
        ' DataSource is set.
        dgKategories.AutoGenerateColumns = False

        LoadStruktur()
        If isKategorie Then
            LoadDatenKategorie(m_ds, m_SelectedValues)
        Else
            LoadDatenKategorieZus(m_ds, m_SelectedValues)
        End If
    End Sub

    Private Sub LoadStruktur()
        Try
            ' The DataPropertyName "Check" must match the column that BtnSave_Click reads from
            ' each bound row.
            Call FMCommon.AddCheckboxColumnToDG(dgKategories, "colCheck", "", "Check", 30, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            Call FMCommon.AddTextboxColumnToDG(dgKategories, "colBezeichnung", "Bezeichnung", "Bezeichnung", 10, 80, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            Call FMCommon.AddTextboxColumnToDG(dgKategories, "ColSesID", "SesTimeID", "AutoId", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDatenKategorieZus(ds As XMLStructure.TORTERIODataSource, SelectedValues As String)
        Dim dt As DataTable
        Try
            dt = FMEventmanagement.GetAllKategorien(ds, SelectedValues, Table_KategorienZus)
            ' Marks the freshly loaded rows as unchanged, so later edits to the checkboxes are the
            ' only pending changes.
            dt.AcceptChanges()
            dgKategories.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der KategorieZus Daten " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDatenKategorie(ds As XMLStructure.TORTERIODataSource, selectedValues As String)
        Dim dt As DataTable
        Try
            dt = FMEventmanagement.GetAllKategorien(ds, selectedValues, Table_Kategorien)
            dt.AcceptChanges()
            dgKategories.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(EVMMain), "Fehler beim Laden der Kategorie Daten " & ex.Message, ex)
        End Try
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim names = ""

        For Each row As DataGridViewRow In dgKategories.Rows
            Dim drv As DataRowView = DirectCast(row.DataBoundItem, DataRowView)

            ' Rows with no bound DataRowView are skipped.
            If drv IsNot Nothing AndAlso CBool(drv("Check")) Then
                names &= drv.Item("Bezeichnung").ToString & ";"
            End If
        Next

        ' Produces the same ";"-joined format the constructor accepts, e.g. checked A and B gives
        ' "A;B", none gives "".
        names = names.TrimEnd(";"c)
        NewSelectedValues = names
        ' Setting DialogResult closes a modally shown form and signals the caller to read
        ' NewSelectedValues.
        DialogResult = DialogResult.Yes

    End Sub
End Class
