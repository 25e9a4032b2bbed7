' Runs a scheduled FTP exchange for each row of the connector's endpoint table and reports the
' outcome to the scheduler as an Execution_Command. Execute reads the settings and decides for
' each row whether it is due, using its last run stamp and frequency. It then saves the new stamp
' and calls Data_From_Service, which uploads local files through FTP_Upload and fetches remote
' files through get_FTP_File_List, FTP_Download and Delete_FTP_Downloads. The shared fields
' m_Configuration and m_Execution_Command carry state between these helpers during one Execute
' call, and the logging helpers read them. The remaining public members expose resource metadata,
' the settings dialog and the log file.
Imports System.IO
Imports System.Net

Imports belneDor_Core.Data
Imports belneDor_Core.Process.Execution
Imports belneDor_Core.Utility.XML
Imports belneDor_Core.Utility.Configuration.Connectors


''' <summary>
''' All members are Shared and the constructor is private, so the type is used without creating
''' instances.
''' </summary>
Public Class Connector

    ''' <summary>
    ''' Loaded by Execute from the settings file and set back to Nothing when Execute finishes;
    ''' Log_Message_Robust and Write_Settings read it, so they expect to run while Execute holds it.
    ''' </summary>
    Private Shared m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Created anew by each Execute call and handed back to the caller; Append_Error_Message
    ''' accumulates error text on it.
    ''' </summary>
    Private Shared m_Execution_Command As Execution_Command


    ''' <summary>The Connector Key.
    Public Shared ReadOnly Property Key As String
        Get
            Key = My.Resources.Connector_Key
        End Get
    End Property

    ''' <summary>The Connector Name</summary>
    Public Shared ReadOnly Property Name As String
        Get
            Name = My.Resources.Connector_Name
        End Get
    End Property

    ''' <summary>The Connector Description.
    Public Shared ReadOnly Property Description As String
        Get
            Description = My.Resources.Connector_Description
        End Get
    End Property

    ''' <summary>The Access Type of the Connector.
    ''' <para>This should be either "Push" or "Pull"</para>
    Public Shared ReadOnly Property Access_Type As String
        Get
            Access_Type = My.Resources.Connector_Access_Type
        End Get
    End Property

    ''' <summary>Provides the connector scheduler a means of centrally reviewing metadata on all connectors.</summary>
    Public Shared ReadOnly Property Connector_Data As belneDor_Core.Scheduler.Queue.Connector_Data
        Get
            ' Built fresh on every read from the four resource-backed properties above, plus fixed
            ' values for the remaining arguments.
            Connector_Data = New belneDor_Core.Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, Nothing, "OK", 0)
        End Get
    End Property


    '''<summary>This function should return a Windows.Forms.DialogResult value.
    ''' <para>This is used to display all custom Connector Settings and should manage the process of </para>
    ''' <para>saving settings updated by the user and reporting back to the caller appropriately.</para>
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog() As Windows.Forms.DialogResult

        Display_Configuration_Dialog = DialogResult.None

        Try
            Dim objForm As New Configuration

            ' Returns whatever result the form closes with; an exception while creating or showing
            ' the form yields Abort instead.
            Display_Configuration_Dialog = objForm.ShowDialog


        Catch ex As Exception
            Display_Configuration_Dialog = Windows.Forms.DialogResult.Abort
        End Try

    End Function


    ''' <summary>Clears the connector log file</summary>
    Public Shared Function Clear_Log() As Boolean

        ' Success is judged only by Logging.Clear returning something other than Nothing.
        If Not IsNothing(Logging.Clear(File_Path_And_Name_Log_File(Key))) Then
            Clear_Log = True
        Else
            Clear_Log = False
        End If

    End Function

    ''' <summary>Returns a DataTable built from the Log_Entry_Items in the connector log file.
    ''' <para>If one or more items are selected in the log table then only selected row items should be returned.</para>
    ''' </summary>
    Public Shared Function View_Log() As Data.DataTable
        ' Reads the same log file that Clear_Log empties, located through the connector Key.
        Return Logging.Read(File_Path_And_Name_Log_File(Key), True)
    End Function


    ''' <summary>This is a Request (PULL) based Connector so this function is called by the Scheduler and is expected
    ''' to operate as follows :-
    ''' <para>1. Pass the Connector a Connector.Request_Structure Structure with required data filled</para>
    ''' <para>   NOTE: Input_Data should relate to the Endpoint_Table in the connector settings file.</para>
    ''' <para>         Input_Data should be null for Request_Return_Type.Raw_Data or a Datatable containing</para>
    ''' <para>         data from an additional local data store as required for Request_Return_Type.As_XML_String.</para>
    ''' <para>2. Call this function to Execute the Connector and carry out the expected processing</para>
    ''' <para>3. Returns a Connector.Response_Structure containing the processed or requested data</para>
    ''' </summary>
    ''' <param name="Return_Data_As">This will be set as one of the Request_Return_Type Enumeration values.</param>
    Public Shared Function Execute(ByVal Return_Data_As As Execution_Return_Type) As Execution_Command

        Try
            Log_Message_Robust(NameOf(Execute), My.Resources.Message_Starting_Execution, Logging.Log_Entry_Type.Information, "Return_Data_As :: " & Return_Data_As.ToString)

            ' A fresh command is made before any work, so the caller receives it at the end even
            ' when a later step fails.
            m_Execution_Command = New Execution_Command(Return_Data_As, True)

            Dim SOAP_Result As String = Nothing

            '   Read Configuration Settings from Disc
            m_Configuration = Settings.Read("")

            m_Execution_Command.This_Run_Date = Now()

            Dim File_String_Date As String = ""
            Dim Full_File_Path As String = ""


            'read the list of files to process
            Dim dt As Data.DataTable = m_Configuration.Endpoint_Table
            ' Rows are handled in table order; an exception in any row jumps to the Catch, and the
            ' rows after it are not processed in this call.
            For Each dr In dt.Rows

                '   Do we need to run this ?
                Dim Last_Run_Date As Date
                ' A value of "0" or blank marks a row that has never run; Nothing for a Date is
                ' Date.MinValue, so adding the interval still gives a time long past and the row
                ' is due at once.
                If dr("Last_Run_Date").ToString = "0" OrElse dr("Last_Run_Date").ToString = "" Then
                    Last_Run_Date = Nothing
                Else
                    ' The stamp must match the exact pattern written back below; any other text
                    ' throws and, through the Catch, stops the whole run.
                    Last_Run_Date = Date.ParseExact(dr("Last_Run_Date").ToString, "yyyyMMdd HH.mm.ss.fff", Nothing)
                End If

                Dim Scheduling_Frequency As String = dr("Scheduling_Frequency").ToString
                Dim This_Run_Date As Date

                ' Example: a last run at 10:00 with Every n of 15 and Minute(s) gives a due time
                ' of 10:15, so the row runs on the first call after 10:15. An unrecognised
                ' frequency leaves This_Run_Date at Date.MinValue, which makes the row due on
                ' every call.
                Select Case Scheduling_Frequency
                    Case "Minute(s)"
                        This_Run_Date = Last_Run_Date.AddMinutes(CInt(dr("Every n").ToString))
                    Case "Hour(s)"
                        This_Run_Date = Last_Run_Date.AddHours(CInt(dr("Every n").ToString))
                    Case "Day(s)"
                        This_Run_Date = Last_Run_Date.AddDays(CInt(dr("Every n").ToString))
                    Case "Week(s)"
                        This_Run_Date = Last_Run_Date.AddDays(7 * (CInt(dr("Every n").ToString)))
                    Case "Month(s)"
                        This_Run_Date = Last_Run_Date.AddMonths(CInt(dr("Every n").ToString))
                End Select

                Dim Output_File_Name = dr("This_Item_Name").ToString

                ' Active is compared as text, so only a value whose string form is exactly "True"
                ' enables the row.
                If This_Run_Date < Now() AndAlso dr("Active").ToString = "True" Then

                    '   Update the Settings structure member.
                    dr("Last_Run_Date") = Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString

                    '   Write configuration settings back to disc
                    m_Configuration.Endpoint_Table = dt
                    ' The stamp is saved before any transfer, so a row whose transfer later fails
                    ' still waits a full interval before its next attempt.
                    Settings.Save(m_Configuration, "")

                    '   Create the Filename for the export
                    File_String_Date = Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString
                    ' For an item named Orders this gives Orders-out-, then the current stamp,
                    ' then .xml.
                    Output_File_Name = Output_File_Name & "-out-" & File_String_Date & ".xml"

                    If dr("Output Folder").ToString = "" Then
                        Log_Message(NameOf(Execute), My.Resources.Message_No_Call_Output_Path_Specified, Logging.Log_Entry_Type.Error, "")
                    Else

                        ' Full_File_Path is read again only when the caller asked for the data as
                        ' an XML string.
                        Full_File_Path = dr("Output Folder").ToString & "\" & Output_File_Name
                        Dim File_Folder As String = dr("Output Folder").ToString

                    End If

                    Log_Message_Robust(NameOf(Execute), My.Resources.Message_Run_Date_Set, Logging.Log_Entry_Type.Information, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)

                    'get data from the FTP URL
                    If dr("FTP Site").ToString <> "" Then
                        ' With Call_Service off, nothing is transferred and SOAP_Result stays
                        ' Nothing, so the row reaches the throw below and the Catch ends the run.
                        If m_Configuration.Call_Service = True Then
                            SOAP_Result = Data_From_Service(dr)   'get data from the FTP URL
                            Log_Message_Robust(NameOf(Execute), My.Resources.Message_Service_Processing_Complete, Logging.Log_Entry_Type.Information, SOAP_Result)
                        Else
                            Log_Message_Robust(NameOf(Execute), My.Resources.Message_Sample_Data_Loaded, Logging.Log_Entry_Type.Information, "")
                        End If

                        If Not IsNothing(SOAP_Result) Then

                            ' Data_From_Service only returns "SUCCESS" or "FAIL". A failed transfer
                            ' counts no records; success counts the status text length (7).
                            m_Execution_Command.Records_Returned = If(SOAP_Result = "FAIL", 0, SOAP_Result.Length)

                            ' A FAIL result, counted as zero, skips filling return data; otherwise
                            ' the Return_Data_As chosen by the caller decides which member of the
                            ' command is filled.
                            If m_Execution_Command.Records_Returned > 0 Then
                                Select Case m_Execution_Command.Return_Data_As
                                    Case Execution_Return_Type.Data_As_XML_String
                                        m_Execution_Command.Data_XML_String = Read(Full_File_Path)
                                        Log_Message_Robust(NameOf(Execute), My.Resources.Message_Returning_Data_XML_String, Logging.Log_Entry_Type.Information, "")
                                    Case Execution_Return_Type.Data_As_Data_Table
                                        m_Execution_Command.Data_DataTable = Create_Data_Table_From_XML_String(SOAP_Result, "row").Copy()
                                        Log_Message_Robust(NameOf(Execute), My.Resources.Message_Returning_Data_DataTable, Logging.Log_Entry_Type.Information, "")
                                    Case Else
                                        Log_Message_Robust(NameOf(Execute), My.Resources.Message_NOT_Returning_Data, Logging.Log_Entry_Type.Information, "")
                                End Select
                            End If

                            '   Clear SOAP_Result
                            SOAP_Result = Nothing
                        Else
                            Throw New Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)
                        End If

                    End If
                End If
            Next

            Log_Message_Robust(NameOf(Execute), My.Resources.Message_Completing_Execution, Logging.Log_Entry_Type.Information, "Completed at :: " & Now.ToString)

        Catch ex As Exception
            ' Logging the exception also appends its message to the command's Error_Message, which
            ' the caller receives.
            Log_Message_Error_Operational(NameOf(Execute), ex)
        Finally
            '   Clear all local resources

            m_Configuration = Nothing
        End Try

        Return m_Execution_Command

    End Function

    ''' <summary>
    ''' Runs the upload step and then the download step for one row, each only when its folder
    ''' column is filled, and folds both into SUCCESS or FAIL. A skipped step counts as OK: with no
    ''' Upload Folder and a download that returns True, the result is SUCCESS, while a False from
    ''' either step gives FAIL. Any exception is logged and also gives FAIL.
    ''' </summary>
    Private Shared Function Data_From_Service(ByVal dr As DataRow) As String
        Dim Return_Value As String = Nothing
        Dim Upload_OK As Boolean = True
        Dim Download_OK As Boolean = True

        Try

            Log_Message_Robust("Data_From_Service", "Beginning FTP Oerations", Logging.Log_Entry_Type.Information, "")

            If dr("Upload Folder").ToString <> "" Then
                Upload_OK = FTP_Upload(dr)
            End If

            If dr("Output Folder").ToString <> "" Then
                Download_OK = FTP_Download(dr)
            End If

            If Upload_OK = True AndAlso Download_OK <> False Then
                Return_Value = "SUCCESS"
            Else
                Return_Value = "FAIL"
            End If


        Catch ex As Exception

            Log_Message_Error_Operational(NameOf(Data_From_Service), ex)

            Return_Value = "FAIL"

        End Try

        Return Return_Value

    End Function


    ''' <summary>
    ''' Lists the remote folder, keeps entries matching the configured extension, copies each one to
    ''' the Output Folder and, if configured, deletes the fetched ones from the server. The result
    ''' is set per file, so it ends as the outcome of the last file attempted; a failed listing, or
    ''' no file attempted, leaves the default False.
    ''' </summary>
    Private Shared Function FTP_Download(dr As DataRow) As Boolean
        Dim myFileList As List(Of String) = get_FTP_File_List(dr)
        Dim myFileList1 As New List(Of String)
        Dim Downloaded As New List(Of String)

        If Not IsNothing(myFileList) Then
            ' The extension is the text after the last dot of Download Extensions, upper-cased;
            ' "*" or "*.*" keeps every entry. Example: "*.xml" gives XML, so "in/report.xml" is
            ' kept and "in/report.csv" is dropped.
            If Split(dr("Download Extensions").ToString.ToUpper, ".").Last.ToString <> "*" Then
                For Each remoteF As String In myFileList
                    If Split(remoteF, ".").Last.ToString.ToUpper = Split(dr("Download Extensions").ToString.ToUpper, ".").Last.ToString Then
                        myFileList1.Add(remoteF)
                    End If
                Next
                myFileList = myFileList1
            End If


            For Each remoteF As String In myFileList
                ' Entries with a path segment starting with a dot are skipped here and again when
                ' deleting.
                If remoteF.Contains("/.") = False Then
                    Try
                        Dim FTP As Net.FtpWebRequest
                        ' The remote URL is the FTP Site plus only the last path segment of the
                        ' listing entry.
                        FTP = CType(FtpWebRequest.Create(dr("FTP Site") & "/" & Split(remoteF, "/", , CompareMethod.Text).Last.ToString), FtpWebRequest)
                        FTP.Method = Net.WebRequestMethods.Ftp.DownloadFile
                        FTP.Credentials = New Net.NetworkCredential(dr("FTP Site username").ToString, dr("FTP Site password").ToString)

                        Using Response As FtpWebResponse = DirectCast(FTP.GetResponse(), FtpWebResponse)
                            ' Each file is copied byte for byte, so binary and non-UTF-8 files
                            ' arrive unchanged.
                            Using reader As Stream = Response.GetResponseStream()
                                ' The folder is created on demand before the first file is written
                                ' into it.
                                If Not Directory.Exists(dr("Output Folder").ToString) Then
                                    Directory.CreateDirectory(dr("Output Folder").ToString)
                                End If
                                ' Local_Download_Path rejects names that would land outside the
                                ' Output Folder; that throw is caught below like any other failed
                                ' download.
                                Using Local_File As FileStream = File.Create(Local_Download_Path(dr("Output Folder").ToString, Split(remoteF, "/", , CompareMethod.Text).Last.ToString))
                                    reader.CopyTo(Local_File)
                                End Using
                                reader.Close()
                            End Using
                            Response.Close()
                        End Using
                        FTP_Download = True
                        Downloaded.Add(remoteF)
                    Catch ex As Exception
                        Log_Message_Error_Operational("FTP_CLIENT_FTP_Download", ex)
                        FTP_Download = False
                    End Try
                End If
            Next
            ' Deletion covers only the entries whose own download succeeded.
            If Not IsNothing(dr("Delete After Download")) AndAlso CBool(dr("Delete After Download")) Then
                Delete_FTP_Downloads(Downloaded, dr)
            End If
        Else
            FTP_Download = False
        End If

    End Function

    ''' <summary>
    ''' Builds the local path for a downloaded file and refuses any path that resolves outside the
    ''' output folder. The base is normalised and given a trailing separator, so a sibling folder
    ''' with a longer name cannot pass the prefix test. Example: with C:\Out, report.xml gives
    ''' C:\Out\report.xml, while ..\report.xml resolves to C:\report.xml, which does not start with
    ''' C:\Out\ and throws; C:\Output\x would also fail.
    ''' </summary>
    Private Shared Function Local_Download_Path(ByVal Output_Folder As String, ByVal File_Name As String) As String
        Dim Base_Path As String = Path.GetFullPath(Output_Folder)
        If Not Base_Path.EndsWith(Path.DirectorySeparatorChar.ToString) Then
            Base_Path &= Path.DirectorySeparatorChar
        End If
        Dim Full_Path As String = Path.GetFullPath(Output_Folder & "\" & File_Name)
        If Not Full_Path.StartsWith(Base_Path, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Remote file name resolves outside the output folder :: " & File_Name)
        End If
        Return Full_Path
    End Function

    ''' <summary>
    ''' Deletes each listed entry from the server using the same URL rule as the download; a failure
    ''' on one entry is logged and the loop moves on to the next.
    ''' </summary>
    Private Shared Sub Delete_FTP_Downloads(fTP_List As List(Of String), dr As DataRow)
        For Each remoteF As String In fTP_List
            If remoteF.Contains("/.") = False Then
                Try
                    Dim FTP As Net.FtpWebRequest
                    FTP = CType(FtpWebRequest.Create(dr("FTP Site") & "/" & Split(remoteF, "/", , CompareMethod.Text).Last.ToString), FtpWebRequest)
                    FTP.Method = Net.WebRequestMethods.Ftp.DeleteFile
                    FTP.Credentials = New Net.NetworkCredential(dr("FTP Site username").ToString, dr("FTP Site password").ToString)

                    Using Response As FtpWebResponse = DirectCast(FTP.GetResponse(), FtpWebResponse)
                        Dim responseStream = Response.GetResponseStream
                        Response.Close()
                    End Using
                Catch ex As Exception
                    Log_Message_Error_Operational("FTP_CLIENT_FTP_Delete", ex)
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uploads every file directly in the Upload Folder, then moves each one into an UPLOADED
    ''' subfolder so the next run does not send it again. GetFiles is not recursive, so files
    ''' already in UPLOADED are ignored. An exception stops the remaining files and gives False;
    ''' files moved before it stay moved. When the Upload Folder does not exist, the function
    ''' returns its default False.
    ''' </summary>
    Private Shared Function FTP_Upload(dr As DataRow) As Boolean
        Try
            If Directory.Exists(dr("Upload Folder").ToString) Then
                Dim fileName As String
                For Each f As String In Directory.GetFiles(dr("Upload Folder") & "\")
                    fileName = Path.GetFileName(f)
                    Dim FTP As Net.FtpWebRequest
                    FTP = CType(FtpWebRequest.Create(dr("FTP Site") & "/" & fileName), FtpWebRequest)
                    FTP.Method = Net.WebRequestMethods.Ftp.UploadFile
                    FTP.Credentials = New Net.NetworkCredential(dr("FTP Site Username").ToString, dr("FTP Site Password").ToString)
                    ' The file's bytes are sent unchanged.
                    Dim fileContents As Byte() = File.ReadAllBytes(f)
                    FTP.ContentLength = fileContents.Length
                    Using requestStream As Stream = FTP.GetRequestStream()
                        requestStream.Write(fileContents, 0, fileContents.Length)
                    End Using
                    ' Getting the response completes the transfer; the local file is moved only
                    ' after this returns without error.
                    FTP.GetResponse().Close()

                    ' move uploaded file to uploaded directory
                    If Not Directory.Exists(dr("Upload Folder").ToString & "\UPLOADED") Then
                        Directory.CreateDirectory(dr("Upload Folder").ToString & "\UPLOADED")
                    End If
                    ' File.Move throws if a file with that name is already in UPLOADED, and that
                    ' is reported as a failed upload even though the bytes were sent.
                    File.Move(f, dr("Upload Folder") & "\UPLOADED\" & fileName)
                Next
                FTP_Upload = True
            End If
        Catch ex As Exception
            Log_Message_Error_Operational("FTP_CLIENT_FTP_Upload", ex)
            FTP_Upload = False
        End Try
    End Function

    ''' <summary>
    ''' Returns the names from an FTP directory listing of the FTP Site URL, or Nothing when the
    ''' request fails, which FTP_Download treats as a failed download.
    ''' </summary>
    Private Shared Function get_FTP_File_List(dr As DataRow) As List(Of String)
        Try
            'Download naming list of files in low level directory
            Dim FTP As Net.FtpWebRequest
            FTP = CType(FtpWebRequest.Create(dr("FTP Site")), FtpWebRequest)
            FTP.Method = Net.WebRequestMethods.Ftp.ListDirectory
            FTP.Credentials = New Net.NetworkCredential(dr("FTP Site Username").ToString, dr("FTP Site Password").ToString)
            Dim myList As New List(Of String)
            Using response As FtpWebResponse = DirectCast(FTP.GetResponse(), FtpWebResponse)
                Dim reader As New StreamReader(response.GetResponseStream())
                Dim line As String
                line = reader.ReadLine()
                ' Reading stops at the end of the stream or at the first blank line, so entries
                ' after a blank line are not returned.
                While Not String.IsNullOrEmpty(line)
                    myList.Add(line)
                    line = reader.ReadLine()
                End While
            End Using
            get_FTP_File_List = myList

        Catch ex As Exception
            Log_Message_Error_Operational(NameOf(get_FTP_File_List), ex)
        End Try
    End Function

    ''' <summary>
    ''' Drops the trailing Z from values closing these two tags; for example,
    ''' 12:00:00Z&lt;/dateTime&gt; becomes 12:00:00&lt;/dateTime&gt;.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)
        SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
        SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")
    End Sub

    ''' <summary>
    ''' Records the error twice: as text on the command for the caller, and as an Error_Operational
    ''' log entry carrying the stack trace.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
        Append_Error_Message(Source_Sub, ex.Message)
        Log_Message(Source_Sub, ex.Message, Logging.Log_Entry_Type.Error_Operational, ex.StackTrace)
    End Sub

    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = Logging.Log_Entry_Type.None, Optional ByVal Additional_Data As String = "")
        ' Requires m_Configuration to be loaded; entries are written only when Robust_Logging is
        ' on.
        If m_Configuration.Robust_Logging Then
            Logging.Write(File_Path_And_Name_Log_File(Key), New Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
        End If
    End Sub

    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = Logging.Log_Entry_Type.None, Optional ByVal Additional_Data As String = "")
        ' Writes unconditionally, recording the entry as Error_Support with the flag set to True.
        Logging.Write(File_Path_And_Name_Log_File(Key), New Logging.Log_Entry_Item(Name, Source_Sub, Logging.Log_Entry_Type.Error_Support, True, Message, Additional_Data))
    End Sub

    ''' <summary>
    ''' When Call_Service is set, stamps the command with the current time, copies that time into
    ''' the configuration's Last_Run_Date and saves the settings, logging a failed save.
    ''' </summary>
    Private Shared Sub Write_Settings(ByVal dt As DataTable)
        '   Now write back the updated values if settings call was a service call

        Log_Message_Robust(NameOf(Write_Settings), "Call_Service Value :: ", Logging.Log_Entry_Type.Information, m_Configuration.Call_Service.ToString)

        If m_Configuration.Call_Service Then

            m_Execution_Command.This_Run_Date = Now()

            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
            Log_Message_Robust(NameOf(Write_Settings), "Set Next Run Date Value :: ", Logging.Log_Entry_Type.Information, m_Configuration.Last_Run_Date.ToString)

            '   Write configuration settings back to disc
            If Not Settings.Save(m_Configuration, "") Then
                Log_Message(NameOf(Write_Settings), "Settings Save Failed.", Logging.Log_Entry_Type.Error_Operational)
            End If
        End If

    End Sub


    Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)

        ' Example: after A :: x, adding source B with message y gives A :: x, a newline, then B ::
        ' y.
        With m_Execution_Command

            '   Keep adding to the final error message
            If .Error_Message.Length > 0 Then
                .Error_Message &= Environment.NewLine
            End If

            .Error_Message &= Error_Source & " :: " & Error_Message

        End With

    End Sub

    ''' <summary>
    ''' Private so the type cannot be instantiated from outside.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
