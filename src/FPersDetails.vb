' Shows details for one person, identified by the number string passed to the constructor: a
' header label, a grid of rights descriptions and a grid of course and appointment entries. The
' constructor stores the data source and number and turns off automatic column generation. The
' Load handler then defines each grid's columns before binding its data. Each loading step catches
' and reports its own errors through LogHandler.ShowError, so one failing grid does not stop the
' others from loading.
Imports System.Windows.Forms

Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL
Imports RKVView

Imports TORTERIO

Public Class FPersDetails
    Private m_ds As TORTERIODataSource
    Private m_dt As DataTable
    Private m_pnr As String

#Region "Ini"
    Public Sub New(ByVal ds As TORTERIODataSource, ByVal pnr As String)
        InitializeComponent()

        m_ds = ds
        m_pnr = pnr
        ' With automatic generation off, the grids show only the columns added explicitly in
        ' LoadStruktur*, however many fields the bound tables contain.
        dgAnzeigeRechte.AutoGenerateColumns = False
        dgUserInfo.AutoGenerateColumns = False
    End Sub

    Private Sub FPersDetails_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' All four loading calls share this Try, so if the person lookup throws, neither grid
            ' gets columns or data.
            lbPersinfo.Text = "Information zur Person: " & FMCommon.GetIdentFromPNR(m_ds, m_pnr)

            ' Columns are added before any DataSource is assigned, so that bound data has its
            ' columns in place when it arrives.
            LoadStrukturRechte()
            LoadStrukturUserInfo()
            LoadDatenRechte()
            LoadDatenUserInfo()
        Catch ex As Exception
            LogHandler.ShowError(GetType(FPersDetails), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadStrukturRechte()
        Try
            FMCommon.AddTextboxColumnToDG(dgAnzeigeRechte, "colRecht", "Rechtebeschreibung", "Description", 10, 180, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        Catch ex As Exception
            LogHandler.ShowError(GetType(FPersDetails), "Fehler beim Laden der Struktur(Rechte) " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadStrukturUserInfo()
        Try
            FMCommon.AddTextboxColumnToDG(dgUserInfo, "colGrpID", "GrpID", "grpid", 10, 150, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgUserInfo, "colKursLang", "Kurs", "langbez", 10, 150, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgUserInfo, "colTerminbesch", "Terminbeschreibung", "terminbeschreibung", 10, 150, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgUserInfo, "colStatus", "Status", "statusbez", 10, 120, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgUserInfo, "colTerminVon", "Termin von", "terminvonSort", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgUserInfo, "colTerminBis", "Termin bis", "terminbisSort", 10, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

        Catch ex As Exception
            LogHandler.ShowError(GetType(FPersDetails), "Fehler beim Laden der Struktur(UserInfo) " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Laden der Daten für den Bereich Rechte.
    ''' </summary>
    Private Sub LoadDatenRechte()
        Try
            Dim dtRechte As DataTable = FMCommon.GetRightsByPNR(m_ds, m_pnr)
            ' Clone copies only the schema, giving an empty table with the same columns for the
            ' filtered rows.
            Dim dtClone As DataTable = dtRechte.Clone

            ' Rows whose description is DBNull are dropped and all others are imported. For
            ' example, three rights with one null description produce a grid of two rows.
            For Each drow As DataRow In dtRechte.Rows
                If IsDBNull(drow("description")) Then
                Else
                    dtClone.ImportRow(drow)
                End If
            Next
            dgAnzeigeRechte.DataSource = dtClone
        Catch ex As Exception
            LogHandler.ShowError(GetType(FPersDetails), "Fehler beim Laden der Rechte " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Laden der Daten für den Bereich UserInfo und Termin.
    ''' </summary>
    Private Sub LoadDatenUserInfo()
        Try
            Dim dt As DataTable = FMEventmanagement.GetPersInfoByPNR(m_ds, m_pnr)

            dgUserInfo.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(FPersDetails), "Fehler beim Laden der Rechte " & ex.Message, ex)
        End Try
    End Sub

 
#End Region



    ''' <summary>
    ''' Only the two date columns are reformatted; every other column shows its bound value
    ''' unchanged.
    ''' </summary>
    Private Sub dgUserInfo_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgUserInfo.CellFormatting
        Try
            Select Case dgUserInfo.Columns(e.ColumnIndex).Name

                Case "colTerminVon"
                    ' CDate converts the bound value and FormatDateTime keeps only the short date,
                    ' dropping any time part. If the conversion throws, for instance on DBNull,
                    ' the empty Catch leaves the cell showing its original value.
                    e.Value = FormatDateTime(CDate(e.Value), DateFormat.ShortDate)

                Case "colTerminBis"
                    e.Value = FormatDateTime(CDate(e.Value), DateFormat.ShortDate)

            End Select

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Closing is the form's only action besides loading; nothing is saved.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
