' Stand-in for the OTS web service (port 8085, path /OTSWebSvcs, SOAP 1.1) that connector 015 calls
' with WCF: dequeue2 in namespace http://websvcs.otswebws with the OTS security header (the one user
' belnedor / belnedor, any company). It holds a queue of transactions per reference id in
' /tmp/belneDor_stubs/ots/<refId>.xml as <tranBlock><tran ID="n">...</tran></tranBlock> and answers
' those with an ID above the last one asked for, base64 in <transactions> with their <count>. A bad
' user gets a WSException fault.
Imports System.Net
Imports System.Xml

Public Class OTS

    Private Const Service_Namespace As String = "http://websvcs.otswebws"

    Public Shared Function Handle(ByVal Request As HttpListenerRequest, ByVal Body As String) As Response
        Dim Envelope As New XmlDocument
        Envelope.LoadXml(Body)
        Dim Header As XmlElement = CType(Envelope.GetElementsByTagName("SecurityHeader", Service_Namespace)(0), XmlElement)
        If Header Is Nothing OrElse Header("Username").InnerText <> "belnedor" OrElse Header("Password").InnerText <> "belnedor" Then Return Soap.Fault("Invalid user.")
        Dim Call_Element As XmlElement = CType(Envelope.GetElementsByTagName("dequeue2", Service_Namespace)(0), XmlElement)
        If Call_Element Is Nothing Then Return Soap.Fault("Only dequeue2 is served.")
        Dim Reference_ID As String = Call_Element("refId").InnerText
        Dim Last_ID As Long = CLng(Val(Call_Element("lastTranId").InnerText))
        Dim Queue_File As String = IO.Path.Combine(Program.Folder("ots"), IO.Path.GetFileName(Reference_ID) & ".xml")
        Dim Block As New Text.StringBuilder("<tranBlock>")
        Dim Count As Integer = 0
        If IO.File.Exists(Queue_File) Then
            Dim Queue As New XmlDocument
            Queue.Load(Queue_File)
            For Each Tran As XmlElement In Queue.GetElementsByTagName("tran")
                If CLng(Tran.GetAttribute("ID")) > Last_ID Then
                    Block.Append(Tran.OuterXml)
                    Count += 1
                End If
            Next
        End If
        Dim Transactions As String = If(Count = 0, "", System.Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Block.Append("</tranBlock>").ToString)))
        Return Soap.Answer("<dequeue2Response xmlns=""" & Service_Namespace & """><dequeue2Return xmlns=""""><count>" & Count & "</count><transactions>" & Transactions & "</transactions></dequeue2Return></dequeue2Response>")
    End Function

End Class

''' <summary>
''' SOAP 1.1 envelopes for the WCF stand-ins, with the WSException fault both services declare.
''' </summary>
Public Class Soap

    Public Shared Function Answer(ByVal Body As String) As Response
        Return New Response(200, "<?xml version=""1.0"" encoding=""utf-8""?><soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/""><soapenv:Body>" & Body & "</soapenv:Body></soapenv:Envelope>")
    End Function

    Public Shared Function Fault(ByVal Message As String) As Response
        Dim Text As String = System.Security.SecurityElement.Escape(Message)
        Dim Result As Response = Answer("<soapenv:Fault><faultcode>soapenv:Server</faultcode><faultstring>" & Text & "</faultstring><detail><ns1:WSException xmlns:ns1=""http://exception.sharedws""><message>" & Text & "</message></ns1:WSException></detail></soapenv:Fault>")
        Result.Status = 500
        Return Result
    End Function

End Class
