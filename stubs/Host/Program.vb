' Stand-in for the host program that loads the plug-in: sets up the framework stand-ins, creates EVMMain and shows it in a window.
Imports System.Configuration
Imports System.IO
Imports TORTERIO.PlugInLib
Imports TORTERIO.XMLStructure

Public Class Program

    ''' <summary>
    ''' The host's set-up: reads Host.exe.config (ConnectionString, UserName), opens the project, signs the user in,
    ''' sets the AppData/Reports folders beside Host.exe and the settings file AppData\Properties.xml.
    ''' </summary>
    Public Shared Sub Setup()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory ' Host.exe's folder; under a test runner that shadow-copies assemblies, still the folder with AppData
        ' The plug-in's users work in German: dates and prices are read and written as "dd.MM.yyyy" and "12,50".
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-AT")
        Threading.Thread.CurrentThread.CurrentUICulture = Threading.Thread.CurrentThread.CurrentCulture
        Dim cfg = ConfigurationManager.OpenExeConfiguration(GetType(Program).Assembly.Location).AppSettings.Settings
        XMLProject.ActiveProject = New XMLProject(cfg("ConnectionString").Value)
        PlugInManager.AppDataPath = Directory.CreateDirectory(Path.Combine(dir, "AppData")).FullName
        PlugInManager.ReportsPath = Directory.CreateDirectory(Path.Combine(dir, "Reports")).FullName

        ' Where the plug-in files documents and writes letters and invoices, unless already set.
        TORTERIO.PropertyService.FilePath = Path.Combine(PlugInManager.AppDataPath, "Properties.xml")
        For Each key In {"RKVView.Eventmanagement.KursDokPfad", "RKVView.Eventmanagement.RootPathDokumente", "RKVView.Personaldatenverwaltung.MitarbeiterDokPfad",
                         "RKVView.Eventmanagement.SavePathBestaetigung", "RKVView.Eventmanagement.SavePathRechnung"}
            If TORTERIO.PropertyService.Get(key, "") = "" Then
                TORTERIO.PropertyService.Set(key, Directory.CreateDirectory(Path.Combine(dir, "Daten", key.Substring(key.LastIndexOf("."c) + 1))).FullName)
            End If
        Next
        TORTERIO.PropertyService.Save()

        DRARALIOSecure.DRARALIOSecurityProvider.Login(XMLProject.ActiveProject.GetDataSource("EVMDirekt"), cfg("UserName").Value)
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Setup()
        Dim plugin As New GarlaRen.EVMMain With {.PlugInManager = New PlugInManager, .Dock = DockStyle.Fill}
        Dim f As New Form With {.Text = "GarlaRen - Eventmanagement", .Size = New Size(1200, 800)}
        f.Controls.Add(plugin)
        Application.Run(f)
    End Sub

End Class
