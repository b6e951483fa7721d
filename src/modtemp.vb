''' <summary>
''' Program-wide shared fields: a download-success flag and two message strings.
''' </summary>
Public Module modtemp
    Public DownloadSucceeded As Boolean

    Public UpdateMsg As String
    Public StatusMsg As String
End Module
