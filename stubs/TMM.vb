' Stand-in for the TMM messaging web service (port 8086, path /TMMWebSvcs, SOAP 1.1), which relays
' messages to vehicles; that relaying is not rebuilt. It answers the contract's operations from
' what it was sent: it records text and binary messages and numbers them, keeps the macros
' (by direction and number) and dictionary entries (by xmlTag) it is given, and answers a
' WSException fault for an unknown macro, entry or message. Everything is held in memory.
Imports System.Net
Imports System.Xml

Public Class TMM

    Private Const Service_Namespace As String = "http://websvcs.qtracswebws"
    Private Shared ReadOnly Macros As New Dictionary(Of String, XmlElement)
    Private Shared ReadOnly Entries As New Dictionary(Of String, XmlElement)
    Private Shared ReadOnly Messages As New List(Of String)

    Public Shared Function Handle(ByVal Request As HttpListenerRequest, ByVal Body As String) As Response
        Dim Envelope As New XmlDocument
        Envelope.LoadXml(Body)
        Dim Call_Element As XmlElement = Envelope.GetElementsByTagName("Body", "http://schemas.xmlsoap.org/soap/envelope/")(0).ChildNodes.OfType(Of XmlElement).First
        Dim Operation As String = Call_Element.LocalName
        SyncLock Macros
            Select Case Operation
                Case "sendTextMessage", "sendBinaryMessage"
                    Messages.Add(Call_Element.OuterXml)
                    Return Reply(Operation, Operation & "Return", Messages.Count.ToString)
                Case "ccReturnMessage", "markMessageSeen"
                    Dim Number As Integer = CInt(Value(Call_Element, "inGMH"))
                    If Number < 1 OrElse Number > Messages.Count Then Return Soap.Fault("Unknown message " & Number & ".")
                    Return Reply(Operation, If(Operation = "markMessageSeen", "markMessageSeenReturn", ""), "OK")
                Case "createMacro"
                    Dim Macro As XmlElement = Call_Element("macro")
                    Macros(Value(Macro, "direction") & "/" & Value(Macro, "number")) = Macro
                    Return Reply(Operation)
                Case "getMacro", "getMacroEx", "deleteMacro"
                    Dim Macro_Key As String = Value(Call_Element, "direction") & "/" & Value(Call_Element, "number")
                    If Not Macros.ContainsKey(Macro_Key) Then Return Soap.Fault("Unknown macro " & Macro_Key & ".")
                    If Operation = "deleteMacro" Then
                        Macros.Remove(Macro_Key)
                        Return Reply(Operation)
                    End If
                    Return Reply(Operation, Operation & "Return", Macros(Macro_Key).InnerXml)
                Case "getMacroList"
                    Dim Direction As String = Value(Call_Element, "direction")
                    Return Reply(Operation, "getMacroListReturn", String.Concat(Macros.Values.Where(Function(m) Value(m, "direction") = Direction).Select(Function(m) "<item>" & m.InnerXml & "</item>")))
                Case "createDictionaryEntry"
                    Dim Entry As XmlElement = Call_Element("entry")
                    Entries(Value(Entry, "xmlTag")) = Entry
                    Return Reply(Operation)
                Case "getDictionaryEntry", "deleteDictionaryEntry"
                    Dim Tag As String = Value(Call_Element, "xmlTag")
                    If Not Entries.ContainsKey(Tag) Then Return Soap.Fault("Unknown dictionary entry " & Tag & ".")
                    If Operation = "deleteDictionaryEntry" Then
                        Entries.Remove(Tag)
                        Return Reply(Operation)
                    End If
                    Return Reply(Operation, "getDictionaryEntryReturn", Entries(Tag).InnerXml)
            End Select
        End SyncLock
        Return Soap.Fault("Unknown operation " & Operation & ".")
    End Function

    Private Shared Function Value(ByVal Parent As XmlElement, ByVal Name As String) As String
        Dim Child As XmlElement = Parent(Name)
        Return If(Child Is Nothing, "", Child.InnerText)
    End Function

    ''' <summary>
    ''' The response wrapper in the service namespace, holding the unqualified return element.
    ''' </summary>
    Private Shared Function Reply(ByVal Operation As String, Optional ByVal Return_Name As String = "", Optional ByVal Inner_Xml As String = "") As Response
        Dim Result As String = If(Return_Name = "", "", "<" & Return_Name & " xmlns="""">" & Inner_Xml & "</" & Return_Name & ">")
        Return Soap.Answer("<" & Operation & "Response xmlns=""" & Service_Namespace & """>" & Result & "</" & Operation & "Response>")
    End Function

End Class
