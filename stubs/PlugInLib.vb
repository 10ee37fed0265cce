' Stand-in for the host framework's plug-in library (TORTERIO.PlugInLib): the base control, the plug-in manager and the plug-in attributes.
Namespace TORTERIO.PlugInLib

    ''' <summary>Base of a plug-in control; the host hands it the PlugInManager.</summary>
    Public Class AbstractPlugInUC
        Inherits UserControl

        Public Property PlugInManager As PlugInManager

        ''' <summary>Called by the host when the selection in its graphic changes.</summary>
        Public Overridable Sub SelectedGraphElementsChanged(ByVal Elements As TORTERIO.TORTERIOCollections.TORTERIOHashArrayList)
        End Sub
    End Class

    ''' <summary>The host's plug-in manager; the folders are set by the host at start.</summary>
    Public Class PlugInManager
        Public Shared Property AppDataPath As String
        Public Shared Property ReportsPath As String
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class PlugInInfoAttribute
        Inherits Attribute
        Public ReadOnly Name As String
        Public Sub New(name As String, visible As Boolean, caption As String, isDefault As Boolean, icon As String, showInMenu As Boolean)
            Me.Name = name
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class SecurityInfoAttribute
        Inherits Attribute
        Public ReadOnly Names As String()
        Public Sub New(names As String())
            Me.Names = names
        End Sub
    End Class

    ''' <summary>Header bar shown at the top of a plug-in.</summary>
    Public Class ucHeader
        Inherits UserControl
        Private lbl As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 14, FontStyle.Bold)}

        Public Sub New()
            Controls.Add(lbl)
        End Sub

        Public Property Title As String
            Get
                Return lbl.Text
            End Get
            Set(value As String)
                lbl.Text = value
            End Set
        End Property

        Public Property ShowReports As Boolean
    End Class

End Namespace
