' Stand-in for the maker's NextComponents library (DatabaseObjects.DAL), which no registry serves:
' the ERP's data access on SQL Server through System.Data.SqlClient, with only the members the
' project calls. The connection string is the "DAL" entry of the program's config file.
Imports System.Configuration
Imports System.Data.SqlClient

Namespace DatabaseObjects

    Public Class DAL

        ''' <summary>
        ''' Returns an open connection; the caller closes it.
        ''' </summary>
        Public Function GetConnection() As SqlConnection
            Dim Conn As New SqlConnection(ConfigurationManager.ConnectionStrings("DAL").ConnectionString)
            Conn.Open()
            Return Conn
        End Function

        Public Function GetDataTable(ByVal Sql As String, ByVal Params() As SqlParameter) As DataTable
            Dim dt As New DataTable
            Using Conn As SqlConnection = GetConnection(), da As New SqlDataAdapter(NewCommand(Sql, Params, Conn))
                da.Fill(dt)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' The first column of the first row, or Nothing when there is no row.
        ''' </summary>
        Public Function GetValue(ByVal Sql As String, ByVal Params() As SqlParameter) As Object
            Using Conn As SqlConnection = GetConnection()
                Return NewCommand(Sql, Params, Conn).ExecuteScalar()
            End Using
        End Function

        Private Function NewCommand(ByVal Sql As String, ByVal Params() As SqlParameter, ByVal Conn As SqlConnection) As SqlCommand
            Dim cmd As New SqlCommand(Sql, Conn)
            If Params IsNot Nothing Then cmd.Parameters.AddRange(Params)
            Return cmd
        End Function
    End Class

End Namespace
