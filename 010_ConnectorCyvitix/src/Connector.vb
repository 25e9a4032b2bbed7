' Uploads XML files from configured folders to a SOAP web service and sorts each source file by
' the service's reply. Execute loads the settings and opens a session through
' Create_Cyvitix_Session. It then walks each folder and sends every .xml file through
' Cyvitix_Event_Upload, which uses Send_And_Return_Cyvitix_Request. Each source file and its
' response go to an UPLOADED or ERRORS subfolder. All methods share the static fields
' m_Configuration, m_Execution_Command and Cyvitix_Session_ID. Execute sets these first, so the
' request and robust-logging helpers only work while Execute has them loaded.
Imports belneDor_Core.Data
Imports belneDor_Core.Data.Logging
Imports belneDor_Core.Process.Execution
Imports belneDor_Core.Scheduler.Queue
Imports Connector_Cyvitix.Settings
Imports System.Data.SqlClient
Imports belneDor_Core.Utility
Imports System.Windows.Forms
Imports System.IO
Imports System.Net
Imports System.Text

Public Class Connector
   ''' <summary>
   ''' Loaded at the start of Execute and set to Nothing in its Finally block, so every helper that
   ''' reads the URI, credentials or Robust_Logging depends on a run being in progress.
   ''' </summary>
   Private Shared m_Configuration As Settings.Configuration_Data
   ''' <summary>
   ''' Created fresh by each Execute call and returned to the caller. Write_Settings and
   ''' Append_Error_Message write into it during the run.
   ''' </summary>
   Private Shared m_Execution_Command As Execution_Command
   ''' <summary>
   ''' Holds the ID returned by Create_Cyvitix_Session and is sent with every upload.
   ''' Close_Cyvitix_Session's log lines read this field rather than its own parameter.
   ''' </summary>
   Private Shared Cyvitix_Session_ID As String = ""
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
   ''' <summary>
   ''' Builds a new Connector_Data on each read from the resource strings, with fixed False flags,
   ''' no object, status "OK" and zero.
   ''' </summary>
   Public Shared ReadOnly Property Connector_Data() As Connector_Data
      Get
         Return New Connector_Data(Key, Name, Description, Access_Type, False, False, Nothing, "OK", 0)
      End Get
   End Property
   ''' <summary>
   ''' Any exception while creating or showing the configuration form becomes DialogResult.Abort, so
   ''' callers always get a DialogResult back.
   ''' </summary>
   Public Shared Function Display_Configuration_Dialog() As DialogResult
      Dim result As DialogResult = DialogResult.None
      Try
         Dim configuration As New Configuration
         result = configuration.ShowDialog()
      Catch ex As Exception
         result = DialogResult.Abort
      End Try
      Return result
   End Function
   ''' <summary>
   ''' Reports True whenever Logging.Clear returns something other than Nothing for this connector's
   ''' log file.
   ''' </summary>
   Public Shared Function Clear_Log() As Boolean
      If Not IsNothing(Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) Then
         Return True
      Else : Return False
      End If
   End Function
   Public Shared Function View_Log() As DataTable
      Return Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
   End Function
   ''' <summary>
   ''' Processes every configured folder in one pass and returns the Execution_Command even after a
   ''' failure; the caller reads Error_Message to tell success from failure.
   ''' </summary>
   Public Shared Function Execute(ByVal Return_Data_As As Execution_Return_Type) As Execution_Command
      Try
         Log_Message_Robust("Execute", "Connector Execution begins.", Log_Entry_Type.Event_Record, "Return_Data_As :: " & Return_Data_As.ToString)
         m_Execution_Command = New Execution_Command(Return_Data_As, True)
         Dim config_path As String = ""
         m_Configuration = Settings.Read(config_path)
         ' This_Run_Date is stamped now, but Write_Settings overwrites it with a later time after
         ' each non-empty response.
         m_Execution_Command.This_Run_Date = Now()
         Dim _outFile As String = ""
         Dim soapResult As String
         ' Split with -1 keeps every entry, so "D:\In1,D:\In2" yields two folders. An empty
         ' setting yields one empty entry, which the loop skips.
         Dim folderList As String() = Split(m_Configuration.Folders_To_Process_List, ",", -1, CompareMethod.Text)
         ' With folders "D:\In1,D:\In2" and actions "UploadA,UploadB", files in D:\In2 are sent
         ' with UploadB.
         Dim soapActions As String() = Split(m_Configuration.SoapEvents_For_Folders, ",", -1, CompareMethod.Text)
         Dim lp As Integer = 0

         ''add in session Create
         Cyvitix_Session_ID = Create_Cyvitix_Session()
         Log_Message("Execute", "Create CyvitixSessionID Response.", Log_Entry_Type.Event_Record, "Session Request Response = " & Cyvitix_Session_ID)

         ' Index lp picks both the folder and its SOAP action, so both lists must give entries
         ' in the same order. Every entry is visited; an empty one is skipped below.
         While lp < folderList.Count


            ' Skips empty entries, such as one left by a trailing comma.
            If folderList(lp).ToString.Length > 0 Then
               ' GetFiles lists only files directly in the folder, so files already moved into
               ' ERRORS or UPLOADED are not picked up again.
               If Directory.GetFiles(folderList(lp) & "\").Count = 0 Then
                  Log_Message_Robust("Execute", "No files in " & folderList(lp).ToString, Log_Entry_Type.Event_Record)
               End If

               For Each strFile As String In Directory.GetFiles(folderList(lp) & "\")


                  ' The check is case-sensitive on the last four characters, so "a.XML" is
                  ' ignored. The name built next replaces every ".xml" case-insensitively, so
                  ' "orders.xml" becomes "orders-out-yyyyMMdd HH.mm.ss.fff.xml" filled with the
                  ' current time.
                  If Right(strFile, 4) = ".xml" Then
                     'Paths is in the config file, file infolder and pick an event(row) ignore base file

                     _outFile = Replace(Path.GetFileName(strFile), ".xml", "-out-" & Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString & ".xml", 1, -1, CompareMethod.Text)
                     Dim _inFile As String = folderList(lp) & "\" & _outFile

                     Log_Message_Robust("Execute", "Run Date Set.", Log_Entry_Type.Event_Record, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)

                     ' The file can vanish between listing and this check. In that case only a
                     ' placeholder error response is written below.
                     If My.Computer.FileSystem.FileExists(strFile) Then

                        ' When Call_Service is False, no request is sent for this file.
                        If m_Configuration.Call_Service = True Then

                           ' The file's text is placed verbatim inside the data element of the
                           ' request built for this folder's action.
                           soapResult = Cyvitix_Event_Upload(Cyvitix_Session_ID, My.Computer.FileSystem.ReadAllText(strFile), soapActions(lp))

                           Log_Message_Robust("Execute", "Loaded Data Using Web Service.", Log_Entry_Type.Event_Record, "String Length Returned :: " & soapResult.Length)
                        Else
                           Log_Message_Robust("Execute", "Loaded Data Using Sample Row. NOT USED", Log_Entry_Type.Event_Record, "String Length Returned :: " & soapResult.Length)
                        End If

                        ' Send_And_Return_Cyvitix_Request returns an exception's message on HTTP
                        ' failure, so a 400 is detected by matching text such as "The remote
                        ' server returned an error: (400) Bad Request."; other failure text goes
                        ' on to parsing.
                        If IsNothing(soapResult) = False AndAlso Not soapResult.Contains("error: (400) Bad Request") Then

                           ' Records_Returned receives the response's character count, not a row
                           ' count, so it is zero only for an empty reply.
                           m_Execution_Command.Records_Returned = soapResult.Length

                           If m_Execution_Command.Records_Returned > 0 Then
                              Dim dscEnv As DataSet = XML.Create_Data_Set_From_XML_String(soapResult, "ResponseDataSet")
                              ' Runs for every non-empty response, whatever its outcome, advancing
                              ' the saved last-run date each time.
                              Write_Settings(dscEnv.Tables("Reference"))


                              ' A Reference or Errors table in the response counts as failure. The
                              ' response and the source both go to ERRORS with the same
                              ' timestamped suffix.
                              If (dscEnv.Tables("Reference") IsNot Nothing OrElse dscEnv.Tables("Errors") IsNot Nothing) Then
                                 Log_Message_Robust("Execute", "Error Response, Moving source and response files to ERRORS", Log_Entry_Type.Event_Record)
                                 XML.Write_XML_To_Disk(folderList(lp) & "\ERRORS", "ERROR-Response-" & _outFile, soapResult)
                                 File.Move(strFile, folderList(lp) & "\ERRORS\" & "ERROR-UploadAttempt-" & _outFile)
                              End If

                              ' AndAlso means the response file is written only when neither table
                              ' exists. If that write returns False, the source stays in place and
                              ' is picked up on the next run.
                              If (dscEnv.Tables("Reference") Is Nothing AndAlso dscEnv.Tables("Errors") Is Nothing AndAlso
                                 XML.Write_XML_To_Disk(folderList(lp) & "\UPLOADED", "UploadResponse-" & _outFile, soapResult) = True) Then
                                 File.Move(strFile, folderList(lp) & "\UPLOADED\" & "SourceFile-" & _outFile)
                                 Log_Message_Robust("Execute", "Succeeded uploading file.", Log_Entry_Type.Event_Record, "File: " & strFile)
                              End If
                           End If
                           ' Cleared so that no later file sees this file's response.
                           soapResult = Nothing
                        Else
                           ' On this path the response is saved and the source moved before the
                           ' throw. The throw stops all remaining files and folders and goes to
                           ' the Catch.
                           If Directory.Exists(folderList(lp) & "\ERRORS\") = False Then
                              Directory.CreateDirectory(folderList(lp) & "\ERRORS\")
                           End If

                           XML.Write_XML_To_Disk(folderList(lp) & "\ERRORS", "ERROR-Response-" & _outFile, soapResult)
                           File.Move(strFile, folderList(lp) & "\ERRORS\" & "ERROR-UploadAttempt-" & _outFile)
                           Throw New Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)
                        End If
                     Else
                        ' There is no source to move here, so only a placeholder error document is
                        ' written under the run's suffix.
                        XML.Write_XML_To_Disk(folderList(lp) & "\ERRORS", "ERROR-Response-" & _outFile, "<?xml version=""1.0"" standalone=""True""?>" & vbCrLf & "<ERROR> File doesn't exist. </ERROR>")
                     End If
                  End If

               Next
            End If
            lp = lp + 1
         End While

         Log_Message_Robust("Execute", "Connector Execution ends.", Log_Entry_Type.Event_Record, "Completed at :: " & Now().ToString)
      Catch ex As Exception
         ' Records the failure both in Execution_Command.Error_Message and in the log with its
         ' stack trace.
         Log_Message_Error_Operational("Execute", ex)
         ' This must run before the Finally clears m_Configuration, because
         ' Close_Cyvitix_Session reads the URI and credentials from it.
         Close_Cyvitix_Session(Cyvitix_Session_ID)
      Finally
         ' Cleared so the next Execute call rereads the settings from scratch.
         m_Configuration = Nothing
      End Try

      Return m_Execution_Command
   End Function

   ''Create_Cyvitix_Session
   Public Shared Function Create_Cyvitix_Session() As String
      ' The credentials are inserted with SecurityElement.Escape, so characters such as & and <
      ' become XML entities and do not break the envelope.
      Dim sessionCreate As String = "<?xml version=""1.0"" encoding=""utf-8""?>
<soap:Envelope xmlns:xsi=""http//www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">
          <soap:Body>
            <Create xmlns=""http://cyvitix.com/webservices"">
              <sessionCredentials>
                <UserName>{Username}</UserName>
                <Password>{Password}</Password>
              </sessionCredentials>
            </Create>
          </soap:Body>
        </soap:Envelope>"
      sessionCreate = Replace(Replace(sessionCreate, "{Username}", System.Security.SecurityElement.Escape(m_Configuration.Username), 1, -1, CompareMethod.Text), "{Password}", System.Security.SecurityElement.Escape(m_Configuration.Password), 1, -1, CompareMethod.Text)
      Dim ISOendPoint As String = m_Configuration.Service_URI & "sessionservice.asmx"

      Dim SOAPAction As String = ""

      SOAPAction = "Create"

      Dim soapResult As String = Send_And_Return_Cyvitix_Request(sessionCreate, ISOendPoint, SOAPAction, m_Configuration.Username, m_Configuration.Password)
      Dim dtblEnv As DataTable = New DataTable()
      dtblEnv = belneDor_Core.Utility.XML.Create_Data_Table_From_XML_String(soapResult, "CreateResult")

      ' Takes the sessionid column of the first CreateResult row. If there are no rows, Rows(0)
      ' throws, and Execute's Catch handles it.
      Return dtblEnv.Rows(0).Item("sessionid").ToString
   End Function

   ''' <summary>
   ''' Posts a SOAP body and returns the response text, or the exception's message when the response
   ''' fails, so callers must inspect the text to tell success from failure.
   ''' </summary>
   Public Shared Function Send_And_Return_Cyvitix_Request(ByVal xml As String, ByVal url As String, ByVal SOAPAction As String, ByVal Username As String, ByVal Password As String, Optional ByVal Method As String = "POST", Optional ByVal ContentType As String = "text/xml; charset=utf-8") As String
      Dim result As String
      ' try...catch so that a bad Service uri will throw a web exception with a 404 or file not found  
      Dim req As HttpWebRequest = HttpWebRequest.Create(url)

      ' ASCIIEncoding turns every non-ASCII character into "?" before sending.
      Dim encoding As New ASCIIEncoding()
      Dim postData As Byte() = encoding.GetBytes(xml)

      req.Proxy = Nothing
      ' With write buffering off, ContentLength must be set before the request stream is opened,
      ' which is why it is assigned first.
      req.AllowWriteStreamBuffering = False
      req.Method = Method
      req.ContentType = ContentType
      req.ContentLength = postData.Length
      req.Headers.Add("SOAPAction", "http://cyvitix.com/webservices/" + SOAPAction)
      req.Credentials = New NetworkCredential(Username, Password)
      ' Sends the network credentials with the first request instead of waiting for a challenge.
      req.PreAuthenticate = True
      ' Setup Post stream
      Dim stream As Stream = req.GetRequestStream
      stream.Write(postData, 0, postData.Length)
      stream.Close()
      ''catch the response so that error information is sent back
      Try
         Dim strm As Stream = CType(req.GetResponse, HttpWebResponse).GetResponseStream
         result = New StreamReader(strm).ReadToEnd()
         strm.Close()
      Catch ex As Exception
         ' Any failure, including a WebException for a 4xx or 5xx status, is returned as its
         ' message text rather than thrown.
         result = ex.Message
      End Try

      Return result

   End Function

   ''' <summary>
   ''' Sends CloseSession for the given ID to the session endpoint and returns the raw response. A
   ''' result code of "0" is logged as success; any other code is logged with its code and
   ''' description.
   ''' </summary>
   Public Shared Function Close_Cyvitix_Session(ByVal sessionID As String) As String
      Dim sessionClosure As String = "<?xml version=""1.0"" encoding=""utf-8""?>
<soap:Envelope xmlns:xsi=""http//www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">
           <soap:Body>
    <CloseSession xmlns=""http://cyvitix.com/webservices""> <sessionGUID>" & sessionID & "</sessionGUID> </CloseSession> </soap:Body> </soap:Envelope>"

      Dim ISOendPoint As String = m_Configuration.Service_URI & "sessionservice.asmx"

      Dim SOAPAction As String = ""

      SOAPAction = "CloseSession"
      Log_Message("Close_Cyvitix_Session", "Attempting to Close SessionID:: " & Cyvitix_Session_ID, Log_Entry_Type.Web_Service_Outbound_Processing)
      Dim soapResult As String = Send_And_Return_Cyvitix_Request(sessionClosure, ISOendPoint, SOAPAction, m_Configuration.Username, m_Configuration.Password)

      Dim dtblSet As DataSet = New DataSet()
      dtblSet = belneDor_Core.Utility.XML.Create_Data_Set_From_XML_String(soapResult, "CloseResponse")


      ' The first column of the first CloseSessionResult row holds the result code, and the second
      ' holds the description used in the log.
      If dtblSet.Tables("CloseSessionResult").Rows(0).Item(0).ToString = "0" Then
         Log_Message("Close_Cyvitix_Session", "SessionID: " & Cyvitix_Session_ID & " closed successfully.", Log_Entry_Type.Web_Service_Outbound_Processing)
         Return soapResult
      Else
         Log_Message("Close_Cyvitix_Session", "SessionID: " & Cyvitix_Session_ID & " closed with an unusual response.", Log_Entry_Type.Unknown_situation, " :: ResultCode: " & dtblSet.Tables("CloseSessionResult").Rows(0).Item(0).ToString & " :: ResultDescription: " & dtblSet.Tables("CloseSessionResult").Rows(0).Item(1).ToString)
         Return soapResult
      End If

   End Function

   ''' <summary>
   ''' Wraps the upload in an element named after the action, posts it to importservice.asmx with
   ''' the session ID, and returns the raw reply or the error text.
   ''' </summary>
   Public Shared Function Cyvitix_Event_Upload(ByVal sessionID As String, ByVal UploadXML As String, ByVal SOAPAction As String) As String
      Dim sessionClosure As String = "<?xml version=""1.0"" encoding=""utf-8""?>
<soap:Envelope xmlns:xsi=""http//www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">
          <soap:Body>
            <{SOAPAction} xmlns=""http://cyvitix.com/webservices"">
      <sessionid>{SessionID}</sessionid>
      <data>{UploadXML}</data>
    </{SOAPAction}>
  </soap:Body>
</soap:Envelope>"

      Dim ISOendPoint As String = m_Configuration.Service_URI & "importservice.asmx"

      ' The placeholders are replaced in this order: session ID, then the uploaded XML, then the
      ' action name.
      sessionClosure = sessionClosure.Replace("{SessionID}", sessionID).Replace("{UploadXML}", UploadXML).Replace("{SOAPAction}", SOAPAction)
      Return Send_And_Return_Cyvitix_Request(sessionClosure, ISOendPoint, SOAPAction, m_Configuration.Username, m_Configuration.Password)


   End Function

   ''' <summary>
   ''' Fills a request template's placeholders with the customer key, credentials and a time window.
   ''' The window runs from the saved Last_Run_Date to this run's This_Run_Date, both converted to
   ''' universal time first.
   ''' </summary>
   Private Shared Function LORDATIX_XML_Request(ByVal XML_Request As String) As String
      Dim Universal_Last_Run_Date As Date = m_Configuration.Last_Run_Date.ToUniversalTime
      Dim Universal_This_Run_Date As Date = m_Execution_Command.This_Run_Date.ToUniversalTime
      XML_Request = XML_Request.Replace("{Customer_Key}", m_Configuration.Customer_Key)
      XML_Request = XML_Request.Replace("{Start_Time}", Convert.Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff(Universal_Last_Run_Date))
      XML_Request = XML_Request.Replace("{End_Time}", Convert.Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff(Universal_This_Run_Date))
      XML_Request = XML_Request.Replace("{Username}", m_Configuration.Username)
      XML_Request = XML_Request.Replace("{Password}", m_Configuration.Password)
      Return XML_Request
   End Function
   ''' <summary>
   ''' Strips a trailing Z only before these two closing tags, so "…00.000Z&lt;/dateTime&gt;"
   ''' becomes "…00.000&lt;/dateTime&gt;".
   ''' </summary>
   Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)
      SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
      SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")
   End Sub
   ''' <summary>
   ''' Adds the message to the run's Error_Message and writes an operational error entry carrying
   ''' the stack trace.
   ''' </summary>
   Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
      ' This resides in the remote site's (like team members) log file.
      Append_Error_Message(Source_Sub, ex.Message)
      Log_Message(Source_Sub, ex.Message, Log_Entry_Type.Error_Operational, ex.StackTrace)
   End Sub
   ''' <summary>
   ''' Writes only when Robust_Logging is on, so m_Configuration must already be loaded.
   ''' </summary>
   Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Log_Entry_Type = Log_Entry_Type.Unknown_situation, Optional ByVal Additional_Data As String = "")
      If m_Configuration.Robust_Logging = True Then
         Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
      End If
   End Sub
   ''' <summary>
   ''' Writes whatever Robust_Logging says, always as a Connector_Logged_Event entry.
   ''' </summary>
   Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Log_Entry_Type = Log_Entry_Type.Unknown_situation, Optional ByVal Additional_Data As String = "")
      Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Log_Entry_Item(Name, Source_Sub, Log_Entry_Type.Connector_Logged_Event, True, Message, Additional_Data))
   End Sub
   ''' <summary>
   ''' When Call_Service is True, moves This_Run_Date and Last_Run_Date to now and saves the
   ''' settings. A failed save is only logged and does not stop the run.
   ''' </summary>
   Private Shared Sub Write_Settings(ByVal dt As DataTable)
      Log_Message_Robust("Write_Settings", "Call_Service Value :: ", Log_Entry_Type.Event_Record, m_Configuration.Call_Service.ToString())
      If m_Configuration.Call_Service = True Then
         m_Execution_Command.This_Run_Date = Now
         With m_Configuration
            .Last_Run_Date = m_Execution_Command.This_Run_Date
         End With
         Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Log_Entry_Type.Event_Record, m_Configuration.Last_Run_Date.ToString)
         Dim message As String = ""
         If Settings.Save(m_Configuration, message) = False Then
            Log_Message("Write_Settings", "Settings Save Failed.", Log_Entry_Type.Error_Operational)
         End If
      End If
   End Sub

   ''' <summary>
   ''' Joins messages with a line break, so two errors read "Execute :: A" followed by "Execute ::
   ''' B" on the next line. Error_Message must not be Nothing for the length check to work.
   ''' </summary>
   Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)
      With m_Execution_Command
         If .Error_Message.Length > 0 Then
            .Error_Message &= vbCrLf
         End If
         .Error_Message &= Error_Source & " :: " & Error_Message
      End With
   End Sub
End Class
