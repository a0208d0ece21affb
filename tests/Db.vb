Imports System.Data.SqlClient

''' <summary>
''' Reaches the SQL Server stand-in that test.sh starts: its connection string comes in
''' LANMETO_TEST_CONNECTION. Tests use the databases SIRKET01, SIRKET02 and MASTER and empty the
''' tables they use first.
''' </summary>
Friend Module Db
    Function ConnectionString(Optional database As String = "SIRKET01") As String
        Dim builder As New SqlConnectionStringBuilder(Environment.GetEnvironmentVariable("LANMETO_TEST_CONNECTION"))
        builder.InitialCatalog = database
        Return builder.ConnectionString
    End Function

    Function Open(Optional database As String = "SIRKET01") As SqlConnection
        Dim connection As New SqlConnection(ConnectionString(database))
        connection.Open()
        Return connection
    End Function

    ''' <summary>A command on a new open connection, as the library's callers hand it over.</summary>
    Function Command(Optional database As String = "SIRKET01") As SqlCommand
        Return Open(database).CreateCommand()
    End Function

    Sub Exec(sql As String, Optional database As String = "SIRKET01")
        Using connection = Open(database), cmd = connection.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Function Scalar(sql As String, Optional database As String = "SIRKET01") As Object
        Using connection = Open(database), cmd = connection.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Function Rows(sql As String, Optional database As String = "SIRKET01") As DataTable
        Using connection = Open(database), cmd = connection.CreateCommand()
            cmd.CommandText = sql
            Dim table As New DataTable
            Call New SqlDataAdapter(cmd).Fill(table)
            Return table
        End Using
    End Function

    Sub Clear(database As String, ParamArray tables As String())
        Exec(String.Join(vbCrLf, tables.Select(Function(t) "DELETE FROM " & t)), database)
    End Sub
End Module
