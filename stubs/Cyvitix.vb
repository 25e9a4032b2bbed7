' Stand-in for the Cyvitix SOAP 1.1 web service (port 8081) that connector 010 uploads to: a
' session service (Create, CloseSession) and an import service taking each import's XML in <data>.
' The one user is belnedor / belnedor. What each import receives is kept as files under
' /tmp/belneDor_stubs/cyvitix/<Import>/.
Imports System.IO
Imports System.Net
Imports System.Xml

Public Class Cyvitix

    Private Const Service_Namespace As String = "http://cyvitix.com/webservices"
    Private Shared ReadOnly Sessions As New HashSet(Of String)

    Public Shared Function Handle(ByVal Request As HttpListenerRequest, ByVal Body As String) As Response
        Dim Envelope As New XmlDocument
        Try
            Envelope.LoadXml(Body)
        Catch ex As XmlException
            Return New Response(400, "Bad Request: " & ex.Message, "text/plain")
        End Try
        Dim Action As String = Request.Headers("SOAPAction").Trim(""""c).Replace(Service_Namespace & "/", "")
        Dim Call_Element As XmlElement = CType(Envelope.GetElementsByTagName(Action, Service_Namespace)(0), XmlElement)
        If Call_Element Is Nothing Then Return Fault("No " & Action & " element in the body.")
        Select Case Request.Url.AbsolutePath.ToLower
            Case "/sessionservice.asmx"
                If Action = "Create" Then
                    If Value(Call_Element, "UserName") <> "belnedor" OrElse Value(Call_Element, "Password") <> "belnedor" Then Return Fault("Invalid user name or password.")
                    Dim Session_ID As String = Guid.NewGuid.ToString
                    SyncLock Sessions
                        Sessions.Add(Session_ID)
                    End SyncLock
                    Return Answer(Action, "<sessionid>" & Session_ID & "</sessionid>")
                End If
                Dim Closed As Boolean
                SyncLock Sessions
                    Closed = Sessions.Remove(Value(Call_Element, "sessionGUID"))
                End SyncLock
                Return Answer(Action, If(Closed, "<ResultCode>0</ResultCode><ResultDescription>Closed</ResultDescription>", "<ResultCode>1</ResultCode><ResultDescription>Unknown session</ResultDescription>"))
            Case "/importservice.asmx"
                Dim Known As Boolean
                SyncLock Sessions
                    Known = Sessions.Contains(Value(Call_Element, "sessionid"))
                End SyncLock
                Dim Data As XmlElement = CType(Call_Element.GetElementsByTagName("data", Service_Namespace)(0), XmlElement)
                If Not Known Then Return Answer(Action, "<Errors><Error>Invalid session.</Error></Errors>")
                If Data Is Nothing OrElse Not Data.HasChildNodes Then Return Answer(Action, "<Errors><Error>No data.</Error></Errors>")
                Dim Import_Folder As String = Program.Folder(Path.Combine("cyvitix", Action))
                File.WriteAllText(Path.Combine(Import_Folder, Directory.GetFiles(Import_Folder).Length + 1 & ".xml"), Data.InnerXml)
                Return Answer(Action, "<ImportResult><Status>Accepted</Status><Elements>" & Data.ChildNodes.Count & "</Elements></ImportResult>")
        End Select
        Return New Response(404, "Not found", "text/plain")
    End Function

    Private Shared Function Value(ByVal Parent As XmlElement, ByVal Name As String) As String
        Dim Child As XmlNode = Parent.GetElementsByTagName(Name, Service_Namespace)(0)
        Return If(Child Is Nothing, "", Child.InnerText.Trim)
    End Function

    Private Shared Function Answer(ByVal Action As String, ByVal Result As String) As Response
        Return New Response(200, "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><" & Action & "Response xmlns=""" & Service_Namespace & """><" & Action & "Result>" & Result & "</" & Action & "Result></" & Action & "Response></soap:Body></soap:Envelope>")
    End Function

    Private Shared Function Fault(ByVal Message As String) As Response
        Return New Response(500, "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><soap:Fault><faultcode>soap:Client</faultcode><faultstring>" & System.Security.SecurityElement.Escape(Message) & "</faultstring></soap:Fault></soap:Body></soap:Envelope>")
    End Function

End Class
