Public Class frmWaitScreen
    ''' <summary>The message shown while the screen is up.</summary>
    Public Property FormText() As String
        Get
            Return lblText.Text
        End Get
        Set(ByVal value As String)
            lblText.Text = value
        End Set
    End Property

    Public Property FormTitle() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    ' The caller blocks right after Show, so the screen paints itself at once.
    Private Sub frmWaitScreen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub
End Class
