' Stand-in for the LORDATIX HTTP XML service (port 8083) that connector 017 posts to. A posted XML
' document whose root is not <PortletRequest> is an upload: each child element of its root is
' stored as a record, stamped with its arrival time (UTC). A <PortletRequest> with the one user
' belnedor / belnedor, <Start> and <End> (UTC, yyyy-MM-ddTHH:mm:ss.fff) and optional <Match> text
' answers the records that arrived inside the window (and hold that text) as <row> elements.
' Records are kept in /tmp/belneDor_stubs/lordatix/records.txt.
Imports System.IO
Imports System.Net
Imports System.Xml

Public Class LORDATIX

    Private Shared ReadOnly Store_Lock As New Object

    Public Shared Function Handle(ByVal Request As HttpListenerRequest, ByVal Body As String) As Response
        Dim Document As New XmlDocument
        Try
            Document.LoadXml(Body)
        Catch ex As XmlException
            Return New Response(200, "<error>Malformed XML document: " & System.Security.SecurityElement.Escape(ex.Message) & "</error>")
        End Try
        Dim Store As String = Path.Combine(Program.Folder("lordatix"), "records.txt")
        Dim Root As XmlElement = Document.DocumentElement
        If Root.Name <> "PortletRequest" Then
            Dim Stamp As String = Date.UtcNow.Ticks.ToString
            SyncLock Store_Lock
                File.AppendAllLines(Store, Root.ChildNodes.OfType(Of XmlElement).Select(Function(e) Stamp & "|" & e.InnerXml))
            End SyncLock
            Return New Response(200, "<ack records=""" & Root.ChildNodes.OfType(Of XmlElement).Count & """/>")
        End If
        If Text_Of(Root, "Username") <> "belnedor" OrElse Text_Of(Root, "Password") <> "belnedor" Then Return New Response(200, "<error>Invalid user name or password.</error>")
        Dim From_Date As Date = Date.Parse(Text_Of(Root, "Start"), Globalization.CultureInfo.InvariantCulture)
        Dim To_Date As Date = Date.Parse(Text_Of(Root, "End"), Globalization.CultureInfo.InvariantCulture)
        Dim Match As String = Text_Of(Root, "Match")
        If Match.StartsWith("{") Then Match = ""
        Dim Rows As New Text.StringBuilder("<rows>")
        SyncLock Store_Lock
            If File.Exists(Store) Then
                For Each Line As String In File.ReadAllLines(Store)
                    Dim Arrived As New Date(CLng(Line.Split("|"c)(0)))
                    Dim Record As String = Line.Substring(Line.IndexOf("|"c) + 1)
                    If Arrived >= From_Date AndAlso Arrived <= To_Date AndAlso Record.Contains(Match) Then Rows.Append("<row>" & Record & "</row>")
                Next
            End If
        End SyncLock
        Return New Response(200, Rows.Append("</rows>").ToString)
    End Function

    Private Shared Function Text_Of(ByVal Parent As XmlElement, ByVal Name As String) As String
        Dim Child As XmlNode = Parent.Item(Name)
        Return If(Child Is Nothing, "", Child.InnerText.Trim)
    End Function

End Class
