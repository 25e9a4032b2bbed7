' Starts the stand-ins for the web services that can't be had here, each on its own port of
' 127.0.0.1, and serves until it is stopped. Their data lives under /tmp/belneDor_stubs.
Imports System.IO
Imports System.Net

Public Class Program

    Public Const Data_Folder As String = "/tmp/belneDor_stubs"

    Public Shared Sub Main()
        Serve(8081, AddressOf Cyvitix.Handle)
        Serve(8082, AddressOf LVM.Handle)
        Serve(8083, AddressOf LORDATIX.Handle)
        Serve(8084, AddressOf AldaTix.Handle)
        Serve(8085, AddressOf OTS.Handle)
        Serve(8086, AddressOf TMM.Handle)
        Console.WriteLine("stand-ins ready")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Answers every request on the port with the handler's status, content type and body.
    ''' </summary>
    Public Shared Sub Serve(ByVal Port As Integer, ByVal Handler As Func(Of HttpListenerRequest, String, Response))
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Dim Worker As New Threading.Thread(
            Sub()
                While True
                    Dim Context As HttpListenerContext = Listener.GetContext()
                    Dim Body As String = New StreamReader(Context.Request.InputStream).ReadToEnd()
                    Dim Answer As Response
                    Try
                        Answer = Handler(Context.Request, Body)
                    Catch ex As Exception
                        Answer = New Response(500, ex.Message)
                    End Try
                    Dim Bytes As Byte() = Text.Encoding.UTF8.GetBytes(Answer.Body)
                    Context.Response.StatusCode = Answer.Status
                    Context.Response.Headers.Add(Answer.Headers)
                    Context.Response.ContentType = Answer.Content_Type
                    Context.Response.ContentLength64 = Bytes.Length
                    Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
                    Context.Response.Close()
                End While
            End Sub)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    ''' <summary>
    ''' The folder of one stand-in's data, made on first use.
    ''' </summary>
    Public Shared Function Folder(ByVal Service As String) As String
        Dim Result As String = Path.Combine(Data_Folder, Service)
        Directory.CreateDirectory(Result)
        Return Result
    End Function

End Class

Public Class Response
    Public Status As Integer
    Public Body As String
    Public Content_Type As String
    Public Headers As New Specialized.NameValueCollection

    Public Sub New(ByVal l_Status As Integer, ByVal l_Body As String, Optional ByVal l_Content_Type As String = "text/xml; charset=utf-8")
        Status = l_Status
        Body = l_Body
        Content_Type = l_Content_Type
    End Sub
End Class
