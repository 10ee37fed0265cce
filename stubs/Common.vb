' Stand-ins for the host framework's common services (TORTERIO): settings file, error display, clipboard, theme colours, collections.
Imports System.IO
Imports System.Xml.Linq

Namespace TORTERIO

    ''' <summary>Settings of the host, kept in an XML file (FilePath, set by the host).</summary>
    Public Class PropertyService
        Public Shared Property FilePath As String
        Private Shared m_Values As Dictionary(Of String, String)

        Private Shared Function Values() As Dictionary(Of String, String)
            If m_Values Is Nothing Then
                m_Values = New Dictionary(Of String, String)
                If FilePath IsNot Nothing AndAlso File.Exists(FilePath) Then
                    For Each el In XDocument.Load(FilePath).Root.Elements("Property")
                        m_Values(el.Attribute("key").Value) = el.Value
                    Next
                End If
            End If
            Return m_Values
        End Function

        Public Shared Function [Get](Of T)(key As String, defaultValue As T) As T
            Dim v As String = Nothing
            If Not Values().TryGetValue(key, v) Then Return defaultValue
            Return CType(Convert.ChangeType(v, GetType(T), Globalization.CultureInfo.InvariantCulture), T)
        End Function

        Public Shared Sub [Set](Of T)(key As String, value As T)
            Values()(key) = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        End Sub

        Public Shared Sub Save()
            Dim root As New XElement("Properties")
            For Each kv In Values()
                root.Add(New XElement("Property", New XAttribute("key", kv.Key), kv.Value))
            Next
            root.Save(FilePath)
        End Sub
    End Class

    Public Class LogHandler
        ''' <summary>True: errors go to the console only (tests, no desktop).</summary>
        Public Shared Property Silent As Boolean

        Public Shared Sub ShowError(source As Type, message As String, ex As Exception)
            Console.Error.WriteLine(source.FullName & ": " & message & If(ex IsNot Nothing, vbNewLine & ex.ToString, ""))
            If Not Silent AndAlso Environment.UserInteractive Then MessageBox.Show(message, source.Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class

End Namespace

Namespace TORTERIO.Utilites
    Public Class Clipboard
        Public Shared Sub SetText(text As String)
            System.Windows.Forms.Clipboard.SetText(text)
        End Sub
    End Class
End Namespace

Namespace TORTERIO.TORTERIO_Theming
    Public Class Theme
        Public Property AccentColor As Color = Color.SteelBlue
        Public Property InfoColor As Color = Color.LightYellow
        Public Property PersNormalColor As Color = Color.White
        Public Property PersPensionColor As Color = Color.LightBlue
        Public Property PersAbwesendColor As Color = Color.LightGray
        Public Property PersAusgetretenColor As Color = Color.LightCoral
    End Class

    Public Class Theming
        Public Shared Property CurrentTheme As New Theme
    End Class
End Namespace

Namespace TORTERIO.TORTERIOCollections
    ''' <summary>List of the elements selected in the host's graphic.</summary>
    Public Class TORTERIOHashArrayList
        Inherits ArrayList
    End Class
End Namespace

Namespace TORTERIO.TORTERIO2DEngine.TORTERIOGraphObjects
    ''' <summary>An element of the host's graphic.</summary>
    Public Class TORTERIOGBase
        Public Property GewerkID As Integer
        Public Property RKVId As Integer
    End Class
End Namespace
