Imports SBBase

Public Class frmGetProxyDetails
    ''' <summary>
    ''' OK stores all three boxes in modbasetemp for the news fetch's proxy, even boxes left empty.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        modbasetemp.ProxyServer = txtServer.Text
        modbasetemp.ProxyUserName = txtUserName.Text
        modbasetemp.ProxyPassword = txtPassword.Text
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel leaves any earlier proxy values as they were.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
