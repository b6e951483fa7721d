' Stand-in for the vendor's HMS4WS SOAP web service, which can't be had here. It answers SOAP 1.1
' for the two operations the launcher calls: ReturnLatestNews gives the bytes of LatestNews.rtf in
' the news folder named at start, and ReturnLatestLicenceFiles, the licence server, always refuses
' with an empty result. Any other operation gets a SOAP fault.
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Threading

Public Module HMS4WSServer
    Public Const DefaultPrefix As String = "http://localhost:8731/"
    Private Const ServiceNamespace As String = "http://tempuri.org/"

    ''' <summary>Arguments: the news folder, then optionally the prefix to listen on.</summary>
    Public Sub Main(ByVal args() As String)
        Dim prefix As String = If(args.Length > 1, args(1), DefaultPrefix)
        Start(args(0), prefix)
        Console.WriteLine("HMS4WS stand-in listening on " & prefix)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Serves requests on a background thread until the listener is stopped.</summary>
    Public Function Start(ByVal newsFolder As String, ByVal prefix As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim worker As New Thread(Sub() Serve(listener, newsFolder))
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener, ByVal newsFolder As String)
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Return ' the listener was stopped
            End Try

            Dim action As String = If(context.Request.Headers("SOAPAction"), "").Trim(""""c)
            Dim body As String
            Try
                Select Case action
                    Case ServiceNamespace & "ReturnLatestNews"
                        Dim news() As Byte = File.ReadAllBytes(Path.Combine(newsFolder, "LatestNews.rtf"))
                        body = "<ReturnLatestNewsResponse xmlns=""" & ServiceNamespace & """><ReturnLatestNewsResult>" &
                               Convert.ToBase64String(news) & "</ReturnLatestNewsResult></ReturnLatestNewsResponse>"
                    Case ServiceNamespace & "ReturnLatestLicenceFiles"
                        body = "<ReturnLatestLicenceFilesResponse xmlns=""" & ServiceNamespace & """ />"
                    Case Else
                        Throw New NotSupportedException("Unknown operation: " & action)
                End Select
            Catch ex As Exception
                context.Response.StatusCode = 500
                body = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" &
                       SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
            End Try

            Dim reply() As Byte = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" &
                "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                body & "</soap:Body></soap:Envelope>")
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(reply, 0, reply.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
