' Runs a scheduled connector that exchanges XML with a web service, and exposes resource-backed
' identity, a configuration dialog and log access. Execute first calls Execute_Upload, which posts
' each .xml file in the upload folder and moves it to UPLOADED or ERRORS. It then walks the
' portlet rows, fills each due row's template through LORDATIX_XML_Request, posts it, writes the
' response to disk and returns it. State lives in the shared fields m_Configuration and
' m_Execution_Command; each pass loads m_Configuration and clears it in Finally. Option Compare
' Text makes the string = tests and Select Case below case-insensitive.
Option Compare Text

Imports belneDor_Core.Data
Imports belneDor_Core.Process.Execution
Imports System.IO

Imports System.Math

''' <summary>
''' T-Gateway Connector Template
''' </summary>
''' <remarks></remarks>
Public Class Connector
#Region " Configuration "
  ''' <summary>
  ''' Key is passed to File_Path_And_Name_Log_File everywhere in this class, so every log entry that
  ''' is read, cleared or written goes to the file tied to this resource value.
  ''' </summary>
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

  ''' <summary>
  ''' Each read builds a new Connector_Data from the four resource-backed properties and fixed
  ''' values (two False flags, Date.MinValue, "OK" and 0), so changes made to one returned instance
  ''' are not seen by later reads.
  ''' </summary>
  Public Shared ReadOnly Property Connector_Data As belneDor_Core.Scheduler.Queue.Connector_Data
    Get
      Return New belneDor_Core.Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, Date.MinValue, "OK", 0)
    End Get
  End Property

  ''' <summary>
  ''' Returns the form's own result. Any exception from creating or showing the Configuration form
  ''' is swallowed and reported as DialogResult.Abort instead.
  ''' </summary>
  Public Shared Function Display_Configuration_Dialog() As DialogResult
    Dim result As DialogResult = DialogResult.None

    Try
      With New Configuration
        result = .ShowDialog
      End With
    Catch ex As Exception
      result = DialogResult.Abort
    End Try

    Return result
  End Function

  Public Shared Function Clear_Log() As Boolean
    Dim Log_File_Path_And_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key)

    ' True only when Logging.Clear hands back a non-Nothing value; what that value holds is up to
    ' Logging.Clear.
    If Not IsNothing(belneDor_Core.Data.Logging.Clear(Log_File_Path_And_Name)) Then
      Return True
    Else
      Return False
    End If
  End Function

  Public Shared Function View_Log() As DataTable
    Return belneDor_Core.Data.Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
  End Function
#End Region

#Region " Execution_Command "
  ''' <summary>
  ''' Loaded by Settings.Read at the start of Execute_Upload and again in Execute, and set to
  ''' Nothing in both Finally blocks. Log_Message_Robust, LORDATIX_XML_Request, both
  ''' Data_From_Service methods and Write_Settings all read it, so they only work while a pass has
  ''' it loaded.
  ''' </summary>
  Private Shared m_Configuration As Settings.Configuration_Data

  ''' <summary>
  ''' Each Execute replaces this with a new instance and returns it to the caller.
  ''' Append_Error_Message adds failure text to it, and Write_Settings moves its This_Run_Date
  ''' forward.
  ''' </summary>
  Private Shared m_Execution_Command As belneDor_Core.Process.Execution.Execution_Command

  ''' <summary>
  ''' The private constructor blocks instances, so callers use the class only through its shared
  ''' members.
  ''' </summary>
  Private Sub New()
  End Sub

