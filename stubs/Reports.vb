' Plain stand-in for the host's report window (TORTERIO.BLL.DRARALIO.FReports): runs no report engine; it shows the report name, the parameters and the data: the persons of @pnrs, as the plug-in's handler returns them.
Imports System.Data.Common

Namespace TORTERIO.BLL.DRARALIO

    Public Enum ReportWindowStyle
        WindowedValue0 = 0
        Window = 1
    End Enum

    Public Enum EnumReportAusgabe
        Vorschau = 0
        Bildschirm = 1
    End Enum

    Public Class UpdateReportDataSetEventArgs
        Inherits EventArgs
        Public Property ReportName As String
        Public Property Data As DataTable
        Public Property UpdatedData As DataTable
    End Class

    ''' <summary>SQL parameters of a report; also set from a {{name, value}} array.</summary>
    Public Class ReportParameters
        Inherits Dictionary(Of String, Object)

        Public Shared Widening Operator CType(values As Object(,)) As ReportParameters
            Dim p As New ReportParameters
            For i As Integer = 0 To values.GetUpperBound(0)
                p(CStr(values(i, 0))) = values(i, 1)
            Next
            Return p
        End Operator
    End Class

    Public Class FReports
        Inherits Form

        Public Enum FilterScope
            NoFilter
            Reportgroup
            EVMZahlungLogin
            NO_TAXNUMBER_FILTER
        End Enum

        Public Event UpdateReportDataSetEvent(sender As Object, e As UpdateReportDataSetEventArgs)

        Public Property Filter As FilterScope
        Public Property SelectedReport As String
        Public Property SelectReportEnabled As Boolean = True
        Public Property SQLParameters As New ReportParameters

        Private ReadOnly m_Info As String
        Private ReadOnly m_ConnectionName As String
        Private ReadOnly lbl As New TextBox With {.Dock = DockStyle.Top, .Multiline = True, .ReadOnly = True, .Height = 110}
        Private ReadOnly dg As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

        Public Sub New(reportPath As String, connectionName As String, keys As String(), connection As DbConnection, filterText As String, userName As String,
                       windowStyle As ReportWindowStyle, ausgabe As EnumReportAusgabe)
            Text = "Bericht"
            Size = New Size(800, 600)
            m_Info = "Berichtspfad: " & reportPath & vbCrLf & "Verbindung: " & connectionName & vbCrLf & "Schlüssel: " & String.Join(", ", keys) & vbCrLf & "Benutzer: " & userName
            m_ConnectionName = connectionName
            Controls.Add(dg)
            Controls.Add(lbl)
            ' Mono paints no image cell that holds DBNull: such a cell shows no image.
            AddHandler dg.CellFormatting, Sub(s, a)
                                              If IsDBNull(a.Value) AndAlso TypeOf dg.Columns(a.ColumnIndex) Is DataGridViewImageColumn Then a.Value = Nothing : a.FormattingApplied = True
                                          End Sub
        End Sub

        ''' <summary>
        ''' Hands the report's data to UpdateReportDataSetEvent and shows what the handler returns: the persons of the
        ''' parameter @pnrs (PNRs joined by commas), else an empty table.
        ''' </summary>
        Public Sub RunReport()
            Dim e As New UpdateReportDataSetEventArgs With {.ReportName = SelectedReport, .Data = New DataTable(SelectedReport)}
            If SQLParameters.ContainsKey("@pnrs") Then
                Dim ds = TORTERIO.XMLStructure.XMLProject.ActiveProject.GetDataSource(m_ConnectionName)
                e.Data = ds.RunQuery("select * from T_FMS_PERSON where find_in_set(pnr, @pnrs) order by ident", ds.GetNewParameter("@pnrs", SQLParameters("@pnrs")))
                e.Data.TableName = SelectedReport
            End If
            RaiseEvent UpdateReportDataSetEvent(Me, e)
            Text = "Bericht " & SelectedReport
            lbl.Text = "Bericht: " & SelectedReport & " (Filter " & Filter.ToString & ")" & vbCrLf & m_Info & vbCrLf &
                "Parameter: " & String.Join(", ", SQLParameters.Select(Function(kv) kv.Key & "=" & Convert.ToString(kv.Value)))
            Dim data As DataTable = If(e.UpdatedData, e.Data)
            dg.DataSource = data
            ' Images handed as bytes (QR codes) get an image column.
            For Each c As DataColumn In data.Columns
                If c.DataType Is GetType(Byte()) AndAlso Not dg.Columns.Contains(c.ColumnName) Then dg.Columns.Add(New DataGridViewImageColumn With {.Name = c.ColumnName, .DataPropertyName = c.ColumnName, .HeaderText = c.ColumnName})
            Next
        End Sub
    End Class

End Namespace
