Imports TORTERIO.XMLStructure

''' <summary>
''' Starts the plug-in as the host does (Host.Program.Setup, EVMMain docked into a shown Form) on a freshly loaded
''' seed database, and reads what the plug-in logged as an error.
''' </summary>
Public Class Plugin
    Implements IDisposable

    Public ReadOnly Main As EVMMain
    Public ReadOnly Window As Form
    Public ReadOnly Errors As New StringWriter

    Public Sub New()
        Host.Program.Setup()
        ResetDatabase()
        TORTERIO.LogHandler.Silent = True
        Console.SetError(Errors)
        Main = New EVMMain With {.PlugInManager = New TORTERIO.PlugInLib.PlugInManager, .Dock = DockStyle.Fill}
        Window = New Form With {.Size = New Drawing.Size(1200, 800)}
        Window.Controls.Add(Main)
        Window.Show()
        Application.DoEvents()
    End Sub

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

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Close()
        Window.Dispose()
        Assert.DoesNotContain("GarlaRen.", Errors.ToString) ' LogHandler.ShowError writes the failing type's name
    End Sub
End Class
