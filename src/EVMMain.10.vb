Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports System.Net.Mail

Imports System.Drawing.Drawing2D

Imports RKVViewSelection.ISHBL
Imports SelectionbyTreeview = RKVViewSelection.ISHBL.clsISHBL.SelectionbyTreeview

Partial Public Class EVMMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

End Class