#Region " Execute "
  ''' <summary>
  ''' Errors never reach the caller as exceptions: the Catch logs them and appends them to
  ''' Error_Message, and the command object is returned either way.
  ''' </summary>
  Public Shared Function Execute(ByVal Return_Data_As As belneDor_Core.Process.Execution.Execution_Return_Type) As belneDor_Core.Process.Execution.Execution_Command
    Try
      Log_Message_Robust("Execute", "Connector Execution begins.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "Return_Data_As :: " & Return_Data_As.ToString)
      ' Created before the upload pass because Execute_Upload logs This_Run_Date, and its error
      ' path appends to this object's Error_Message.
      m_Execution_Command = New Execution_Command(Return_Data_As, True)

      Execute_Upload()

      Dim Error_Message As String = ""
      ' Read again here because Execute_Upload sets m_Configuration to Nothing in its Finally.
      m_Configuration = Settings.Read(Error_Message)
      ' Serves as the end of each request's time window in LORDATIX_XML_Request.
      m_Execution_Command.This_Run_Date = Now

      ' check if any portlet needs to run
      Dim output_File_Name As String = ""
      Dim output_File_Path_And_Name As String = ""
      Dim This_Item_Name As String = ""
      Dim output_Folder As String = ""
      Dim portletDetails As DataTable
      Dim nextRunDate As DateTime
      Dim lastRunDate As DateTime

      portletDetails = m_Configuration.Portlet_Details_Table

      For Each dr As DataRow In portletDetails.Rows
        ' A stamp of "0" or empty means the row has never run. Date.MinValue plus any interval is
        ' still far before Now, so such a row is due at once.
        If dr("Last_Run_Date").ToString = "0" OrElse dr("Last_Run_Date").ToString = "" Then
          lastRunDate = Date.MinValue
        Else
          lastRunDate = DateTime.ParseExact(dr("Last_Run_Date").ToString, "yyyyMMdd HH.mm.ss.fff", Nothing)
        End If

        ' Next run = last run + Every n units; for example, a last run at 10:00 with "Hour(s)" and
        ' 2 gives 12:00, and "Week(s)" with 3 adds 21 days. An unmatched frequency leaves
        ' nextRunDate as the previous row set it, or DateTime's default for the first row. A
        ' non-numeric Every n makes CInt throw into the outer Catch, ending the loop.
        Select Case dr("Scheduling_Frequency").ToString
          Case "Minute(s)"
            nextRunDate = lastRunDate.AddMinutes(CInt(dr("Every n").ToString))
          Case "Hour(s)"
            nextRunDate = lastRunDate.AddHours(CInt(dr("Every n").ToString))
          Case "Day(s)"
            nextRunDate = lastRunDate.AddDays(CInt(dr("Every n").ToString))
          Case "Week(s)"
            nextRunDate = lastRunDate.AddDays(7 * CInt(dr("Every n").ToString))
          Case "Month(s)"
            nextRunDate = lastRunDate.AddMonths(CInt(dr("Every n").ToString))
        End Select

        This_Item_Name = dr("This_Item_Name").ToString

        ' Active must read "True" as text, in any letter case; values such as "1" or "Yes" leave
        ' the row idle.
        If nextRunDate < Now AndAlso dr("Active").ToString = "True" Then


          ' A millisecond timestamp keeps names distinct, for example item "Sales" gives
          ' "Sales-out-<yyyyMMdd HH.mm.ss.fff>.xml".
          output_File_Name = This_Item_Name & "-out-" & Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString & ".xml"
          ' A row's own Output Folder overrides the configured default. output_File_Path_And_Name
          ' is built from the same folder and name that Write_XML_To_Disk receives below, so the
          ' XML branch can read the file back.
          If dr("Output Folder").ToString = "" Then
            output_File_Path_And_Name = m_Configuration.Output_Folder & "\" & output_File_Name
            output_Folder = m_Configuration.Output_Folder
          Else
            output_File_Path_And_Name = dr("Output Folder").ToString & "\" & output_File_Name
            output_Folder = dr("Output Folder").ToString
          End If

          Log_Message_Robust("Execute", "Run Date Set.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)
          Log_Message_Robust("Execute", "Data Object Created.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "data, DataTable object with name:: LORDATIX-GET_Execute_Data")

          ' A row without a template name gets an ERROR- file with a small fixed XML body, and no
          ' request is sent.
          If Not dr("Portlet_Name(.xml)").ToString = "" Then
            Dim data As String

            If m_Configuration.Call_Service = True Then
              ' The row is passed so its stamp and Param/Value columns can shape the request.
              data = Data_From_Service_Resource(dr("Portlet_Name(.xml)").ToString, output_Folder, dr)
              ' The stamp is stored in the same "yyyyMMdd HH.mm.ss.fff" pattern that ParseExact
              ' expects here and in LORDATIX_XML_Request. Changing one pattern without the others
              ' makes the next run throw. The row is stamped once the request, which reads the old
              ' stamp as its start time, has been answered, so a failed request still counts as a run.
              dr("Last_Run_Date") = Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString
              Log_Message_Robust("Execute", "Loaded Data Using Web Service.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "String Length Returned :: " & data.Length)
            Else
              Log_Message_Robust("Execute", "Loaded Data Using Sample Row.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "String Length Returned :: " & data.Length)
            End If

            If Not IsNothing(data) Then
              ' Records_Returned is set to the character length of the response string, not to a
              ' count of rows.
              m_Execution_Command.Records_Returned = data.Length

              If m_Execution_Command.Records_Returned > 0 Then
                ' Write_Settings saves m_Configuration when Call_Service is on. The row stamp
                ' above is already set by then, and This_Run_Date is moved to the save time, which
                ' later rows use as their window end.
                Write_Settings(belneDor_Core.Utility.XML.Create_Data_Table_From_XML_String(data, "row"))
                ' The response is upper-cased first, so "error" in any letter case marks it as a
                ' failure and it is saved under an ERROR- name.
                If InStr(data.ToUpper, "ERROR") > 0 Then
                  belneDor_Core.Utility.XML.Write_XML_To_Disk(output_Folder, "ERROR-" & output_File_Name, data)
                End If
                ' Data goes to the caller only when the response has no error text and the normal
                ' file was written. Otherwise the Else branch runs.
                If InStr(data.ToUpper, "ERROR") = 0 AndAlso belneDor_Core.Utility.XML.Write_XML_To_Disk(output_Folder, output_File_Name, data) = True Then
                  Select Case m_Execution_Command.Return_Data_As
                    Case Execution_Return_Type.XML
                      ' Read back from the file just written rather than taken from the response
                      ' string.
                      m_Execution_Command.Data_XML_String = belneDor_Core.Utility.XML.Read(output_File_Path_And_Name)
                      Log_Message_Robust("Execute", "Returning Data to Caller As XML.", belneDor_Core.Data.Logging.Log_Entry_Type.Information)
                    Case Execution_Return_Type.DataTable
                      ' Copy gives the caller a table detached from the one just parsed from the
                      ' "row" elements.
                      m_Execution_Command.Data_DataTable = belneDor_Core.Utility.XML.Create_Data_Table_From_XML_String(data, "row").Copy
                      Log_Message_Robust("Execute", "Returning Data to Caller As Data Table.", belneDor_Core.Data.Logging.Log_Entry_Type.Information)
                    Case Else
                      Log_Message_Robust("Execute", "NOT Returning Data to Caller.", belneDor_Core.Data.Logging.Log_Entry_Type.Information)
                  End Select
                Else
                  ' Reached for an error response or a failed write. The throw below leaves the
                  ' For Each, so later due rows wait for the next run, and the Catch logs the
                  ' message and appends it to Error_Message.
                  Select Case m_Execution_Command.Return_Data_As
                    Case Execution_Return_Type.XML
                      m_Execution_Command.Data_XML_String = ""
                    Case Execution_Return_Type.DataTable
                      m_Execution_Command.Data_DataTable = belneDor_Core.Utility.XML.Create_Data_Table_From_XML_String(data, "row").Copy
                  End Select
                  Log_Message_Robust("Execute", "No Records Returned.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "Records Returned :: 0")
                  Throw New Exception(My.Resources.Message_Web_Service_Returned_No_Data)
                End If
              End If
              data = Nothing
            Else
              Throw New Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)
            End If
          Else
            ' Chr(34) supplies the double quotes inside the XML declaration.
            belneDor_Core.Utility.XML.Write_XML_To_Disk(output_Folder, "ERROR-" & output_File_Name, "<?xml version=" + Chr(34) + "1.0" + Chr(34) + " standalone=" + Chr(34) + "True" + Chr(34) + "?>" + vbCrLf + "<ERROR> File doesn't exist. </ERROR>")
          End If
        End If
      Next

      Log_Message_Robust("Execute", "Connector Execution ends.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "Completed at :: " & Now.ToString)

    Catch ex As Exception
      Log_Message_Error_Operational("Execute", ex)
    Finally
      ' Cleared so that the next call, and any upload pass, must load settings fresh.
      m_Configuration = Nothing
    End Try

    Return m_Execution_Command
  End Function

  ''' <summary>
  ''' Posts each file in the upload folder to Service_URI and moves the source away. This keeps the
  ''' next pass from sending it again.
  ''' </summary>
  Private Shared Sub Execute_Upload()
    Try
      ' Log_Message writes even when Robust_Logging is off.
      Log_Message("LORDATIX-Get", "LORDATIX-PUT Connector Upload Execution begins.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "")

      Dim Error_Message As String = ""
      ' Loads its own settings; Execute reads them again after this returns.
      m_Configuration = Settings.Read(Error_Message)
      Dim data As String

      Dim input_File_Name As String = ""
      Dim input_File_Path_And_Name As String = ""
      Dim Filenames() As String
      Dim SOAP_Result As String = ""
      Dim output_File_Name As String = ""

      If Not m_Configuration.Upload_Folder = "" AndAlso My.Computer.FileSystem.DirectoryExists(m_Configuration.Upload_Folder) Then
        ' GetFiles lists only the top level, so the UPLOADED and ERRORS subfolders created below
        ' are never scanned.
        Filenames = Directory.GetFiles(m_Configuration.Upload_Folder & "\")
        For Each xmlFileName As String In Filenames
          ' Under Option Compare Text this also accepts ".XML" and other letter cases.
          If Right(xmlFileName, 4) = ".xml" Then
            ' Turns, for example, "orders.xml" into "orders-out-<stamp>.xml". That name is reused
            ' for the moved source and any error response, so the pair can be matched.
            output_File_Name = Replace(Path.GetFileName(xmlFileName), ".xml", "-out-" & Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString & ".xml")
            input_File_Path_And_Name = m_Configuration.Upload_Folder & "\" & output_File_Name
            Log_Message_Robust("Execute", "Run Date Set.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)
            If My.Computer.FileSystem.FileExists(xmlFileName) Then
              If m_Configuration.Call_Service = True Then

                ' The file's text is trimmed and posted as the request body.
                data = belneDor_Core.Web.Service.Post_XML_For_XML_Response(m_Configuration.Service_URI, m_Configuration.Username, My.Computer.FileSystem.ReadAllText(xmlFileName).Trim)

                Log_Message_Robust("Execute", "Loaded Data Using Web Service.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "String Length Returned :: " & data.Length)
              Else
                Log_Message_Robust("Execute", "Loaded Data Using Sample Row. NOT USED", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "String Length Returned :: " & data.Length)
              End If

              ' The reply is upper-cased first, so "error" in any case sends a file to ERRORS, like
              ' the InStr check in Execute.
              If Not IsNothing(data) AndAlso Not data.ToUpper.Contains("ERROR") Then
                ' Created on first use. A File.Move that throws, such as one whose target exists,
                ' goes to the outer Catch and ends the pass for the remaining files.
                If Not Directory.Exists(m_Configuration.Upload_Folder & "\" & "UPLOADED\") Then
                  Directory.CreateDirectory(m_Configuration.Upload_Folder & "\" & "UPLOADED\")
                End If
                File.Move(xmlFileName, m_Configuration.Upload_Folder & "\" & "UPLOADED\" & "SourceFile-" & output_File_Name)
                Log_Message_Robust("Execute", "Succeeded uploading file.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "File: " & xmlFileName)
              Else
                Log_Message_Robust("Execute", "Error Response, Moving source and response files to ERRORS", belneDor_Core.Data.Logging.Log_Entry_Type.Information)
                If Not Directory.Exists(m_Configuration.Upload_Folder & "\" & "ERRORS\") Then
                  Directory.CreateDirectory(m_Configuration.Upload_Folder & "\" & "ERRORS\")
                End If
                ' The response is stored as ERROR-Response-<name> beside the source, which is
                ' moved as ERROR-UploadAttempt-<name> with the same stamp.
                belneDor_Core.Utility.XML.Write_XML_To_Disk(m_Configuration.Upload_Folder & "\" & "ERRORS", "ERROR-Response-" & output_File_Name, data)
                File.Move(xmlFileName, m_Configuration.Upload_Folder & "\" & "ERRORS\" & "ERROR-UploadAttempt-" & output_File_Name)
              End If

            End If
            data = Nothing
          End If
        Next
      End If

      Log_Message_Robust("Execute", "Connector Execution ends.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "Completed at :: " & Now.ToString)

    Catch ex As Exception
      Log_Message_Error_Operational("Execute", ex)
    Finally
      ' Cleared here, which is why Execute must call Settings.Read after this pass.
      m_Configuration = Nothing
    End Try
  End Sub

  ''' <summary>
  ''' Fills a request template for one portlet row. The time window runs from the row's last stamp
  ''' to This_Run_Date, and both ends pass through the same UTC formatting helper.
  ''' </summary>
  Private Shared Function LORDATIX_XML_Request(ByVal XML_Request As String, ByVal dr As DataRow) As String
    Dim i As Integer = 1
    Dim Start_Of_Time_Frame As DateTime
    Dim End_Of_Time_Frame As DateTime

    If dr("Last_Run_Date").ToString = "0" OrElse dr("Last_Run_Date").ToString = "" Then
      ' Without a previous run ("0" or empty, as in Execute), the window starts one day before now.
      Start_Of_Time_Frame = Now.AddDays(-1).ToUniversalTime
    Else
      Start_Of_Time_Frame = DateTime.ParseExact(dr("Last_Run_Date").ToString, "yyyyMMdd HH.mm.ss.fff", Nothing)
    End If
    End_Of_Time_Frame = m_Execution_Command.This_Run_Date.ToUniversalTime

    ' Param1 to Param10 are substituted. Each ParamN text is replaced with ValueN before the
    ' fixed placeholders below, so a value that itself contains "{Username}" or similar is filled
    ' in as well.
    While i <= 10
      ' Every row must have columns Param1 to Param10 and Value1 to Value10, or the DataRow
      ' indexer throws. An empty ParamN is skipped. For example, Param3 "{Region}" with Value3
      ' "North" replaces every "{Region}" with "North".
      If Not dr("Param" & i).ToString = "" Then
        XML_Request = XML_Request.Replace(dr("Param" & i).ToString, dr("Value" & i).ToString)
      End If
      i = i + 1
    End While

    '  -- ValueX replacement requires  ParamX to be present as string 
    XML_Request = XML_Request.Replace("{Customer_Key}", m_Configuration.Customer_Key)
    XML_Request = XML_Request.Replace("{Start_Time}", belneDor_Core.Utility.Convert.Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff(Start_Of_Time_Frame))
    XML_Request = XML_Request.Replace("{End_Time}", belneDor_Core.Utility.Convert.Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff(End_Of_Time_Frame))
    XML_Request = XML_Request.Replace("{Username}", m_Configuration.Username)
    XML_Request = XML_Request.Replace("{Password}", m_Configuration.Password)
    XML_Request = XML_Request.Replace("{Company}", m_Configuration.Company)

    Return XML_Request
  End Function

  ''' <summary>
  ''' Same steps as Data_From_Service_Resource, except the template comes from a file named by
  ''' fileName.
  ''' </summary>
  Private Shared Function Data_From_Service(ByVal fileName As String, ByVal dr As Data.DataRow) As String
    Dim SOAP_Request As String = ""
    Dim XML_Request As String = ""
    Dim SOAP_Result As String = ""

    Try
      Log_Message_Robust("Data_From_Service", "Forming LORDATIX_XML_Request .", belneDor_Core.Data.Logging.Log_Entry_Type.Information)

      ' Templates are read from files in LORDATIX_Portlet_XML_Folder; Data_From_Service_Resource takes
      ' them from Portlets_Table instead.
      SOAP_Request = My.Computer.FileSystem.ReadAllText(m_Configuration.LORDATIX_Portlet_XML_Folder & "\" & fileName)

      XML_Request = LORDATIX_XML_Request(SOAP_Request, dr)

      Log_Message_Robust("Data_From_Service", "Formed LORDATIX_XML_Request.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "LORDATIX_XML_Request :: " & XML_Request)

      Log_Message_Robust("Data_From_Service", "Fetching LORDATIX_XML_Request.", belneDor_Core.Data.Logging.Log_Entry_Type.Information)

      SOAP_Result = belneDor_Core.Web.Service.Post_XML_For_XML_Response(m_Configuration.Service_URI, m_Configuration.Username, XML_Request.Trim)
      Log_Message_Robust("Data_From_Service", "Fetched LORDATIX_XML_Result.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "LORDATIX_XML_Result :: Returned")

      ' If the first response contains the resource trigger text, one more call is made through
      ' the timeout-safe variant and replaces the result; no later retry follows. A Nothing
      ' response makes Contains throw into the Catch, and Nothing is returned.
      If SOAP_Result.Contains(My.Resources.Config_Retry_Web_Service_Trigger) Then
        Log_Message_Robust("Data_From_Service", "Retrying LORDATIX_XML_Result.", belneDor_Core.Data.Logging.Log_Entry_Type.Information)
        SOAP_Result = belneDor_Core.Web.Service.Post_XML_For_XML_Response_Timeout_Safe(m_Configuration.Service_URI, SOAP_Result, m_Configuration.Username, m_Configuration.Password, "POST", "application/soap+xml;charset=UTF-8", "", 1000)
        Log_Message_Robust("Data_From_Service", "Fetched LORDATIX_XML_Result on Retry.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "LORDATIX_XML_Result :: Returned")
      End If

      Log_Message_Robust("Data_From_Service", "Creating Data Table", belneDor_Core.Data.Logging.Log_Entry_Type.Information)
      ' An exception at any step is only logged. The method then returns whatever SOAP_Result
      ' held: "" if reading or forming the request failed, or the raw response if it failed later.
      Clean_Up_UCT_Date_Issue(SOAP_Result)

    Catch ex As Exception
      Log_Message_Error_Operational("Data_From_Service", ex)
    End Try

    If IsNothing(SOAP_Result) Then Log_Message_Robust("Data_From_Service_LORDATIX-Get", "XML Response Empty", belneDor_Core.Data.Logging.Log_Entry_Type.Information)

    Return SOAP_Result
  End Function

  Private Shared Function Data_From_Service_Resource(ByVal ResourceName As String, ByVal OutputFolder As String, ByVal dr As Data.DataRow) As String
    Dim SOAP_Request As String = ""
    Dim XML_Request As String = ""
    Dim SOAP_Result As String = ""

    Try
      Log_Message_Robust("Data_From_Service", "Forming LORDATIX_XML_Request .", belneDor_Core.Data.Logging.Log_Entry_Type.Information)

      ' The loop does not stop at a match, so the last row with this Portlet_Name wins. With no
      ' match the template stays "" and an empty request is posted.
      For Each drPortlet As Data.DataRow In m_Configuration.Portlets_Table.Rows
        If drPortlet("Portlet_Name").ToString = ResourceName Then
          SOAP_Request = drPortlet("Portlet_XML").ToString
        End If
      Next

      XML_Request = LORDATIX_XML_Request(SOAP_Request, dr)

      Log_Message_Robust("Data_From_Service", "Formed LORDATIX_XML_Request.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "LORDATIX_XML_Request :: " & XML_Request)

      Log_Message_Robust("Data_From_Service", "Fetching LORDATIX_XML_Request.", belneDor_Core.Data.Logging.Log_Entry_Type.Information)

      SOAP_Result = belneDor_Core.Web.Service.Post_XML_For_XML_Response(m_Configuration.Service_URI, m_Configuration.Username, XML_Request.Trim)
      Log_Message_Robust("Data_From_Service", "Fetched LORDATIX_XML_Result.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "LORDATIX_XML_Result :: Returned")

      If SOAP_Result.Contains(My.Resources.Config_Retry_Web_Service_Trigger) Then
        Log_Message_Robust("Data_From_Service", "Retrying LORDATIX_XML_Result.", belneDor_Core.Data.Logging.Log_Entry_Type.Information)
        SOAP_Result = belneDor_Core.Web.Service.Post_XML_For_XML_Response_Timeout_Safe(m_Configuration.Service_URI, SOAP_Result, m_Configuration.Username, m_Configuration.Password, "POST", "application/soap+xml;charset=UTF-8", "", 1000)
        Log_Message_Robust("Data_From_Service", "Fetched LORDATIX_XML_Result on Retry.", belneDor_Core.Data.Logging.Log_Entry_Type.Information, "LORDATIX_XML_Result :: Returned")
      End If

      Log_Message_Robust("Data_From_Service", "Creating Data Table", belneDor_Core.Data.Logging.Log_Entry_Type.Information)
      Clean_Up_UCT_Date_Issue(SOAP_Result)

    Catch ex As Exception
      Log_Message_Error_Operational("Data_From_Service", ex)
    End Try

    If IsNothing(SOAP_Result) Then Log_Message_Robust("Data_From_Service_LORDATIX-Get", "XML Response Empty", belneDor_Core.Data.Logging.Log_Entry_Type.Information)

    Return SOAP_Result
  End Function

  Private Shared Function Data_From_Sample() As DataTable
    Dim Sample As DataTable = Nothing

    Try
      ' The setting's value itself is treated as XML text, then parsed for
      ' LORDATIX_GET_XML_RESPONSE_SAMPLE elements. Nothing is returned if parsing fails.
      Dim SOAP_Result As String = My.Settings.LORDATIX_Portlet_XML_Folder
      Clean_Up_UCT_Date_Issue(SOAP_Result)

      Sample = belneDor_Core.Utility.XML.Create_Data_Table_From_XML_String(SOAP_Result, "LORDATIX_GET_XML_RESPONSE_SAMPLE")
    Catch ex As Exception
      Log_Message_Error_Operational("Data_From_Sample", ex)
    End Try

    Return Sample
  End Function

  ''' <summary>
  ''' Removes the trailing Z only where it sits directly before these two closing tags, for example
  ''' "10:15:00Z&lt;/dateTime&gt;" becomes "10:15:00&lt;/dateTime&gt;". Other elements are left as
  ''' they are. ByRef rewrites the caller's variable, and a Nothing input throws.
  ''' </summary>
  Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)
    SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
    SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")
  End Sub
#End Region

#Region " Logging "
  ''' <summary>
  ''' Appends before logging, so the caller sees the message in Error_Message even if the log write
  ''' fails. The stack trace goes to the log only.
  ''' </summary>
  Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
    Append_Error_Message(Source_Sub, ex.Message)
    Log_Message(Source_Sub, ex.Message, belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational, ex.StackTrace)
  End Sub

  Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = belneDor_Core.Data.Logging.Log_Entry_Type.Undefined, Optional ByVal Additional_Data As String = "")
    ' Entries are dropped unless Robust_Logging is True.
    If Not m_Configuration.Robust_Logging = True Then Exit Sub

    Dim Log_File_Path_And_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key)
    belneDor_Core.Data.Logging.Write(Log_File_Path_And_Name, New belneDor_Core.Data.Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
  End Sub

  Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = belneDor_Core.Data.Logging.Log_Entry_Type.Undefined, Optional ByVal Additional_Data As String = "")
    Dim Log_File_Path_And_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key)
    ' Each entry is written as Error_Configuration with the True flag.
    belneDor_Core.Data.Logging.Write(Log_File_Path_And_Name, New belneDor_Core.Data.Logging.Log_Entry_Item(Name, Source_Sub, belneDor_Core.Data.Logging.Log_Entry_Type.Error_Configuration, True, Message, Additional_Data))
  End Sub

  Private Shared Sub Write_Settings(ByVal dt As DataTable)
    Dim Error_Message As String = ""

    Log_Message_Robust("Write_Settings", "Call_Service Value :: ", belneDor_Core.Data.Logging.Log_Entry_Type.Information, m_Configuration.Call_Service.ToString)

    ' With Call_Service off, nothing is saved and This_Run_Date is left unchanged.
    If m_Configuration.Call_Service Then
      m_Execution_Command.This_Run_Date = Date.Now
      m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
      Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", belneDor_Core.Data.Logging.Log_Entry_Type.Information, m_Configuration.Last_Run_Date.ToString)

      ' A failed save is only logged, so the run continues and the stamps remain in memory.
      If Not Settings.Save(m_Configuration, Error_Message) Then
        Log_Message("Write_Settings", "Settings Save Failed.", belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational)
      End If
    End If
  End Sub

#End Region

#Region " Communicate with Caller "
  Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)
    With m_Execution_Command
      ' Messages are joined with a line break, for example "Execute :: first" then
      ' "Data_From_Service :: second" on the next line.
      If .Error_Message.Length > 0 Then .Error_Message &= vbCrLf
      .Error_Message &= Error_Source & " :: " & Error_Message
    End With
  End Sub
#End Region

#End Region
End Class
