' Stand-in for the host's security provider (DRARALIOSecure): the signed-in user and his policy, read from the user table ixuser.
Imports TORTERIO.XMLStructure

Namespace DRARALIOSecure

    Public Class DRARALIOUser
        Public Property ID As Integer
        Public Property Name As String
    End Class

    Public Class DRARALIOSecurityPolicy
        Public Property Name As String
        Public Property GroupLevel As Integer
        Public Property AllowWrite As Boolean
    End Class

    Public Class DRARALIOSecurityProvider
        Private Shared m_User As DataRow

        Public Shared Property CurrentUser As DRARALIOUser

        ''' <summary>Signs the user in by his login name (the host's setting); throws if ixuser has no such user.</summary>
        Public Shared Sub Login(ds As TORTERIODataSource, userName As String)
            Dim dt As DataTable = ds.RunQuery("select id, name, grouplevel, allowwrite from ixuser where name=@name", ds.GetNewParameter("@name", userName))
            If dt.Rows.Count = 0 Then Throw New Exception("Benutzer " & userName & " ist in ixuser nicht vorhanden.")
            m_User = dt.Rows(0)
            CurrentUser = New DRARALIOUser With {.ID = CInt(m_User("id")), .Name = CStr(m_User("name"))}
        End Sub

        ''' <summary>The policy of the signed-in user for the named area.</summary>
        Public Shared Function GetInheritedSecPolicy(name As String) As DRARALIOSecurityPolicy
            Return New DRARALIOSecurityPolicy With {.Name = name, .GroupLevel = CInt(m_User("grouplevel")), .AllowWrite = CBool(m_User("allowwrite"))}
        End Function
    End Class

End Namespace
