Imports System.IO
Imports System.Threading
Imports System.Xml

Imports System.Net
Imports System.Net.Mail

''' <summary>
''' All state is Shared, so overlapping Execute calls share m_Configuration and m_Execution_Command.
''' </summary>
Public Class Connector

    Private Shared m_Configuration As Settings.Configuration_Data
    Private Shared m_Execution_Command As belneDor_Core.Process.Execution.Execution_Command

#Region "Dynamic Connector Properties"

    Public Shared ReadOnly Property Key() As String
        Get
            Return My.Resources.Connector_Key
        End Get
    End Property
    Public Shared ReadOnly Property Name() As String
        Get
            Return My.Resources.Connector_Name
        End Get
    End Property
    Public Shared ReadOnly Property Description() As String
        Get
            Return My.Resources.Connector_Description
        End Get
    End Property
    Public Shared ReadOnly Property Access_Type() As String
        Get
            Return My.Resources.Connector_Access_Type
        End Get
    End Property
    Public Shared ReadOnly Property Connector_Data() As belneDor_Core.Scheduler.Queue.Connector_Data
        Get
            Return New belneDor_Core.Scheduler.Queue.Connector_Data(
                Key,
                Name,
                Description,
                Access_Type,
                False,
                False,
                Date.MinValue,
                "OK",
                0
                )
        End Get
    End Property
#End Region

#Region "Connector Administration Functions"

    ''' <summary>
    ''' Abort is returned when the form cannot be created or shown.
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog() As System.Windows.Forms.DialogResult

        Dim The_Result As System.Windows.Forms.DialogResult = DialogResult.None

        Try

            Dim frm As New Configuration
            The_Result = frm.ShowDialog

        Catch ex As Exception

            The_Result = DialogResult.Abort

        End Try

        Return The_Result

    End Function

    Public Shared Function Clear_Log() As Boolean
        ' True whenever Logging.Clear returns any object.
        If Not IsNothing(belneDor_Core.Data.Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function View_Log() As System.Data.DataTable
        Return belneDor_Core.Data.Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
    End Function

#End Region

#Region "Service Functions"

    Public Shared Function Execute(ByVal Return_Data_As As belneDor_Core.Process.Execution.Execution_Return_Type) As belneDor_Core.Process.Execution.Execution_Command

        'Return_Data_As - Allows the caller to define how they are expecting the DATA_RETURNED object to be returned as related to what the 
        'CALLER supports. This allows calls from other processes (COM for example) to me managed properly. Supported values are XML and DataTable.

        Try

            'Execution Starts.
            Log_Message_Robust("Execute", "Connector Execution begins.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "Return_Data_As :: " & Return_Data_As.ToString)

            'Read DB settings.
            m_Execution_Command = New belneDor_Core.Process.Execution.Execution_Command(Return_Data_As, True)

            Dim Data_From_Service As String
            Dim dr As DataRow
            Dim output_file As String

            Dim Run_Interval As String = ""
            m_Configuration = Settings.Read(Run_Interval)

            'Store the current DateTime in an instance variable.
            m_Execution_Command.This_Run_Date = Now

            'Reset the output file and archive values so they do not get reused accidentally between loop iterations.
            output_file = ""

            'Get the directories for which Self-Serve scenarios require action.
            For Each dr In m_Configuration.Endpoint_Table.Rows

                'Grab the active info for this row from Self-Serve.
                Dim Last_Run_Date As Date
                ' "0" or blank means never run; MinValue makes the job due on the first pass.
                If dr("Last_Run_Date").ToString = "0" OrElse dr("Last_Run_Date").ToString = "" Then
                    Last_Run_Date = Date.MinValue
                Else
                    Last_Run_Date = Date.ParseExact(dr("Last_Run_Date").ToString, "yyyyMMdd HH.mm.ss.fff", Nothing)
                End If
                Run_Interval = dr("Scheduling_Frequency").ToString
                Dim Next_Run As Date

                ' An unmatched frequency assigns nothing here. Next_Run then keeps the previous
                ' row's value, because a VB loop-local variable without an initializer keeps its
                ' value between iterations; on the first row it is Date.MinValue.
                Select Case Run_Interval
                    Case "Minute(s)"
                        Next_Run = Last_Run_Date.AddMinutes(CType(dr("Every n").ToString, Integer))
                    Case "Hour(s)"
                        Next_Run = Last_Run_Date.AddHours(CType(dr("Every n").ToString, Integer))
                    Case "Day(s)"
                        Next_Run = Last_Run_Date.AddDays(CType(dr("Every n").ToString, Integer))
                    Case "Week(s)"
                        ' Every n of 2 adds 14 days. Text that is not an integer throws in any
                        ' branch, and the Catch ends the whole run.
                        Next_Run = Last_Run_Date.AddDays(7 * CType(dr("Every n").ToString, Integer))
                    Case "Month(s)"
                        ' AddMonths clamps to the month's end, so the 31st plus one month lands on
                        ' the last day of a shorter month.
                        Next_Run = Last_Run_Date.AddMonths(CType(dr("Every n").ToString, Integer))
                End Select

                ' Only a row whose Active text is exactly "True" and whose Next_Run has passed is
                ' processed.
                Dim This_Item_Name As String = dr("This_Item_Name").ToString

                'If the current time is past the next run time, Dequeue the service.
                If Next_Run < Now AndAlso dr("Active").ToString = "True" Then

                    'Set last_run_date to NOW in self-serve AND the DB.
                    dr("Last_Run_Date") = Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString
                    ' The new Last_Run_Date is saved before any sending, so a job that then fails
                    ' still counts as run and waits a full interval. The written format must match
                    ' the ParseExact pattern used when reading.
                    m_Configuration.Endpoint_Table = dr.Table
                    Dim Saved As Boolean = Settings.Save(m_Configuration)

                    'Where are we going to put the output file.
                    Dim file_name As String = This_Item_Name & "-out-" & Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString & ".xml"

                    'Test the capture directory string for this instance.
                    If Not dr("Archive Folder").ToString = "" Then
                        output_file = dr("Archive Folder").ToString & "\" & file_name
                    Else
                        Log_Message("Execute", "No Archive Folder Specified", belneDor_Core.Data.Logging.Log_Entry_Type.Debug)
                    End If

                    ' A blank SMTP Server skips sending, but the run date has already been saved.
                    Log_Message_Robust("Execute", "Run Date Set.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)

                    'Do service work.
                    If dr("SMTP Server").ToString <> "" Then

                        'Get the data from the service.
                        If m_Configuration.Call_Service Then
                            Data_From_Service = Data_From_SMTP_Service(dr)
                            Log_Message_Robust("Execute", "SMTP Operations Complete.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, Data_From_Service)
                        Else
                            Log_Message_Robust("Execute", "Loaded Data Using Sample Row.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug)
                        End If

                        ' Data_From_SMTP_Service returns only "SUCCESS" or "FAIL", so
                        ' Records_Returned is the length of "SUCCESS", 7, or 0 for "FAIL", which
                        ' skips the data return. Data_From_Service is set only when Call_Service is True
                        ' and is reset to Nothing after each use. With Call_Service False this
                        ' throws, and the Catch ends the loop for every remaining endpoint.
                        If Not IsNothing(Data_From_Service) Then

                            'Store the count of records returned.
                            m_Execution_Command.Records_Returned = If(Data_From_Service = "FAIL", 0, Data_From_Service.Length)

                            'Only return data if the top level Execute function asks for it. Making it empty is the same as returning nothing.
                            If m_Execution_Command.Records_Returned > 0 Then

                                Select Case m_Execution_Command.Return_Data_As
                                    Case belneDor_Core.Process.Execution.Execution_Return_Type.XML
                                        ' output_file is set only for rows with an Archive Folder
                                        ' and is reset once before the loop. A row without one
                                        ' reads "" or the path built for an earlier row.
                                        m_Execution_Command.Data_XML_String = belneDor_Core.Utility.XML.Read(output_file)
                                        Log_Message_Robust("Execute", "Returning Data to Caller As XML.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug)
                                    Case belneDor_Core.Process.Execution.Execution_Return_Type.Data_Table
                                        m_Execution_Command.Data_DataTable = belneDor_Core.Utility.XML.Create_Data_Table_From_XML_String(Data_From_Service, "row").Copy
                                        Log_Message_Robust("Execute", "Returning Data to Caller As Data Table.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug)
                                    Case Else

                                        Log_Message_Robust("Execute", "NOT Returning Data to Caller.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug)

                                End Select
                            Else

                            End If

                            Data_From_Service = Nothing

                        Else
                            Throw New Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)
                        End If
                    End If
                End If
            Next

            'Execution Ends.
            Log_Message_Robust("Execute", "Connector Execution ends.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "Completed at :: " & Now.ToString)

        Catch ex As Exception
            Log_Message_Error_Operational("Execute", ex)

        Finally

            ' Clearing m_Configuration does not stop sends already started, because each worker
            ' holds its own DataRow and SmtpClient.
            m_Configuration = Nothing

        End Try

        'The actuall data is part of the return class to allow the processes that called this to 
        'attach the Metadata (coming from the connector) to the data that is passed back to the original caller (gatewaying the data).
        Return m_Execution_Command

    End Function

    ''' <summary>
    ''' Returns only "SUCCESS" or "FAIL", never Nothing; errors are logged and become "FAIL".
    ''' </summary>
    Private Shared Function Data_From_SMTP_Service(ByVal dr As DataRow) As String

        Dim Data_To_Return As String = Nothing
        Dim Result As Boolean = True

        Try

            Log_Message_Robust("Data_From_Service", "Beginning SMTP Operations", belneDor_Core.Data.Logging.Log_Entry_Type.Debug)

            ' A blank Output Folder leaves Result True, so the row reports "SUCCESS" with nothing
            ' sent.
            If Not dr("Output Folder").ToString = "" Then
                Result = SMTP_Upload(dr)
            Else

            End If

            If Result Then
                Data_To_Return = "SUCCESS"
            Else
                Data_To_Return = "FAIL"
            End If

        Catch ex As Exception
            Log_Message_Error_Operational("Data_From_Service", ex)
            Data_To_Return = "FAIL"
        End Try

        Return Data_To_Return

    End Function

    Private Shared Function SMTP_Upload(ByVal dr As DataRow) As Boolean

        Dim blnReturn As Boolean

        Try
            'Don;t ever let the GW get to the point where it executes this so only other process should execute it.
            If Directory.Exists(dr("Output Folder").ToString) Then

                Dim pwd As String = dr("Email Password").ToString
                Dim smtp As New SmtpClient
                With smtp
                    .Host = dr("SMTP Server").ToString
                    ' A blank or non-numeric Port throws, and the row reports "FAIL".
                    .Port = CInt(dr("Port").ToString)
                    ' SSL is enabled when either flag reads TRUE in any letter case.
                    .EnableSsl = dr("Use SSL?").ToString.ToUpper = "TRUE" Or dr("Use TLS?").ToString.ToUpper = "TRUE"
                    .DeliveryMethod = SmtpDeliveryMethod.Network
                    .UseDefaultCredentials = False
                    ' CBool throws on text that is not a boolean, such as an empty cell. The Catch
                    ' below turns that into False, and the row reports "FAIL".
                    If CBool(dr("Use TLS?").ToString) Or CBool(dr("Use SSL?").ToString) Then
                        ' This changes the process-wide ServicePointManager setting, not just this
                        ' client, so removing Ssl3 applies to every later connection in the
                        ' process.
                        ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol And Not SecurityProtocolType.Ssl3
                    End If
                    .Credentials = New NetworkCredential(dr("Email Username").ToString, pwd)
                End With

                ' Sending runs on a background thread, so this method returns True once the thread
                ' starts. Upstream, "SUCCESS" means only that the client was set up; send and file
                ' errors never reach the caller. A background thread does not keep the process
                ' alive, so a host that exits right after Execute can cut a send short.
                Dim t As New Thread(Sub() Send_Email_Move_Files(smtp, dr))
                t.IsBackground = True
                t.Start()

                'End of options based logic.


                'Return True because we want to allow removal of Source material.
                blnReturn = True

            End If

        Catch ex As Exception
            Log_Message_Error_Operational("SMTP_Upload", ex)
            blnReturn = False
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Sends the prepared message once, if at least one file is listed, then archives or deletes
    ''' every listed file.
    ''' </summary>
    Private Shared Sub Send_Email_Move_Files(ByVal smtp As SmtpClient, ByVal message As MailMessage, ByVal arch_folder As String, ByVal files_in_Folder() As String)

        'No custom settings for this mode.  Either it has SMTP settings or deadletter.

        Try
            'send to smtp.
            If files_in_Folder.Count > 0 Then
                smtp.Send(message)
            End If

            message.Dispose()
            ' Disposed before the move loop so the message releases any attachment files.
            smtp.Dispose()

            'Move or Delete Files from Source.
            Dim file_name As String
            For Each source_file As String In files_in_Folder
                If Not arch_folder = "" Then
                    file_name = Split(source_file, "\", , CompareMethod.Text).Last.ToString
                    If File.Exists(arch_folder & "\" & file_name) Then
                        File.Delete(source_file)
                    Else
                        File.Move(source_file, arch_folder & "\" & file_name)
                    End If
                Else
                    File.Delete(source_file)
                End If
            Next

        Catch ext As SmtpException

        End Try

    End Sub

    ''' <summary>
    ''' Sends one message per file, reusing the same MailMessage. HTML-named files, and every file
    ''' when attach_in_body is set, go in the body; others go as a single attachment under the given
    ''' body.
    ''' </summary>
    Private Shared Sub Send_Email_Move_Files(ByVal smtp As SmtpClient, ByVal message As MailMessage, ByVal arch_folder As String, ByVal files_in_Folder() As String, ByVal attach_in_body As Boolean, ByVal body As String)

        'No custom settings for this mode.  Either it has SMTP settings or deadletter.

        Try
            'send to smtp.
            If files_in_Folder.Count > 0 Then

                Dim file_name As String
                For Each source_file As String In files_in_Folder

                    'Per file we need to rebuild the message and send it. (Body is ok to leave alone unless True is selected, the file must be added to body as ATTACHMENT or if HTM to allow readers (Body is HTML) to see the image!
                    file_name = Split(source_file, "\", , CompareMethod.Text).Last.ToString
                    If file_name.Contains(".htm") Then
                        message.IsBodyHtml = True
                    Else
                        message.IsBodyHtml = False
                    End If

                    If attach_in_body Or file_name.Contains(".htm") Then
                        message.Body = File.ReadAllText(source_file)
                    Else
                        'Here we need to reset the Attachments and add the current one.
                        message.Body = body
                        message.Attachments.Clear()
                        message.Attachments.Add(New Attachment(source_file))
                    End If

                    smtp.Send(message)

                Next

                message.Dispose()
                smtp.Dispose()

                'Move or Delete Files from Source.
                For Each source_file As String In files_in_Folder
                    If Not arch_folder = "" Then
                        file_name = Split(source_file, "\", , CompareMethod.Text).Last.ToString
                        If File.Exists(arch_folder & "\" & file_name) Then
                            File.Delete(source_file)
                        Else
                            File.Move(source_file, arch_folder & "\" & file_name)
                        End If
                    Else
                        File.Delete(source_file)
                    End If
                Next

            End If

        Catch ext As SmtpException

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the worker thread started in SMTP_Upload, with the row itself. The file list is
    ''' taken once, so files added later wait for the next due run. An empty folder sends and
    ''' archives nothing.
    ''' </summary>
    Private Shared Sub Send_Email_Move_Files(ByVal smtp As SmtpClient, ByVal dr As DataRow)

        'Get files in folder.
        Dim files_in_Folder() As String = Directory.GetFiles(dr("Output Folder") & "\")

        'Set the credentials.
        Dim uid As String = dr("Email Username").ToString
        Dim pwd As String = dr("Email Password").ToString
        ' Replaces the credentials set in SMTP_Upload with the same row values.
        smtp.Credentials = New NetworkCredential(uid, pwd)

        ' Every file is sent before any is moved. An exception on one send skips the remaining
        ' sends and the archive loop, so no file leaves the folder and files already sent go out
        ' again on the next due run. The error is logged.
        Try

            'Send to smtp.
            If files_in_Folder.Count > 0 Then

                Dim override_send As Boolean = False      ' Defines whether this per file message will use the override fields from within the BODY of the email.

                Dim file_name As String
                For Each source_file As String In files_in_Folder

                    override_send = False

                    'Get Email Message details.
                    Dim subj As String = dr("Subject").ToString
                    ' Placeholders are replaced case-sensitively. Now is read separately for subject and body,
                    ' so the two stamps can differ by milliseconds.
                    subj = subj.Replace("{System Time}", Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString)
                    subj = subj.Replace("{Job Name}", dr("This_Item_Name").ToString)
                    Dim body As String = dr("Email Body").ToString
                    body = body.Replace("{System Time}", Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString)
                    body = body.Replace("{Job Name}", dr("This_Item_Name").ToString)

                    'Message Setup.
                    Dim msg As New MailMessage
                    With msg

                        ' EXPANDED IMPLEMENTATION WITH MULTIPLE DELIMITER ALLOWANCES.
                        .From = New MailAddress(dr("From").ToString)
                        ' Only ";" separates addresses; empty pieces, as from a trailing ";", are skipped.
                        For Each tos As String In Split(dr("To").ToString, ";")
                            If Not tos = "" Then
                                .To.Add(tos)
                            Else

                            End If
                        Next
                        If Not dr("BCC").ToString = "" Then
                            For Each bccs As String In Split(dr("BCC").ToString, ";")
                                If Not bccs = "" Then
                                    .Bcc.Add(bccs)
                                Else

                                End If
                            Next
                        Else

                        End If
                        If Not dr("CC").ToString = "" Then
                            For Each ccs As String In Split(dr("CC").ToString, ";")
                                If Not ccs = "" Then
                                    .CC.Add(ccs)
                                Else

                                End If
                            Next
                        Else

                        End If
                        ' Sender is always the same address as From.
                        .Sender = New MailAddress(dr("From").ToString)
                        .Subject = subj
                        .Body = body

                    End With

                    'Per file we need to rebuild the message and send it. 
                    file_name = Path.GetFileName(source_file)
                    ' ".htm" is a case-sensitive substring test, so ".html" also matches and
                    ' ".HTM" does not.
                    If file_name.Contains(".htm") Then
                        msg.IsBodyHtml = True
                    Else
                        msg.IsBodyHtml = False
                    End If

                    'Overrides.
                    Dim line As String = File.ReadAllText(source_file)   ' "Override_End_Tag" XML live in users hands in Self-Serve so I label the End tag to avoid collision with their prorietary use case.
                    ' A file is an override when its text holds the end tag anywhere. The part
                    ' from the first character through the first end tag is parsed as XML, and
                    ' only Rows(0) is read. IndexOf is zero-based and Mid is one-based: with a
                    ' 25-character tag found at index 100, Mid keeps the first 125 characters,
                    ' ending right after the tag.
                    If line.Contains(My.Settings.Override_End_Tag) Then

                        override_send = True

                        'Although this looks messy there is a method to this madness.  This technique isolates the option XML from the rest of the 
                        'Body of the string.  Also - the resulting XML does not allow for the use of SeprateByCharacter (which is DEFAULT in the rest of 
                        'the program).  This XML format has a parent and child node.
                        'Note there is no createFromNode and the reverse AddNode, the XML is jut STRING BASED.

                        'Create a document from <iT-SUITE-SMTP_CONFIG> tag, the start tag of the Options XML to the end, first occurance of </iT_SUITE-SMTP_CONFIG>
                        Dim Temp_dt As DataTable = belneDor_Core.Utility.XML.Create_Data_Table_From_XML_String(Mid(line, 1, line.IndexOf(My.Settings.Override_End_Tag) + Len(My.Settings.Override_End_Tag)), "iT-SUITE-SMTP_CONFIG")


                        'Clear and Add the Override settings, if there is a value.
                        If Not Temp_dt.Rows(0).Item("To").ToString = "" Then
                            msg.To.Clear()
                            For Each tos As String In Split(Temp_dt.Rows(0).Item("To").ToString, ";")
                                If Not tos = "" Then
                                    msg.To.Add(tos)
                                Else

                                End If
                            Next
                        Else

                        End If
                        If Not Temp_dt.Rows(0).Item("BCC").ToString = "" Then
                            msg.Bcc.Clear()
                            For Each bccs As String In Split(Temp_dt.Rows(0).Item("BCC").ToString, ";")
                                If Not bccs = "" Then
                                    msg.Bcc.Add(bccs)
                                Else

                                End If
                            Next
                        Else

                        End If
                        If Not Temp_dt.Rows(0).Item("CC").ToString = "" Then
                            msg.CC.Clear()
                            For Each ccs As String In Split(Temp_dt.Rows(0).Item("CC").ToString, ";")
                                If Not ccs = "" Then
                                    msg.CC.Add(ccs)
                                Else

                                End If
                            Next
                        Else

                        End If

                        'Subject would NOT be null if any of the override items were sent in. 
                        'Set the subject third as the highest priority to override if present.
                        subj = Temp_dt.Rows(0).Item("Subject").ToString
                        ' Subject is always taken from the override, even when blank. To, CC and
                        ' BCC change only when the override gives them a value.
                        subj = subj.Replace("{System Time}", Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString)
                        subj = subj.Replace("{Job Name}", dr("This_Item_Name").ToString)
                        msg.Subject = subj

                    Else

                    End If

                    ' For an override, Right keeps what follows the first end tag. A 300-character
                    ' file with a 25-character tag at index 100 yields its last 175 characters as
                    ' the body.
                    msg.Attachments.Clear()
                    If dr("Attachments in Body").ToString.ToUpper = "TRUE" Or file_name.Contains(".htm") Or override_send Then

                        'If the Body only contains dispatch information this section of the logic will read the proper content for the message.
                        If Not override_send Then
                            'This simply reads the file into the message body.
                            msg.Body = line
                        Else
                            'Here we need to chop off the EVERYTHING except file contents.
                            'THIS IS THE REVERSE of the above lexical analysis, this does the CropOut to the END of the FIRST occurance of </iT_SUITE-SMTP_CONFIG>
                            msg.Body = Right(line, Len(line) - line.IndexOf(My.Settings.Override_End_Tag) - Len(My.Settings.Override_End_Tag))
                        End If

                    Else

                        msg.Body = body
                        'Here we add the current file as the one attachment.
                        msg.Attachments.Add(New Attachment(source_file))

                    End If

                    smtp.Send(msg)
                    ' Disposing each message before the archive loop releases the attachment file
                    ' it holds, so the File.Move or File.Delete below does not hit an open handle.
                    msg.Dispose()

                Next

                smtp.Dispose()

                'Move or Delete Files from Source.
                For Each source_file As String In files_in_Folder
                    If Not dr("Archive Folder").ToString = "" Then
                        file_name = Path.GetFileName(source_file)
                        ' An existing archive file of the same name is not overwritten. The source
                        ' is deleted and the earlier archived copy kept. With no Archive Folder
                        ' every sent file is deleted.
                        If File.Exists(dr("Archive Folder").ToString & "\" & file_name) Then
                            File.Delete(source_file)
                        Else
                            File.Move(source_file, dr("Archive Folder").ToString & "\" & file_name)
                        End If
                    Else
                        File.Delete(source_file)
                    End If
                Next

            End If

        Catch ex As Exception
            Log_Message_Error_Operational("Send_Email_Move_Files", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Concatenates the files in array order with no separator. An empty array returns Nothing,
    ''' since attachment_body is never initialised.
    ''' </summary>
    Private Shared Function Attachments_To_Body(ByRef Files_in_Folder() As String)

        Dim attachment_body As String

        For Each fl As String In Files_in_Folder

            attachment_body = attachment_body & File.ReadAllText(fl)

        Next

        Return attachment_body

    End Function

    ''' <summary>
    ''' Drops the trailing UTC "Z" only where it directly precedes these two closing tags; other
    ''' elements keep theirs.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)

        SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
        SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")

    End Sub

#End Region

#Region "Logging"

    ''' <summary>
    ''' Records the message both in the returned command's Error_Message and in the log file.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)

        Append_Error_Message(Source_Sub, ex.Message)
        Log_Message(Source_Sub, ex.Message, belneDor_Core.Data.Logging.Log_Entry_Type.Unexpected_Error, ex.StackTrace)

    End Sub

    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String,
                                 Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = belneDor_Core.Data.Logging.Log_Entry_Type.Undefined,
                                 Optional ByVal Additional_Data As String = "")

        ' Requires m_Configuration to be set. It is Nothing before Settings.Read and after
        ' Execute's Finally.
        If m_Configuration.Robust_Logging Then
            belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key),
                                              New belneDor_Core.Data.Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
        End If

    End Sub

    ''' <summary>
    ''' Entry_Type is not used; every entry is written as Operational_Error with the flag True,
    ''' whatever the caller passes.
    ''' </summary>
    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String,
                                 Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = belneDor_Core.Data.Logging.Log_Entry_Type.Undefined,
                                 Optional ByVal Additional_Data As String = "")

        'User Initiated and OPERATIONAL/FORGET/UNEXPECTED messages.
        belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key),
                                  New belneDor_Core.Data.Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, True, Message, Additional_Data))

    End Sub

#End Region

#Region "Private Work Methods"

    ''' <summary>
    ''' Acts only when Call_Service is True, stamping This_Run_Date and Last_Run_Date with the same
    ''' Now before saving.
    ''' </summary>
    Private Shared Sub Write_Settings(ByVal dt As DataTable)

        'Write out the last run setting, on the off chance the program crashes maybe.
        Log_Message_Robust("Write_Settings", "Call_Service Value :: ", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, m_Configuration.Call_Service.ToString)
        If m_Configuration.Call_Service Then

            'Changed so that it capture the time the program started and attaches that same date to DETECT or sets the run times.
            'Depends on the called config setting.
            m_Execution_Command.This_Run_Date = Now

            'Index specific variable - Last Run Date attached to Item node.
            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date

            Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, m_Configuration.Last_Run_Date.ToString)

            'Save the settings now - Specific to the config file.  (Resource based values are not implemented at present.)
            If Not Settings.Save(m_Configuration) Then

                Log_Message("Write_Settings", "Settings Save Failed.", belneDor_Core.Data.Logging.Log_Entry_Type.Unexpected_Error)

            End If

        End If

    End Sub

    Private Shared Sub Append_Error_Message(ByVal Error_Source As String,
                                            ByVal Error_Message As String)
        With m_Execution_Command

            ' A newline separates messages only after the first.
            If .Error_Message.Length > 0 Then .Error_Message &= vbNewLine
            .Error_Message &= Error_Source & " :: " & Error_Message

        End With

    End Sub

#End Region

    ''' <summary>
    ''' Private constructor; every member is Shared, so the class is never instanced.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
