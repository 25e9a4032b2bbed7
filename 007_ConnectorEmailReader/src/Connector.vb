' Reads e-mail from IMAP or POP3 mailboxes on a schedule and saves matching message bodies and
' attachments to disk, as a connector that a scheduler calls through shared members. Execute loads
' the configuration and walks its endpoint table, and for each row that is due and active it
' stamps and saves a new run date before Data_From_Service, Process_DataRow and the protocol
' routines fetch mail. Each fetched message is passed to Process_Message, which applies the row's
' address, sender and subject filters, writes files and can delete the message on the server. The
' shared configuration and execution command are kept between these calls, and the logging helpers
' read both of them. Errors are caught at several levels, logged, and appended to the command's
' error text instead of being rethrown.
Option Explicit On


Imports MailKit.Net.Imap
Imports MailKit
Imports MailKit.Search
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Linq
Imports MimeKit
Imports MailKit.Net.Pop3

Imports belneDor_Core
Imports belneDor_Core.Process.Execution
Imports System.Data
Imports System.IO
Imports System.Windows.Forms

Public Class Connector
    ''' <summary>
    ''' Set by each Execute call and cleared in its Finally block; Log_Message_Robust reads its
    ''' Robust_Logging flag.
    ''' </summary>
    Private Shared m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Rebuilt at the start of each Execute call and returned to the caller; Append_Error_Message
    ''' accumulates error text in it.
    ''' </summary>
    Private Shared m_Execution_Command As belneDor_Core.Process.Execution.Execution_Command

    ''' <summary>
    ''' Private so the class is used only through its shared members.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Connector Detail"
    Public Shared ReadOnly Property Key As String
        Get
            Return My.Resources.Connector_Key
        End Get
    End Property
    Public Shared ReadOnly Property Name As String
        Get
            Return My.Resources.Connector_Name
        End Get
    End Property
    Public Shared ReadOnly Property Description As String
        Get
            Return My.Resources.Connector_Description
        End Get
    End Property
    Public Shared ReadOnly Property Access_Type As String
        Get
            Return My.Resources.Connector_Access_Type
        End Get
    End Property
    Public Shared ReadOnly Property Connector_Data As Scheduler.Queue.Connector_Data
        Get
            ' Builds a fresh descriptor on each read from the resource strings above, with fixed
            ' starting values for the remaining arguments.
            Return New Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, DateTime.MinValue, "OK", 0)
        End Get
    End Property
#End Region

#Region "Configuration"
    ''' <summary>
    ''' Returns the dialog's own result, or Abort if creating or showing the form throws.
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog() As DialogResult
        Dim response As DialogResult = DialogResult.None

        Try
            Dim non As New Configuration
            response = non.ShowDialog()

        Catch ex As Exception
            response = DialogResult.Abort
        End Try

        Return response
    End Function
#End Region

