Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Reads and writes the laboratory database ("LabDb" in web.config). Values go in as @p0, @p1, ... in order.</summary>
    Friend Module DataAccess
        ''' <summary>
        ''' Each call opens a new connection that the caller owns and must dispose, as the short
        ''' GetDataTable and SaveGTTResultEntry do with Using.
        ''' </summary>
        Friend Function OpenConnection() As NpgsqlConnection
            Dim Con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("LabDb").ConnectionString)
            Con.Open()
            Return Con
        End Function

        Private Function NewCommand(ByVal Con As NpgsqlConnection, ByVal Tran As NpgsqlTransaction, ByVal Sql As String, ByVal Values() As Object) As NpgsqlCommand
            Dim Cmd As New NpgsqlCommand(Sql, Con, Tran)
            For i As Integer = 0 To Values.Length - 1
                ' The i-th value binds @p{i}, and SQL may use a name twice, as GetLabTechnician
                ' does with @p0. A Nothing value is sent as DBNull, so the column gets NULL.
                Cmd.Parameters.AddWithValue("p" & i, If(Values(i), DBNull.Value))
            Next
            Return Cmd
        End Function

        ''' <summary>
        ''' Tran may be Nothing. Passing the open transaction lets a read such as
        ''' SaveGTTResultEntry's FOR UPDATE query take part in it.
        ''' </summary>
        Friend Function GetDataTable(ByVal Con As NpgsqlConnection, ByVal Tran As NpgsqlTransaction, ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Dim Dt As New DataTable
            Using Cmd As NpgsqlCommand = NewCommand(Con, Tran, Sql, Values), Adapter As New NpgsqlDataAdapter(Cmd)
                Adapter.Fill(Dt)
            End Using
            Return Dt
        End Function

        ''' <summary>
        ''' The connection is closed when Using ends, after Fill has copied the rows, so the
        ''' returned table needs no open connection.
        ''' </summary>
        Friend Function GetDataTable(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Using Con As NpgsqlConnection = OpenConnection()
                Return GetDataTable(Con, Nothing, Sql, Values)
            End Using
        End Function

        ''' <summary>
        ''' The affected row count is discarded, so an UPDATE or DELETE that matches no row raises
        ''' no error.
        ''' </summary>
        Friend Sub Execute(ByVal Con As NpgsqlConnection, ByVal Tran As NpgsqlTransaction, ByVal Sql As String, ByVal ParamArray Values() As Object)
            Using Cmd As NpgsqlCommand = NewCommand(Con, Tran, Sql, Values)
                Cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Module
End Namespace
