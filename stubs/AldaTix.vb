' Stand-in for the AldaTix SOAP 1.2 records service (port 8084, path /records) that connector 018
' calls with Basic authentication (the one user belnedor / belnedor). It reads CustomerKey,
' StartTime and EndTime (UTC) from the request and answers the records it holds for that key whose
' databaseInsertionTime is after the start and not after the end, as <Record> elements with flat
' fields. The records of a key are kept in /tmp/belneDor_stubs/aldatix/<CustomerKey>.xml as
' <Records><Record>...</Record></Records>.
Imports System.IO
Imports System.Net
Imports System.Xml

Public Class AldaTix

    Public Shared Function Handle(ByVal Request As HttpListenerRequest, ByVal Body As String) As Response
        If Request.Headers("Authorization") <> "Basic " & System.Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("belnedor:belnedor")) Then
            Dim Challenge As New Response(401, "Unauthorized", "text/plain")
            Challenge.Headers.Add("WWW-Authenticate", "Basic realm=""AldaTix""")
            Return Challenge
        End If
        Dim Envelope As New XmlDocument
        Envelope.LoadXml(Body)
        Dim Customer_Key As String = Envelope.GetElementsByTagName("CustomerKey")(0).InnerText.Trim
        Dim Start_Time As Date = Date.Parse(Envelope.GetElementsByTagName("StartTime")(0).InnerText, Globalization.CultureInfo.InvariantCulture)
        Dim End_Time As Date = Date.Parse(Envelope.GetElementsByTagName("EndTime")(0).InnerText, Globalization.CultureInfo.InvariantCulture)
        Dim Records As New Text.StringBuilder
        Dim Data_File As String = Path.Combine(Program.Folder("aldatix"), Path.GetFileName(Customer_Key) & ".xml")
        If File.Exists(Data_File) Then
            Dim Held As New XmlDocument
            Held.Load(Data_File)
            For Each Record As XmlElement In Held.GetElementsByTagName("Record")
                Dim Inserted As Date = Date.Parse(Record.Item("databaseInsertionTime").InnerText.TrimEnd("Z"c), Globalization.CultureInfo.InvariantCulture)
                If Inserted > Start_Time AndAlso Inserted <= End_Time Then Records.Append(Record.OuterXml)
            Next
        End If
        Return New Response(200, "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://www.w3.org/2003/05/soap-envelope""><soap:Body><GetRecordsResponse xmlns=""urn:aldatix:records""><Records xmlns="""">" & Records.ToString & "</Records></GetRecordsResponse></soap:Body></soap:Envelope>", "application/soap+xml; charset=utf-8")
    End Function

End Class
