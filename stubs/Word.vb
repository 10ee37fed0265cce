' Plain stand-in for Microsoft Word's automation object (ProgId "Word.Application"): a template is a text file whose bookmarks are written [Name]; the filled-in text is written to the saved or exported file.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Word

    <ProgId("Word.Application")>
    Public Class Application
        ''' <summary>The instances not quit yet, as Word processes would still be running.</summary>
        Public Shared Property Running As Integer
        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents

        Public Sub New()
            Running += 1
        End Sub

        Public Sub Quit(Optional saveChanges As Object = Nothing)
            Running -= 1
        End Sub
    End Class

    Public Class Documents
        Public Function Open(fileName As String) As Document
            Return New Document(fileName)
        End Function
    End Class

    Public Class Document
        Private ReadOnly m_Path As String
        Public ReadOnly Property Bookmarks As Bookmarks

        Public Sub New(fileName As String)
            m_Path = fileName
            Bookmarks = New Bookmarks(File.ReadAllText(fileName))
        End Sub

        Public Sub Activate()
        End Sub

        Public Sub Save()
            SaveAs(m_Path)
        End Sub

        Public Sub SaveAs(fileName As String)
            File.WriteAllText(fileName, Bookmarks.FilledText)
        End Sub

        ''' <summary>Writes the filled-in text to the file (format 17 = PDF in Word; here the text as it is).</summary>
        Public Sub ExportAsFixedFormat(outputFileName As String, exportFormat As Object)
            SaveAs(outputFileName)
        End Sub

        Public Sub Close(Optional saveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Bookmarks
        Private ReadOnly m_Text As String
        Private ReadOnly m_Items As New Dictionary(Of String, Bookmark)

        Friend Sub New(text As String)
            m_Text = text
        End Sub

        Public Function Item(name As String) As Bookmark
            If Not m_Text.Contains("[" & name & "]") Then Throw New ArgumentException("Die Textmarke " & name & " ist in der Vorlage nicht vorhanden.")
            If Not m_Items.ContainsKey(name) Then m_Items(name) = New Bookmark
            Return m_Items(name)
        End Function

        Friend ReadOnly Property FilledText As String
            Get
                Dim s As String = m_Text
                For Each kv In m_Items
                    s = s.Replace("[" & kv.Key & "]", kv.Value.Range.Text)
                Next
                Return s
            End Get
        End Property
    End Class

    Public Class Bookmark
        Public ReadOnly Property Range As New Range
    End Class

    Public Class Range
        Public Property Text As String = ""
    End Class

End Namespace
