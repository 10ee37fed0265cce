Imports TORTERIO.XMLStructure

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the plug-in as the host does (Host.Program.Setup, EVMMain docked into a shown Form) on a freshly loaded
''' seed database, and reads what the plug-in logged as an error.
''' </summary>
Public Class Plugin
    Implements IDisposable

    Public ReadOnly Main As EVMMain
    Public ReadOnly Window As Form
    Public ReadOnly Errors As New StringWriter

    ''' <param name="user">Signs in this user of the seed instead of the host's.</param>
    Public Sub New(Optional user As String = Nothing)
        Host.Program.Setup()
        ResetDatabase()
        If user IsNot Nothing Then DRARALIOSecure.DRARALIOSecurityProvider.Login(Ds, user)
        TORTERIO.LogHandler.Silent = True
        Console.SetError(Errors)
        Main = New EVMMain With {.PlugInManager = New TORTERIO.PlugInLib.PlugInManager, .Dock = DockStyle.Fill}
        Window = New Form With {.Size = New Drawing.Size(1200, 800)}
        Window.Controls.Add(Main)
        Window.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the tree node at the given indexes below the root (course, then date), as a click does.</summary>
    Public Function SelectNode(ParamArray indexes() As Integer) As TreeNode
        Dim n As TreeNode = Main.trvSchulung.Nodes(0)
        For Each i In indexes
            n = n.Nodes(i)
        Next
        Main.trvSchulung.SelectedNode = n
        Application.DoEvents()
        Return n
    End Function

    Public Shared ReadOnly Property Ds As TORTERIODataSource
        Get
            Return XMLProject.ActiveProject.GetDataSource(GarlaRen.My.MySettings.Default.DataSource)
        End Get
    End Property

    Public Shared Sub ResetDatabase()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "db", "schema.sql"))
            dir = Path.GetDirectoryName(dir)
        Loop
        For Each f In {"schema.sql", "seed.sql"}
            Ds.ExcecuteNonQuery(File.ReadAllText(Path.Combine(dir, "db", f)))
        Next
    End Sub

    Public Shared Function Scalar(sql As String) As Object
        Return Ds.RunQuery(sql).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Runs a step that opens modal windows (dialogs, message boxes). Each window that opens is handed in turn to the
    ''' next of the handlers; one beyond them (a message box) is answered with its Yes or OK button. A handler runs from
    ''' the window's own message loop, so that the windows it opens are answered too. A handler that fails, or a window
    ''' still open after ten seconds, fails the test instead of hanging it.
    ''' </summary>
    Public Shared Sub Modal(stepAction As Action, ParamArray handlers() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(handlers)
        Dim seen As New Dictionary(Of Form, Date)
        Dim failure As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not f.Modal OrElse Not f.Visible Then Continue For
                                   If Not seen.ContainsKey(f) Then
                                       seen(f) = Now
                                       Dim handler As Action(Of Form) = If(queue.Count > 0, queue.Dequeue(), Sub(w) Press(w, "Yes", "OK"))
                                       f.BeginInvoke(New MethodInvoker(Sub()
                                                                           Try
                                                                               handler(f)
                                                                           Catch ex As Exception
                                                                               failure = New Exception("in window " & f.Text, ex)
                                                                               f.Close()
                                                                           End Try
                                                                       End Sub))
                                   ElseIf Now - seen(f) > TimeSpan.FromSeconds(10) Then
                                       failure = New TimeoutException("window left open: " & f.Text)
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            stepAction()
        Finally
            t.Dispose()
        End Try
        If failure IsNot Nothing Then Throw failure
        Assert.Empty(queue)
    End Sub

    ''' <summary>Clicks a grid cell as the mouse does: makes it current, then raises CellClick and CellContentClick.</summary>
    Public Shared Sub ClickCell(dg As DataGridView, col As String, row As Integer)
        dg.CurrentCell = dg.Rows(row).Cells(col)
        Dim e As New DataGridViewCellEventArgs(dg.Columns(col).Index, row)
        For Each m In {"OnCellClick", "OnCellContentClick"}
            GetType(DataGridView).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dg, {e})
        Next
    End Sub

    ''' <summary>Types the text into the cell and leaves it; False when the grid's validation keeps the edit open.</summary>
    Public Shared Function EditCell(dg As DataGridView, col As String, row As Integer, text As String) As Boolean
        dg.CurrentCell = dg.Rows(row).Cells(col)
        dg.BeginEdit(True)
        dg.EditingControl.Text = text
        Return dg.EndEdit()
    End Function

    ''' <summary>Clicks the first button of the window whose text is one of the given texts.</summary>
    Public Shared Sub Press(f As Control, ParamArray texts() As String)
        For Each b In Find(Of Button)(f)
            If texts.Contains(b.Text) Then b.PerformClick() : Return
        Next
        Throw New InvalidOperationException("no button " & String.Join("/", texts) & " in " & f.Text)
    End Sub

    Public Shared Function Find(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is T, {CType(c, T)}, {}).Concat(Find(Of T)(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Close()
        Window.Dispose()
        Assert.DoesNotContain("GarlaRen.", Errors.ToString) ' LogHandler.ShowError writes the failing type's name
    End Sub
End Class
