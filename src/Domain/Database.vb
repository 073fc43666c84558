Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Runs the module's SQL on the database of the MediwareDb connection string. The values are
    ''' passed as parameters @p0, @p1, ... in their order.
    ''' </summary>
    Friend Module Database

        Private Function NewCommand(ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, New NpgsqlConnection(ConfigurationManager.ConnectionStrings("MediwareDb").ConnectionString))
            For index As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("p" & index, If(values(index), DBNull.Value))
            Next
            Return command
        End Function

        Public Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            ' The Using also disposes the connection that NewCommand created, which the caller
            ' never sees. The adapter opens and closes that connection itself, so no Open is
            ' needed here.
            Using command As NpgsqlCommand = NewCommand(sql, values), connection As NpgsqlConnection = command.Connection
                Dim adapter As New NpgsqlDataAdapter(command)
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>
        ''' Returns the number of affected rows; SaveMedicationError counts a save as done only when
        ''' this is 1.
        ''' </summary>
        Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using command As NpgsqlCommand = NewCommand(sql, values), connection As NpgsqlConnection = command.Connection
                connection.Open()
                Return command.ExecuteNonQuery()
            End Using
        End Function

    End Module

End Namespace
