Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Runs SQL on the database named by the CASConnection connection string. Values are passed
    ''' as parameters @p0, @p1, ... in the order given.
    ''' </summary>
    Friend Module DataAccess

        ''' <summary>
        ''' Each call opens a new connection from the CASConnection string; the caller owns it and
        ''' must dispose it, as every caller in this module and in PharmacyStoreBLL does with Using.
        ''' </summary>
        Friend Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CASConnection").ConnectionString)
            con.Open()
            Return con
        End Function

        Friend Function NewCommand(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using con As NpgsqlConnection = OpenConnection()
                Using adapter As New NpgsqlDataAdapter(NewCommand(con, sql, values))
                    adapter.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' ExecuteScalar gives Nothing when there is no row and DBNull when the value is null.
        ''' </summary>
        Friend Function GetValue(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using con As NpgsqlConnection = OpenConnection()
                Return NewCommand(con, sql, values).ExecuteScalar()
            End Using
        End Function

    End Module

End Namespace
