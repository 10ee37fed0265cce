' Stand-ins for the host framework's controls (TORTERIO.ADGV, TORTERIO): grids, tree view and the filter box, on the WinForms controls.
Namespace TORTERIO.ADGV

    <Flags>
    Public Enum ADGVColumnHeaderCellBehavior
        ColumnHeaderHasNoCheckBox = 0
        ColumnResizing = 1
        ColumnMove = 2
        SortSingleColumn = 4
        SortMulticolumn = 8
        FilterPopup = 16
        ColumnMenuDropDown = 32
    End Enum

    <Flags>
    Public Enum ADGVFilterMenuDateTimeGrouping
        GroupByYear = 0
        Milliseconds = 1
        Seconds = 2
        Minutes = 4
        Hours = 8
        Days = 16
        Months = 32
        Years = 64
    End Enum

    ''' <summary>
    ''' Nothing here reads DefaultCellBehavior, DefaultDateTimeGrouping or SortDescription; they are
    ''' only stored. The column headers therefore get none of the filter and sort menus that the
    ''' ADGV AdvancedDataGridView adds to a DataGridView.
    ''' </summary>
    Public Class AdvancedDataGridView
        Inherits DataGridView
        Public Property DefaultCellBehavior As ADGVColumnHeaderCellBehavior
        Public Property DefaultDateTimeGrouping As ADGVFilterMenuDateTimeGrouping
        Public Property SortDescription As Dictionary(Of String, String)
    End Class

End Namespace

Namespace TORTERIO

    Public Class TORTERIO_DataGridView
        Inherits DataGridView
    End Class

    Public Class TORTERIO_TreeView
        Inherits TreeView
    End Class

    ''' <summary>Text box that filters the rows of the DataView bound to Datagrid: a row stays when one of its shown columns contains the text.</summary>
    Public Class DataGridFilterBox
        Inherits TextBox

        Private WithEvents m_Timer As New Timer With {.Interval = 300}

        Private m_Datagrid As DataGridView

        ''' <summary>The grid to filter; the current text is applied to it at once.</summary>
        Public Property Datagrid As DataGridView
            Get
                Return m_Datagrid
            End Get
            Set(value As DataGridView)
                m_Datagrid = value
                If Text <> "" Then ApplyFilter()
            End Set
        End Property
        Public Property ExcludeColumns As String()
        Public Property FilterLabel As Label
        Public Property FilterPrefix As String
        Public Property FilterPrefixOr As Boolean
        Public Property ManualFilter As String
        Public Property ManualFilterOr As Boolean

        Public Property FilterDelay As Integer
            Get
                Return m_Timer.Interval
            End Get
            Set(value As Integer)
                m_Timer.Interval = Math.Max(1, value)
            End Set
        End Property

        Public WriteOnly Property SetFiltertext As String
            Set(value As String)
                Text = value
                ApplyFilter()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            m_Timer.Stop()
            m_Timer.Start()
        End Sub

        Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
            m_Timer.Stop()
            ApplyFilter()
        End Sub

        Private Function BoundView() As DataView
            If Datagrid Is Nothing Then Return Nothing
            Dim src As Object = Datagrid.DataSource
            If TypeOf src Is BindingSource Then src = CType(src, BindingSource).List
            If TypeOf src Is DataTable Then Return CType(src, DataTable).DefaultView
            Return TryCast(src, DataView)
        End Function

        ''' <summary>Sets the row filter of the bound view and shows the row count in FilterLabel.</summary>
        Public Sub ApplyFilter()
            Dim dv As DataView = BoundView()
            If dv Is Nothing Then Return
            Dim f As String = ""
            If Text <> "" Then
                Dim t As String = Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
                Dim parts As New List(Of String)
                For Each col As DataGridViewColumn In Datagrid.Columns
                    If col.Visible AndAlso col.DataPropertyName <> "" AndAlso dv.Table.Columns.Contains(col.DataPropertyName) AndAlso
                        (ExcludeColumns Is Nothing OrElse Not ExcludeColumns.Contains(col.Name)) Then
                        parts.Add("CONVERT([" & col.DataPropertyName & "], 'System.String') LIKE '%" & t & "%'")
                    End If
                Next
                If parts.Count > 0 Then f = "(" & String.Join(" OR ", parts) & ")"
            End If
            f = AddFilter(f, ManualFilter, ManualFilterOr)
            f = AddFilter(f, FilterPrefix, FilterPrefixOr)
            dv.RowFilter = f
            If FilterLabel IsNot Nothing Then FilterLabel.Text = "Anzahl: " & dv.Count
        End Sub

        Private Shared Function AddFilter(f As String, extra As String, useOr As Boolean) As String
            If String.IsNullOrEmpty(extra) Then Return f
            If f = "" Then Return "(" & extra & ")"
            Return f & If(useOr, " OR ", " AND ") & "(" & extra & ")"
        End Function
    End Class

End Namespace
