Imports System.Configuration
Imports System.Data
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Opens the database named by the connection string "CAS" and runs parameterised SQL on it.</summary>
    Public Module DataAccess

        ''' <summary>
        ''' Each call opens a new connection; the caller owns it and must dispose it, as every
        ''' caller here does with Using.
        ''' </summary>
        Public Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Public Function NewCommand(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal values As Object()) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, connection)
            For index As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("p" & index, If(values(index), DBNull.Value))
            Next
            Return command
        End Function

        ''' <summary>Runs a query whose values stand as @p0, @p1, ... and returns its rows.</summary>
        Public Function GetTable(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
            Dim table As New DataTable
            ' The adapter fills the table through the connection that is already open, and Using
            ' closes the connection before the filled table is returned.
            Using connection As NpgsqlConnection = OpenConnection(), adapter As New NpgsqlDataAdapter(NewCommand(connection, sql, values))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>
        ''' Returns the number of rows affected; CancelDamageEntry, for example, treats 0 as "no
        ''' such request of this outlet".
        ''' </summary>
        Public Function Execute(ByVal sql As String, ByVal ParamArray values As Object()) As Integer
            Using connection As NpgsqlConnection = OpenConnection(), command As NpgsqlCommand = NewCommand(connection, sql, values)
                Return command.ExecuteNonQuery()
            End Using
        End Function

    End Module

End Namespace
