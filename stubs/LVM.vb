' Stand-in for the LVM sensors JSON API (port 8082) that connector 011 reads: a form login
' (userId/password, the one user belnedor / belnedor) giving a session id, the units' last reports,
' and the interval readings inside a from/to window. The units and readings it holds are JSON
' objects, one per line, in /tmp/belneDor_stubs/lvm/units.jsonl and readings.jsonl; a reading's
' "timestamp" is yyyy-MM-dd HH:mm:ss.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Public Class LVM

    Private Shared ReadOnly Sessions As New HashSet(Of String)

    Public Shared Function Handle(ByVal Request As HttpListenerRequest, ByVal Body As String) As Response
        Select Case Request.Url.AbsolutePath
            Case "/login"
                Dim Form As Specialized.NameValueCollection = Web_Form(Body)
                If Form("userId") <> "belnedor" OrElse Form("password") <> "belnedor" Then Return Json("{""status"":1}")
                Dim Session_ID As String = Guid.NewGuid.ToString
                SyncLock Sessions
                    Sessions.Add(Session_ID)
                End SyncLock
                Return Json("{""status"":0,""sessionId"":""" & Session_ID & """}")
            Case "/units/last", "/units/interval"
                SyncLock Sessions
                    If Not Sessions.Contains(Request.QueryString("sessionId")) Then Return Json("{""status"":1}")
                End SyncLock
                If Request.Url.AbsolutePath = "/units/last" Then Return Json("[" & String.Join(",", Records("units.jsonl")) & "]")
                ' The window is given to the minute; the minute of "to" is inside it.
                Dim From_Date As Date = Date.ParseExact(Request.QueryString("from"), "yyyy/MM/dd HH:mm", Globalization.CultureInfo.InvariantCulture)
                Dim To_Date As Date = Date.ParseExact(Request.QueryString("to"), "yyyy/MM/dd HH:mm", Globalization.CultureInfo.InvariantCulture).AddMinutes(1)
                Return Json("[" & String.Join(",", Records("readings.jsonl").Where(
                    Function(r)
                        Dim Stamp As Date = Date.ParseExact(Regex.Match(r, """timestamp""\s*:\s*""([^""]+)""").Groups(1).Value, "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                        Return Stamp >= From_Date AndAlso Stamp < To_Date
                    End Function)) & "]")
        End Select
        Return New Response(404, "Not found", "text/plain")
    End Function

    Private Shared Function Records(ByVal File_Name As String) As IEnumerable(Of String)
        Dim Data_File As String = Path.Combine(Program.Folder("lvm"), File_Name)
        If Not File.Exists(Data_File) Then Return New String() {}
        Return File.ReadAllLines(Data_File).Where(Function(l) l.Trim.Length > 0)
    End Function

    Private Shared Function Web_Form(ByVal Body As String) As Specialized.NameValueCollection
        Dim Result As New Specialized.NameValueCollection
        For Each Pair As String In Body.Split("&"c)
            Dim Parts As String() = Pair.Split("="c)
            If Parts.Length = 2 Then Result(Uri.UnescapeDataString(Parts(0))) = Uri.UnescapeDataString(Parts(1).Replace("+", " "))
        Next
        Return Result
    End Function

    Private Shared Function Json(ByVal Body As String) As Response
        Return New Response(200, Body, "application/json")
    End Function

End Class
