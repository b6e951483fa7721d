Public Class frmProgress
    ''' <summary>The address downloaded.</summary>
    Public FN As String
    ''' <summary>The local file it is written to.</summary>
    Public LFN As String

    Private WithEvents client As New System.Net.WebClient

    Private Sub frmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        client.DownloadFileAsync(New Uri(FN), LFN)
    End Sub

    Private Sub client_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>DownloadSucceeded tells the caller whether the file is complete.</summary>
    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        DownloadSucceeded = e.Error Is Nothing AndAlso Not e.Cancelled
        Me.Close()
    End Sub
End Class
