Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ' The data layer's one way into PostgreSQL: values go in as parameters @p0, @p1, ...
    Friend Module Db

        ''' <summary>
        ''' Each call opens a new connection from the "CAS" connection string; the callers dispose
        ''' it through Using.
        ''' </summary>
        Friend Function Connect() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        Friend Function Command(ByVal con As NpgsqlConnection, ByVal tx As NpgsqlTransaction, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con, tx)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable("Table")
            ' The adapter names the table's columns after the query's aliases. The three objects
            ' are disposed when the block ends, which closes the connection.
            Using con = Connect(), cmd = Command(con, Nothing, sql, values), da As New NpgsqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Function

        Friend Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using con = Connect(), cmd = Command(con, Nothing, sql, values)
                ' Returning inside Using still disposes the command and the connection.
                ' ExecuteScalar gives the first column of the first row, or Nothing when no rows
                ' come back.
                Return cmd.ExecuteScalar()
            End Using
        End Function

    End Module

End Namespace
