' Stand-in for the host framework's project and data source (TORTERIO.XMLStructure): runs the given SQL on MariaDB through MySqlConnector.
Imports System.Data.Common
Imports MySqlConnector

Namespace TORTERIO.XMLStructure

    ''' <summary>The host's open project; the host sets ActiveProject with its connection string.</summary>
    Public Class XMLProject
        Public Shared Property ActiveProject As XMLProject

        Private ReadOnly m_ConnectionString As String
        Private ReadOnly m_Sources As New Dictionary(Of String, TORTERIODataSource)

        Public Sub New(connectionString As String)
            m_ConnectionString = connectionString
        End Sub

        Public Function GetDataSource(name As String) As TORTERIODataSource
            If Not m_Sources.ContainsKey(name) Then m_Sources(name) = New TORTERIODataSource(m_ConnectionString)
            Return m_Sources(name)
        End Function
    End Class

    Public Class TORTERIODataSource
        Private ReadOnly m_Connection As MySqlConnection

        Public Sub New(connectionString As String)
            m_Connection = New MySqlConnection(connectionString)
        End Sub

        Public ReadOnly Property Connection As DbConnection
            Get
                Return m_Connection
            End Get
        End Property

        Private Function NewCommand(sql As String, params() As DbParameter) As MySqlCommand
            If m_Connection.State <> ConnectionState.Open Then m_Connection.Open()
            Dim cmd As New MySqlCommand(sql, m_Connection)
            If params IsNot Nothing Then
                For Each p As DbParameter In params
                    If p IsNot Nothing Then cmd.Parameters.Add(p)
                Next
            End If
            Return cmd
        End Function

        Public Function RunQuery(sql As String, ParamArray params() As DbParameter) As DataTable
            Dim dt As New DataTable
            Using cmd = NewCommand(sql, params), da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Function

        Public Function ExcecuteNonQuery(sql As String, ParamArray params() As DbParameter) As Integer
            Using cmd = NewCommand(sql, params)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function GetNewParameter(name As String, value As Object) As DbParameter
            Return New MySqlParameter(name, If(value, DBNull.Value))
        End Function
    End Class

End Namespace