#Region "Log"
    Public Shared Function Clear_Log() As Boolean
        ' Treats any non-Nothing result from Logging.Clear as success.
        If IsNothing(belneDor_Core.Data.Logging.Clear(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) = False Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function View_Log() As DataTable
        Return Data.Logging.Read(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
    End Function
#End Region

#Region "Execute"
    ''' <summary>
    ''' Any exception in the row loop ends the whole call, so rows after the failing one wait for
    ''' the next call; the exception text is added to the returned command's Error_Message.
    ''' </summary>
    Public Shared Function Execute(ByVal Return_Data_As As Execution_Return_Type) As Execution_Command
        Try
            Log_Message_Robust("Execute", "Connector Execution begins.", Data.Logging.Log_Entry_Type.Information, "Return_Data_As :: " & Return_Data_As.ToString)

            'Setup command to be returned to caller...
            m_Execution_Command = New Execution_Command(Return_Data_As, True)

            'Configuration
            Dim Last_Run_Period_As_String As String = ""
            m_Configuration = Settings.Read(Last_Run_Period_As_String)

            'Set Last Run date to NOW and continue processing so if later in the call a problem is encountered recovery by the hosting scheduling service 
            ' will only need to check for NOW - LRD >= Period which in most cases will result in the job NOT running again as soon as that service is initialised.
            m_Execution_Command.This_Run_Date = Now()

            Dim XML_File As String = ""

            Dim dt As DataTable = m_Configuration.Endpoint_Table
            ' Each row is one mailbox endpoint with its own schedule, server settings, filters and
            ' output folder.
            For Each dr As Object In dt.Rows
                Dim Last_Run_Date As DateTime
                Dim NextRun As DateTime
                Dim fpi As String
                Dim sData As String

                ' An empty or "0" stamp means the row has never run, so MinValue makes NextRun
                ' fall far in the past and the row runs now.
                If dr("Last_Run_Date").ToString = "0" OrElse dr("Last_Run_Date").ToString = "" Then
                    Last_Run_Date = DateTime.MinValue
                Else
                    Last_Run_Date = DateTime.ParseExact(dr("Last_Run_Date").ToString, "yyyyMMdd HH.mm.ss.fff", Nothing)
                End If

                Last_Run_Period_As_String = dr("Scheduling_Frequency").ToString

                ' NextRun is the stored stamp plus "Every n" units; for example "Week(s)" with
                ' Every n = 2 adds 14 days, and "Hour(s)" with 3 adds three hours.
                Select Case Last_Run_Period_As_String
                    Case "Minute(s)"
                        NextRun = Last_Run_Date.AddMinutes(CInt(dr("Every n").ToString))
                    Case "Hour(s)"
                        NextRun = Last_Run_Date.AddHours(CInt(dr("Every n").ToString))
                    Case "Day(s)"
                        NextRun = Last_Run_Date.AddDays(CInt(dr("Every n").ToString))
                    Case "Week(s)"
                        NextRun = Last_Run_Date.AddDays(7 * CInt(dr("Every n").ToString))
                    Case "Month(s)"
                        NextRun = Last_Run_Date.AddMonths(CInt(dr("Every n").ToString))
                End Select

                fpi = dr("This_Item_Name").ToString

                ' Due rows are those whose NextRun is already past; inactive due rows are skipped
                ' without being stamped.
                If NextRun < Now() Then

                    If dr("Active").ToString = "True" Then

                        ' The stamp uses the same pattern that ParseExact reads above, and it is
                        ' saved before the server is contacted, so a failure later in this row
                        ' still counts as a run.
                        dr("Last_Run_Date") = Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString

                        ' The whole table is written back and saved, so earlier rows' new stamps
                        ' are stored again with this one.
                        m_Configuration.Endpoint_Table = dt
                        Settings.Save(m_Configuration, "")

                        Dim Output_Folder As String = fpi & "-out-" & Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString & ".xml"

                        Log_Message_Robust("Execute", "Run Date Set.", Data.Logging.Log_Entry_Type.Information, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)

                        ' Rows without a server address are stamped but not fetched.
                        If dr("IMAP/POP Server").ToString = "" Then Continue For
                        If m_Configuration.Call_Service Then
                            sData = Data_From_Service(dr)
                            Log_Message_Robust("Execute", "IMAP/POP Operations Complete.", Data.Logging.Log_Entry_Type.Information, sData)
                        Else
                            Log_Message_Robust("Execute", "Loaded Data Using Sample Row.", Data.Logging.Log_Entry_Type.Information)
                        End If

                        ' Data_From_Service returns either "SUCCESS" or "FAIL", so when
                        ' Call_Service is set this branch is reached with one of those two values.
                        If IsNothing(sData) = False Then

                            ' This holds the length of the status text, not a message count: 7 for
                            ' "SUCCESS". "FAIL" counts no records.
                            m_Execution_Command.Records_Returned = If(sData = "FAIL", 0, sData.Length)

                            ' A "FAIL" result gives 0 here, so no data is attached to the command
                            ' for that row.
                            If m_Execution_Command.Records_Returned > 0 Then
                                Select Case m_Execution_Command.Return_Data_As
                                    Case Execution_Return_Type.String_XML
                                        m_Execution_Command.Data_XML_String = Utility.XML.Read(XML_File)
                                        Log_Message_Robust("Execute", "Returning Data to Caller As XML.", Data.Logging.Log_Entry_Type.Information)

                                    Case Execution_Return_Type.Data_Table
                                        m_Execution_Command.Data_DataTable = Utility.XML.Create_Data_Table_From_XML_String(sData, "row").Copy
                                        Log_Message_Robust("Execute", "Returning Data to Caller As Data Table.", Data.Logging.Log_Entry_Type.Information)

                                    Case Else
                                        Log_Message_Robust("Execute", "NOT Returning Data to Caller.", Data.Logging.Log_Entry_Type.Information)

                                End Select
                            End If
                            sData = Nothing
                        Else
                            ' Throwing here jumps to the outer Catch, which ends the loop for all
                            ' remaining rows.
                            Throw New System.Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)
                        End If
                    End If
                End If
            Next

            Log_Message_Robust("Execute", "Connector Execution ends.", Data.Logging.Log_Entry_Type.Information, "Completed at :: " & Now.ToString)

        Catch ex As Exception
            Log_Message_Error_Operational("Execute", ex)
        Finally
            ' Cleared on every exit path, so the next Execute must load the configuration again.
            m_Configuration = Nothing
        End Try

        Return m_Execution_Command

    End Function

    ''' <summary>
    ''' Collapses the row's outcome into a status word; a blank Output Folder skips mail access
    ''' entirely and still reports "SUCCESS".
    ''' </summary>
    Private Shared Function Data_From_Service(dr As DataRow) As String
        Dim Result_Data As String = Nothing
        Dim IsSuccess As Boolean = True

        Try
            Log_Message_Robust("Data_From_Service", "Beginning IMAP/POP Operations", Data.Logging.Log_Entry_Type.Information)

            If dr("Output Folder").ToString <> "" Then
                IsSuccess = Process_DataRow(dr)
            End If

            If IsSuccess Then
                Result_Data = "SUCCESS"
            Else
                Result_Data = "FAIL"
            End If

        Catch ex As Exception
            Log_Message_Error_Operational("Data_From_Service", ex)
            Result_Data = "FAIL"

        End Try

        Return Result_Data

    End Function

    ''' <summary>
    ''' A protocol value other than "IMAP" or "POP3" does nothing and still returns True; only an
    ''' exception from the protocol routine gives False.
    ''' </summary>
    Private Shared Function Process_DataRow(ByVal dr As DataRow) As Boolean
        Dim Result As Boolean = True

        Try
            If dr("Protocol").ToString = "IMAP" Then
                Process_IMAP(dr)
            End If

            If dr("Protocol").ToString = "POP3" Then
                Process_POP3(dr)
            End If

            Log_Message_Robust("Process_Datarow Item::" & dr("This_Item_Name").ToString, "Processing returned", Data.Logging.Log_Entry_Type.Debug, "")

        Catch ex As Exception
            Result = False
            Log_Message_Error_Operational("Process_DataRow, Item::" & dr("This_Item_Name").ToString, ex)

        End Try

        Return Result

    End Function

    Private Shared Sub Process_IMAP(dr As DataRow)
        ' The protocol log goes to "imap.log" under the process's current directory.
        Using client = New ImapClient(New ProtocolLogger("imap.log"))
            Dim ssl = MailKit.Security.SecureSocketOptions.None

            ' TLS is checked second, so when both flags are True, StartTlsWhenAvailable wins over
            ' SslOnConnect.
            If CBool(dr("Use SSL?").ToString) = True Then
                ssl = MailKit.Security.SecureSocketOptions.SslOnConnect
            End If
            If CBool(dr("Use TLS?").ToString) = True Then
                ssl = MailKit.Security.SecureSocketOptions.StartTlsWhenAvailable
            End If

            ' CInt and CBool on the row's text throw on a blank or non-numeric Port or flag, which
            ' Process_DataRow catches and turns into False.
            client.Connect(dr("IMAP/POP Server").ToString, CInt(dr("Port").ToString), ssl)
            client.Authenticate(dr("Email Username").ToString, dr("Email Password").ToString)

            ' The Inbox folder is always available on all IMAP servers...
            client.Inbox.Open(FolderAccess.ReadWrite)

            'Search for messages we haven't read yet
            Dim uids As IList(Of UniqueId) = client.Inbox.Search(SearchQuery.NotSeen)

            ' Only unread messages are picked up, so a message that was read by another client
            ' before this run is never fetched.
            If uids.Count = 0 Then
                Log_Message_Robust("Process_IMAP", "No IMAP messages returned", Data.Logging.Log_Entry_Type.Information, "")
            Else
                For Each uid As UniqueId In uids
                    ' Passes the UID and client so Process_Message can flag and expunge this
                    ' message; the POP3 arguments are unused on this path.
                    Process_Message(client.Inbox.GetMessage(uid), dr, uid, 0, client, Nothing, True, False)
                Next
            End If

            client.Disconnect(True)
        End Using
    End Sub

    Private Shared Sub Process_POP3(dr As DataRow)
        ' The protocol log goes to "pop.log" under the process's current directory.
        Using client = New Pop3Client(New ProtocolLogger("pop.log"))
            Dim tls As MailKit.Security.SecureSocketOptions = MailKit.Security.SecureSocketOptions.None

            If CBool(dr("Use SSL?").ToString) = True Then
                tls = MailKit.Security.SecureSocketOptions.SslOnConnect
            End If
            If CBool(dr("Use TLS?").ToString) = True Then
                tls = MailKit.Security.SecureSocketOptions.StartTlsWhenAvailable
            End If

            ' The same SSL/TLS precedence as in Process_IMAP applies: TLS wins when both flags are
            ' set.
            client.Connect(dr("IMAP/POP Server").ToString, CInt(dr("Port").ToString), tls)

            ' On a Pop3ProtocolException, authentication is tried exactly once more with the same
            ' credentials, and the Finally block then reads the mailbox.
            Try
                client.Authenticate(dr("Email Username").ToString, dr("Email Password").ToString)
            Catch ex As Pop3ProtocolException
                client.Authenticate(dr("Email Username").ToString, dr("Email Password").ToString)

            Finally
                '
                'A problem with this is that when the client connects, data transferred, and client disconnects, the POP3 server marks all the messages
                ' to be deleted. After the receiving system gets the data and marks the record as received, the .Disconnect(True) sends a logout command
                ' and any messages marked for deletion are expunged/deleted and cannot be recovered.

                Dim prevMessageUID As New HashSet(Of String)
                ' POP3 has no read flag, so the server's UIDs are compared with a stored list to
                ' find messages not yet handled.
                Dim uids As IList(Of String)
                uids = client.GetMessageUids

                If uids.Count > 0 Then
                    ' The list is kept in one comma-separated file shared by every POP3 row, so a
                    ' UID recorded for one endpoint is skipped for all others.
                    If File.Exists(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Connectors\prevUID.hshst") Then
                        Dim strfileContent As String() = File.ReadAllText(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Connectors\prevUID.hshst").Split(","c)
                        For index As Integer = 0 To strfileContent.Count - 1
                            prevMessageUID.Add(strfileContent(index))
                        Next
                    End If

                    ' The same index i is used for the UID list and for GetMessage, so the two
                    ' server listings must match in order and length.
                    For i As Integer = 0 To client.Count - 1
                        If Not prevMessageUID.Contains(uids(i)) Then
                            Dim message As MimeMessage = client.GetMessage(i)
                            ' The UID is recorded and the file rewritten before the message is
                            ' processed, so a message whose processing fails is not fetched again
                            ' on the next run.
                            prevMessageUID.Add(uids(i))
                            Dim Text As String = String.Join(",", prevMessageUID)
                            File.WriteAllText(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Connectors\prevUID.hshst", Text)
                            ' The message index is passed so Process_Message can mark it for
                            ' deletion; the deletion only takes effect when Disconnect(True) below
                            ' logs out.
                            Process_Message(message, dr, Nothing, i, Nothing, client, False, True)
                        End If
                    Next
                Else
                    Log_Message_Robust("Process_POP3", "No POP3 messageIDs returned.", Data.Logging.Log_Entry_Type.Debug, "")
                End If

                client.Disconnect(True)
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Runs the filters and save steps once for each To address equal to the row's Email Address,
    ''' so a message listing that address twice is handled twice.
    ''' </summary>
    Private Shared Sub Process_Message(message As MimeMessage, dr As DataRow, imapID As UniqueId, PopID As Integer, imap_client As ImapClient, pop_client As Pop3Client, is_Imap As Boolean, is_Pop3 As Boolean)
        Dim filter As MailboxAddress
        Dim [from] As MailboxAddress
        Try
            For Each to_entity As InternetAddress In message.To
                filter = New MailboxAddress("", dr("Email Address").ToString)
                [from] = New MailboxAddress("", dr("Filter on From").ToString)
                ' A To entry that is not a MailboxAddress, such as a group, makes this cast throw;
                ' the Catch then logs it and skips the rest of the message.
                If CType(to_entity, MailboxAddress).Address = filter.Address Then
                    ' Only the first From address is compared, and a blank "Filter on From"
                    ' accepts any sender.
                    If dr("Filter on From").ToString = "" OrElse CType(message.From(0), MailboxAddress).Address = [from].Address Then
                        ' The subject test is a case-sensitive substring match, and a blank filter
                        ' accepts any subject.
                        If dr("Filter on Subject").ToString = "" OrElse message.Subject.Contains(dr("Filter on Subject").ToString) Then
                            ' The flag text is compared case-insensitively, so "True", "TRUE" and
                            ' "true" all enable saving.
                            If dr("Save Body").ToString.ToUpper = "TRUE" Then
                                If Not Directory.Exists(dr("Output Folder").ToString & "\" & dr("This_Item_Name").ToString & "\body\") Then
                                    Directory.CreateDirectory(dr("Output Folder").ToString & "\" & dr("This_Item_Name").ToString & "\body\")
                                End If
                                ''Save the Plain Text Body
                                If Not IsNothing(message.TextBody) Then
                                    If message.TextBody.ToString <> "" Then
                                        ' The file name is the sender with "@" turned into "_at_",
                                        ' then the message's UTC date text with "/" and ":"
                                        ' replaced by "_", so two messages from one sender in the
                                        ' same second overwrite each other.
                                        File.WriteAllText(Path_Inside_Folder(dr("Output Folder").ToString & "\" & dr("This_Item_Name").ToString & "\body\", CType(message.From(0), MailboxAddress).Address.ToString.Replace("@", "_at_") & "_" & message.Date.UtcDateTime.ToString.Replace("/", "_").Replace(":", "_") & ".txt"), message.TextBody)
                                    End If
                                End If
                                ''Save the html body
                                If Not IsNothing(message.HtmlBody) Then
                                    If message.HtmlBody.ToString <> "" Then
                                        File.WriteAllText(Path_Inside_Folder(dr("Output Folder").ToString & "\" & dr("This_Item_Name").ToString & "\body\", CType(message.From(0), MailboxAddress).Address.ToString.Replace("@", "_at_") & "_" & message.Date.UtcDateTime.ToString.Replace("/", "_").Replace(":", "_") & ".htm"), message.HtmlBody)
                                    End If
                                End If
                            End If


                            If dr("Save Attachments").ToString.ToUpper = "TRUE" Then
                                'Save the Attachment(s)
                                If message.Attachments.Count > 0 Then
                                    ' Every attachment part is written under its
                                    ' Content-Disposition file name, and FileMode.Create replaces
                                    ' any existing file with that name.
                                    For Each fileEntity As MimeEntity In message.Attachments
                                        If Not Directory.Exists(dr("Output Folder").ToString & "\" & dr("This_Item_Name").ToString & "\attachments\") Then
                                            Directory.CreateDirectory(dr("Output Folder").ToString & "\" & dr("This_Item_Name").ToString & "\attachments\")
                                        End If
                                        Using stream As FileStream = New FileStream(Path_Inside_Folder(dr("Output Folder").ToString & "\" & dr("This_Item_Name").ToString & "\attachments\", fileEntity.ContentDisposition.FileName), FileMode.Create, FileAccess.Write)
                                            ' DecodeTo writes the decoded bytes, not the raw
                                            ' transfer encoding, so base64 attachments come out as
                                            ' their original files.
                                            CType(fileEntity, MimePart).Content.DecodeTo(stream)
                                        End Using
                                    Next
                                End If
                            End If

                            ' The Deleted flag followed by Expunge removes the message from the
                            ' server immediately, once per matching message.
                            If is_Imap AndAlso CBool(dr("Delete After Download").ToString) Then
                                imap_client.Inbox.AddFlags(imapID, MessageFlags.Deleted, True)
                                imap_client.Inbox.Expunge()
                            End If

                            If is_Pop3 AndAlso CBool(dr("Delete After Download").ToString) Then
                                pop_client.DeleteMessage(PopID)
                            End If
                        End If

                    End If
                End If
            Next

        Catch ex As Exception
            Log_Message_Error_Operational("Process_Message", ex)

        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the last path segment of File_Name and checks that the result stays inside
    ''' Folder; for example Folder "C:\out\a\body\" with "..\x.txt" gives "C:\out\a\body\x.txt".
    ''' </summary>
    Private Shared Function Path_Inside_Folder(ByVal Folder As String, ByVal File_Name As String) As String
        Dim base_Path As String = Path.GetFullPath(Folder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim full_Path As String = Path.GetFullPath(Path.Combine(base_Path, Path.GetFileName(File_Name)))
        ' An empty or directory-only name resolves to the folder itself, so the equal lengths make
        ' it throw rather than write to the folder path.
        If Not full_Path.StartsWith(base_Path, StringComparison.OrdinalIgnoreCase) OrElse full_Path.Length = base_Path.Length Then
            Throw New IOException("File name '" & File_Name & "' does not resolve to a file inside " & base_Path)
        End If
        Return full_Path
    End Function
#End Region

#Region "Format"
    ''' <summary>
    ''' Strips the trailing "Z" from the closing tags of the two named date elements so that they no
    ''' longer carry the UTC marker.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)
        'Remove the Z from the date element(s) that is/are arriving in UTC format from the database.

        SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
        SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")

    End Sub
#End Region

#Region "Messaging"

    ''' <summary>
    ''' Records the failure twice, once in the command's error text for the caller and once in the
    ''' log file with the stack trace.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
        Append_Error_Message(Source_Sub, ex.Message)
        Log_Message(Source_Sub, ex.Message, Data.Logging.Log_Entry_Type.Exception, ex.StackTrace)
    End Sub

    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Data.Logging.Log_Entry_Type = Data.Logging.Log_Entry_Type.Debug, Optional ByVal Additional_Data As String = "")
        ' Writes only when the shared configuration's Robust_Logging flag is set.
        If m_Configuration.Robust_Logging Then
            Data.Logging.Write(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Connector.Key), New Data.Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
        End If
    End Sub

    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Data.Logging.Log_Entry_Type = Data.Logging.Log_Entry_Type.Debug, Optional ByVal Additional_Data As String = "")
        ' Writes every entry unconditionally, as an Important entry with the flag set to True,
        ' whatever Entry_Type was passed.
        Data.Logging.Write(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Connector.Key), New Data.Logging.Log_Entry_Item(Name, Source_Sub, Data.Logging.Log_Entry_Type.Important, True, Message, Additional_Data))
    End Sub


    Private Shared Sub Write_Settings(ByVal dt As DataTable)

        'Is this xNAA called as a Scheduled Service or is it user initiated/configured... 
        '   When User Configured setting the bCallService False will stop the Scheduler (won't be allowed to start if the Service isn't running) from automatically setting the LRD so NextRUn() will always be NOW and never trigger.

        Log_Message_Robust("Write_Settings", "Call_Service Value :: ", Data.Logging.Log_Entry_Type.Information, m_Configuration.Call_Service.ToString)

        ' When Call_Service is off, neither the run date nor the settings are changed.
        If m_Configuration.Call_Service Then

            m_Execution_Command.This_Run_Date = Now
            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date

            Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Data.Logging.Log_Entry_Type.Information, m_Configuration.Last_Run_Date.ToString)

            ' A failed save is logged and not rethrown, so the caller carries on.
            If Settings.Save(m_Configuration, "") = False Then
                Log_Message("Write_Settings", "Settings Save Failed.", Data.Logging.Log_Entry_Type.Exception)
            End If
        End If

    End Sub

    Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)
        With m_Execution_Command
            ' Appends each entry on a new line; after two errors the text reads "Execute :: first"
            ' followed by a line break and "Process_Message :: second".
            If .Error_Message.Length > 0 Then .Error_Message &= vbNewLine
            .Error_Message &= Error_Source & " :: " & Error_Message
        End With
    End Sub

#End Region
End Class
