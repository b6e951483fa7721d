''' <summary>
''' Shows the RTF file named by FileName, which must be set before loading.
''' </summary>
Public Class frmNews
    ''' <summary>The RTF file shown.</summary>
    Public FileName As String

    Private Sub frmNews_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        RichTextBox1.LoadFile(FileName)
    End Sub
End Class
