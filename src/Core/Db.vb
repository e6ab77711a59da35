Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Runs SQL on the lab database named by the connection string "LabDb" in web.config.
    ''' Values are handed in order as the parameters @p0, @p1, ...; Nothing is stored as NULL.</summary>
    Friend Module Db
        ''' <summary>
        ''' The caller owns the returned open connection and must dispose it.
        ''' </summary>
        Function Open() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("LabDb").ConnectionString)
            con.Open()
            Return con
        End Function

        Function Command(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            ' values must not be Nothing; a ParamArray call with no extra arguments passes an
            ' empty array, so no parameters are added.
            For i As Integer = 0 To values.Length - 1
                ' Value i is bound as parameter pi, which matches @p0, @p1, ... in the SQL by
                ' position; Nothing becomes DBNull.Value, so the column gets NULL.
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Function Query(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            Using adapter As New NpgsqlDataAdapter(Command(con, sql, values))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using con As NpgsqlConnection = Open()
                ' The connection closes when the Using ends, and the DataTable already holds every
                ' row.
                Return Query(con, sql, values)
            End Using
        End Function

        Function Execute(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using cmd As NpgsqlCommand = Command(con, sql, values)
                ' Returns the first column of the first row, such as the insert's returning
                ' mrc_slno, or Nothing when the statement yields no row.
                Return cmd.ExecuteScalar()
            End Using
        End Function
    End Module
End Namespace
