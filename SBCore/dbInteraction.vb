Imports System.Configuration
Imports Npgsql

''' <summary>
''' The main program's database, named by the connection string "HerdMASTER" in the program's
''' config file. Its schema is SystemInfo.sql beside this file.
''' </summary>
Public Module dbInteraction

    ''' <summary>Adds the SystemInfo row, or updates its value when the name is already there.</summary>
    Public Sub SystemInfoAddUpdate(ByVal name As String, ByVal value As String)
        Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("HerdMASTER").ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand("INSERT INTO SystemInfo (Name, Value) VALUES (@name, @value) " &
                                               "ON CONFLICT (Name) DO UPDATE SET Value = EXCLUDED.Value", connection)
                command.Parameters.AddWithValue("name", name)
                command.Parameters.AddWithValue("value", value)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
