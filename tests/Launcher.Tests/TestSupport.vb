Imports Npgsql
Imports SBBase

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestSupport
    ''' <summary>An empty key folder, as on a first run.</summary>
    Sub ClearKeys()
        If Directory.Exists(KeyFileLocation) Then Directory.Delete(KeyFileLocation, True)
    End Sub

    ''' <summary>
    ''' The launcher as My.Application opens it. With no proxy set, the news is asked for directly
    ''' and no proxy dialog opens when the server is down.
    ''' </summary>
    Function OpenLauncher() As frmLauncher
        modbasetemp.ProxyServer = ""
        Dim launcher As New frmLauncher
        launcher.Show()
        Return launcher
    End Function

    Function ListedLines(ByVal launcher As frmLauncher) As List(Of String)
        Return launcher.ListView1.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToList()
    End Function

    ''' <summary>Pumps the form's messages until the condition holds, for 20 seconds at most.</summary>
    Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(20)
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Runs SQL on the program's database with @name bound; returns the first value.</summary>
    Function QueryDatabase(ByVal sql As String, ByVal name As String) As Object
        Using connection As New NpgsqlConnection(Configuration.ConfigurationManager.ConnectionStrings("HerdMASTER").ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                command.Parameters.AddWithValue("name", name)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function
End Module
