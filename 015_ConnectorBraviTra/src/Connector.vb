Imports System.IO
Imports System.Text
Imports System.Xml

Imports belneDor_Core
Imports belneDor_Scheduler_Service
Imports belneDor_Scheduler_Service.MyNamespace
Imports belneDor_Scheduler_Service.OTSWebSvcsService

Imports belneDor_Core.Data
Imports belneDor_Core.Scheduler
Imports belneDor_Core.Process.Execution
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates

Public Class Connector

#Region "Private Member Variables"
    ''' <summary>
    ''' These are shared between Execute calls in this process and read by the writer threads and
    ''' logging helpers. A new Execute replaces both while earlier writer threads may still be
    ''' running.
    ''' </summary>
    Private Shared m_Configuration As Settings.Configuration_Data
    Private Shared m_Execution_Command As Execution_Command
#End Region

    ''' <summary>
    ''' The constructor is private so the class is never instantiated; every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Connector INI File Members"

    ''' <summary>
    ''' Unique identifier of the Connector
    ''' </summary>
    Public Shared ReadOnly Property Key() As String
        Get
            Return My.Resources.Connector_Key
        End Get
    End Property

    ''' <summary>
    ''' Abbreviated version Connector Description
    ''' </summary>
    Public Shared ReadOnly Property Name() As String
        Get
            Return My.Resources.Connector_Name
        End Get
    End Property

    ''' <summary>
    ''' Detailed description (purpose) of the Connector
    ''' </summary>
    Public Shared ReadOnly Property Description() As String
        Get
            Return My.Resources.Connector_Description
        End Get
    End Property

    ''' <summary>
    ''' Receive or Transmit
    ''' </summary>
    Public Shared ReadOnly Property Access_Type() As String
        Get
            Return My.Resources.Connector_Access_Type
        End Get
    End Property

    ''' <summary>
    ''' Connector Data that can be used to populate the Scheduler Queue
    ''' </summary>
    Public Shared ReadOnly Property Connector_Data() As belneDor_Core.Scheduler.Queue.Connector_Data
        Get
            ' Return a Connector Data Item for this Connector
            Return New belneDor_Core.Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, DateTime.MinValue, "OK", 0)
        End Get
    End Property

#End Region


#Region "Connector Specific Section Methods"

    ''' <summary>
    ''' Called to initiate the presentation of the Connector Configuration Dialog
    ''' </summary>
    ''' <returns>Dialog Result from the Dialog Process</returns>
    ''' <remarks>Only called from Agent's External Connector Configuration functionality</remarks>
    Public Shared Function Display_Configuration_Dialog() As System.Windows.Forms.DialogResult

        Display_Configuration_Dialog = Windows.Forms.DialogResult.None

        Try
            'Display the configuration form
            Dim frmDialog As New Configuration()
            With frmDialog
                Display_Configuration_Dialog = .ShowDialog()
            End With         ' Configuration Dialog

        Catch ex As Exception
            ' Any exception while creating or showing the form returns Abort, so a failure can be
            ' told apart from the user cancelling.
            Display_Configuration_Dialog = Windows.Forms.DialogResult.Abort
        End Try

    End Function

    ''' <summary>
    ''' Clears the current Log of the Connector
    ''' </summary>
    ''' <returns>Success / Failure indicator</returns>
    ''' <remarks>Only called from Agent external configuration</remarks>
    Public Shared Function Clear_Log() As Boolean

        Dim strPath As String = Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key)

        'Clear the Log file 
        If Not IsNothing(Logging.Clear(strPath)) Then
            ' Success is judged only by Logging.Clear returning something other than Nothing.
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Provides a standard entry point for viewing the Connector Log File
    ''' </summary>
    ''' <returns>DataTable containing the Log Entries</returns>
    ''' <remarks>
    ''' Can only be called from the Local Agent via External Configuration functionality
    ''' </remarks>
    Public Shared Function View_Log() As DataTable
        Return Logging.Read(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
    End Function

#End Region


#Region "Connector Execution Code"

    ''' <summary>
    ''' This method represents the 'entry point' into the Connector.  
    ''' </summary>
    ''' <param name="Return_Data_As">Expected Return from the Connector</param>
    ''' <remarks>
    ''' As such, the executing 'Host' will spawn this Sub in a new thread and wait 
    ''' for return of specific properties from the Connector object using the call 
    ''' to Execute.
    ''' </remarks>
    Public Shared Function Execute(Return_Data_As As belneDor_Core.Process.Execution.Execution_Return_Type) As belneDor_Core.Process.Execution.Execution_Command

        Try

            ' This runs before Settings.Read, so whether it is written depends on the
            ' Robust_Logging value left in m_Configuration by the previous Execute in this
            ' process.
            Log_Message_Robust("Execute", "Connector Execution begins.", Data.Logging.Log_Entry_Type.Informational_Message, "Return_Data_As :: " & Return_Data_As.ToString)

            ' A new command is created each run; This_Run_Date and Records_Returned are set on it
            ' below.
            m_Execution_Command = New Execution_Command(Return_Data_As, True)

            Dim strErrorList As String = ""
            ' Initialize the In-Memory Settings
            m_Configuration = Settings.Read(strErrorList)

            ' Define This Run Date
            m_Execution_Command.This_Run_Date = Now

            ''Object Creation to pass data to the Service call
            Dim XML_Data As String = ""
            Dim XML_FileName As String = ""
            Dim Current_Last_Run_Date As String = ""
            Dim My_This_Run_Date As DateTime
            ' Next_Run_Date is never assigned, so it keeps DateTime.MinValue and the "< Now" test
            ' below always passes. Whether the service is called depends on Call_Service alone.
            Dim Next_Run_Date As DateTime

            ' A Last_Run_Date that prints as "0" or as blank is treated as never having run.
            If m_Configuration.Last_Run_Date.ToString = "0" Or m_Configuration.Last_Run_Date.ToString = "" Then
                My_This_Run_Date = DateTime.MinValue
            Else
                My_This_Run_Date = m_Execution_Command.This_Run_Date
            End If

            ''Process Data

            'Check dequeue option True/False
            If Next_Run_Date < Now AndAlso m_Configuration.Call_Service = True Then

                ' Persist the Execution Date to current so we can work with it
                m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date

                ' The name starts with a dot so each writer can prepend its type, as in "T.2.12.0"
                ' & ".yyyyMMdd HH.mm.ss.fff.xml". The millisecond part keeps file names from
                ' consecutive runs apart.
                XML_FileName = "." & Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString & ".xml"

                ' *** start get data from web service

                Log_Message_Robust("Execute", "Run Date Set.", Data.Logging.Log_Entry_Type.Informational_Message, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString())

                ' Process the Settings 
                If m_Configuration.Call_Service = True Then
                    Log_Message("BraviTra", "Calling Service", Data.Logging.Log_Entry_Type.Informational_Message)
                    ' Nothing comes back both when the service returns no transactions and when
                    ' the call fails. Either way this run ends in the catch below, and the saved
                    ' settings are left unchanged.
                    XML_Data = Data_From_Service_Resource(m_Configuration)
                    Log_Message_Robust(" Execute", " Loaded Data Using Web Service.", Data.Logging.Log_Entry_Type.Informational_Message, " String Length Returned::  " & Len(XML_Data))
                Else
                    XML_Data = Nothing
                    Log_Message_Robust("Execute", "Call_Service Is False", Data.Logging.Log_Entry_Type.Informational_Message, "String Length Returned :: 0")
                End If

                If Not IsNothing(XML_Data) Then

                    Dim ds As New DataSet

                    ' The DEBUG folder is created on every run that gets data, whether or not a
                    ' raw file is written.
                    If Not IO.Directory.Exists(m_Configuration.Output_Folder & "\" & "DEBUG") Then
                        IO.Directory.CreateDirectory(m_Configuration.Output_Folder & "\" & "DEBUG")
                    End If


                    ' write raw file

                    If XML_Data.Contains("T.3.02.0") Then
                        IO.File.WriteAllText(m_Configuration.Output_Folder & "\" & "DEBUG\" & "Raw_File_" & XML_FileName, XML_Data)
                    End If


                    ds = Utility.XML.Create_Data_Set_From_XML_String(XML_Data, "ct")

                    ' Records_Returned is the row count of the tran table. A payload with no tran
                    ' element leaves Tables("tran") as Nothing, and the run ends in the catch.
                    m_Execution_Command.Records_Returned = ds.Tables("tran").Rows.Count

                    ' Evaluate what to do next based on what we got from the web service

                    If m_Execution_Command.Records_Returned > 0 Then

                        ' This saves the last tran ID before the per-type files are written. The
                        ' next dequeue2 therefore starts after this batch even if a writer thread
                        ' below fails.
                        Write_Settings(Utility.XML.Create_Data_Table_From_XML_String(XML_Data, "tran"))
                        ' The writer threads get their own copies: XML_Data and m_Configuration are
                        ' cleared below while the threads may still be starting.
                        Dim Writer_Data As String = XML_Data
                        Dim Writer_Folder As String = m_Configuration.Output_Folder

                        ' check to see if xml data has an error tag. if so, send it to a separate directory.
                        If InStr(XML_Data.ToUpper, "ERROR", CompareMethod.Text) > 0 Then
                            Utility.XML.Write_XML_To_Disk(m_Configuration.Output_Folder & "\" & "ERRORS", "ERROR-" & XML_FileName, XML_Data)
                        End If

                        If InStr(XML_Data, "T.2.12.0", CompareMethod.Text) > 0 Then
                            Log_Message_Robust("BraviTra", "Begin Thread T.2.12.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                            ' Each message type gets its own background thread, and each thread
                            ' parses the payload into its own DataSet, so no tables are shared
                            ' between threads. Execute does not wait for them, so the command can
                            ' be returned to the host before the files exist. Errors from these
                            ' threads may be appended to it after that. Background threads stop
                            ' when the process exits, which leaves their file unwritten.
                            Dim t = New Threading.Thread(Sub() call_fix_t2120(Writer_Data, XML_FileName, Writer_Folder))
                            t.IsBackground = True
                            t.Start()
                            ' This is logged as soon as the thread starts, not when its file is
                            ' written.
                            Log_Message_Robust("BraviTra", "Return From Thread T.2.12.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                        End If

                        If InStr(XML_Data, "T.2.06.0", CompareMethod.Text) > 0 Then
                            Log_Message_Robust("BraviTra", "Begin Thread T.2.06.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                            Dim t = New Threading.Thread(Sub() call_fix_t2060(Writer_Data, XML_FileName, Writer_Folder))
                            t.IsBackground = True
                            t.Start()

                            Log_Message_Robust("BraviTra", "Return From Thread T.2.12.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                        End If

                        If InStr(XML_Data, "T.3.04.0", CompareMethod.Text) > 0 Then
                            Log_Message_Robust("BraviTra", "Begin Thread T.3.04.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                            Dim t = New Threading.Thread(Sub() call_fix_t3040(Writer_Data, XML_FileName, Writer_Folder))
                            t.IsBackground = True
                            t.Start()
                            Log_Message_Robust("BraviTra", "Return From Thread T.3.04.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                        End If

                        If InStr(XML_Data, "T.2.05.0", CompareMethod.Text) > 0 Then
                            Log_Message_Robust("BraviTra", "Begin Thread T.2.05.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                            Dim t = New Threading.Thread(Sub() call_fix_t2050(Writer_Data, XML_FileName, Writer_Folder))
                            t.IsBackground = True
                            t.Start()
                            Log_Message_Robust("BraviTra", "Return From  Thread T.2.05.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                        End If

                        If InStr(XML_Data, "T.4.01.0", CompareMethod.Text) > 0 Then
                            Log_Message_Robust("BraviTra", "Begin Thread T.4.01.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                            Dim t = New Threading.Thread(Sub() call_fix_t4010(Writer_Data, XML_FileName, Writer_Folder))
                            t.IsBackground = True
                            t.Start()
                            Log_Message_Robust("BraviTra", "Return From  Thread T.4.01.0 write", Data.Logging.Log_Entry_Type.Informational_Message, "")
                        End If

                    End If

                    XML_Data = Nothing
                    ds = Nothing

                Else

                    Throw New Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)

                End If

            Else

                'If file doesn't exist, save the error file
                Utility.XML.Write_XML_To_Disk(m_Configuration.Output_Folder & "\" & "ERRORS", "ERROR-" & Format(Now, "yyyyMMdd HH.mm.ss.fff").ToString, "<?xml version=""1.0"" standalone=""True""?>" & vbCrLf & "<ERROR> File doesn't exist. </ERROR>")

            End If

            Log_Message_Robust("Execute", "Connector Execution ends.", Data.Logging.Log_Entry_Type.Informational_Message, "Completed at :: " & Now.ToString)

            ' ***end get data from web service

        Catch ex As Exception


            ' Failures are reported through the returned command's Error_Message and the log
            ' rather than thrown to the host.
            Log_Message_Error_Operational("BraviTra::Execute", ex)

        End Try

        ' The command is returned on success and failure alike.
        Return m_Execution_Command  'This is the only thing that gets passed back to the 'Caller'

    End Function


#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Splits the XML Input at return the first section that matches the Block_To_Return value
    ''' </summary>
    Private Shared Function XML_Block_To_Return(ByVal Input As String, ByVal Block_To_Return As String) As String

        ' The result always starts with an XML declaration and <tranBlock> and ends with exactly
        ' one </tranBlock>. For example, "<tranBlock><tran id=1>A</tran><tran
        ' id=2>X</tran></tranBlock>" with Block_To_Return "X" splits into "<tranBlock>",
        ' "id=1>A</tran>" and "id=2>X</tran>". It returns the declaration followed by
        ' "<tranBlock><tran id=2>X</tran></tranBlock>".
        Dim xmlOpen As String = "<?xml version=""1.0"" encoding=""UTF-8""?><tranBlock>"
        Dim xmlClose As String = "</tranBlock>"
        Dim strOpeningTag As String = "<tran "

        ' Create the closing tag issue

        Input = Input.Replace(xmlClose, "")

        ' Get the sections on transaction down.
        Dim strRawTran() As String = Split(Input, "<tran ", , CompareMethod.Text)

        ' Pull Out Transaction Sections that have to be passed through.
        For Each rawTransaction As String In strRawTran
            ' This is a case-insensitive substring match on the whole piece, attributes included.
            ' The text before the first "<tran " is also a piece, and it is kept if it happens to
            ' contain the value.
            If InStr(rawTransaction, Block_To_Return, CompareMethod.Text) > 0 Then
                xmlOpen = xmlOpen & strOpeningTag & rawTransaction
            End If
        Next

        'Clean up erroneous closing tag that might have gotten duplicated.
        xmlOpen = xmlOpen.Replace(xmlClose, "")

        'Add in the closing tag
        xmlOpen = xmlOpen & xmlClose

        Return xmlOpen

    End Function

    ''' <summary>
    ''' This returns the dequeue2 payload as text. It returns Nothing when the service returns no
    ''' transactions or when any step fails, and failures are only logged as warnings. Callers
    ''' cannot tell the two cases apart.
    ''' </summary>
    Shared Function Data_From_Service_Resource(m_Configuration As Settings.Configuration_Data) As String


        Try

            ' Create the Service Wrapper
            Dim Client As New OTSWebSvcsService.OTSWebSvcsClient

            Log_Message("BraviTra", "Attempting to bind certificate", Data.Logging.Log_Entry_Type.Informational_Message)
            ' The service certificate is built from the embedded resource bytes, not read from a
            ' certificate store.
            Client.ClientCredentials.ServiceCertificate.DefaultCertificate =
                New X509Certificate2(My.Resources.Alderex_OTSWebsvcs)

            Log_Message("BraviTra", "Adding Credentials", Data.Logging.Log_Entry_Type.Informational_Message)
            ' The transport user name is Username@Company; for example, Username "u1" and Company
            ' "c1" give "u1@c1". The SOAP header below carries the same values as separate fields.
            Client.ClientCredentials.UserName.UserName = m_Configuration.Username & "@" & m_Configuration.Company
            Client.ClientCredentials.UserName.Password = m_Configuration.Password


            ' Add Soap Credentials to the Service Headers
            Using (New OperationContextScope(Client.InnerChannel))

                ' Headers added to OperationContext.Current apply only to calls made while this
                ' scope is open, so dequeue2 must stay inside the Using block.
                Dim SoapHeader As New MyNamespace.Alderex_SOAP_SecurityHeader

                SoapHeader.Username = m_Configuration.Username
                SoapHeader.Company = m_Configuration.Company
                SoapHeader.Password = m_Configuration.Password

                OperationContext.Current.OutgoingMessageHeaders.Add(SoapHeader)

                ' Create a return object
                Dim objTransactionBlock2 As New TransactionBlock2

                ' Last_Transaction_ID makes the service return transactions after that ID.
                ' Write_Settings advances it after a batch with rows.
                objTransactionBlock2 = Client.dequeue2(m_Configuration.User_Reference_ID, m_Configuration.Last_Transaction_ID)


                Dim dequeue2_Result As String

                ' An empty byte array yields Nothing rather than an empty string.
                If objTransactionBlock2.transactions.Count > 0 Then

                    ' Convert the Result to a string
                    dequeue2_Result = Text.Encoding.ASCII.GetString(objTransactionBlock2.transactions)
                Else
                    dequeue2_Result = Nothing
                End If
                Log_Message("BraviTra", "Executed dequeue2 action", Data.Logging.Log_Entry_Type.Informational_Message)

                Return dequeue2_Result
            End Using

        Catch ex As Exception

            ' Handle any errors that may have occured invoking the web-service
            ' NOTE:  These will most likely be:
            '   System.Net.WebExceptionStatus.ProtocolError = System.UNauthorized (401) - Credentials aren't passed or are invalid properly 
            '   System.Net.WebExceptionStatus.SendFailure

            Log_Message("BraviTra", "BraviTra::Connector::Data_From_Service_Resource" & ex.Message, Data.Logging.Log_Entry_Type.Process_Warning)

        End Try

    End Function

    Public Shared Sub call_fix_t4010(data As String, output_FileName As String, output_Path As String)
        Log_Message_Robust("BraviTra::fix_t4010", "creating t4010 file", Logging.Log_Entry_Type.Informational_Message, "")
        If Not IO.Directory.Exists(output_Path & "\" & "T.4.01.0") Then
            IO.Directory.CreateDirectory(output_Path & "\" & "T.4.01.0")
        End If
        Try

            Dim selected_datasets As DataSet
            Dim selected_datatable As DataTable
            Dim current_t4010v0Id As String
            Dim output_dr As DataRow
            Dim t4010v0_tran_Id As Integer
            Dim output_xml_data As String

            ' create the dataset
            selected_datasets = Utility.XML.Create_Data_Set_From_XML_String(data, "ds")


            ' create the output datatable schema
            selected_datatable = New DataTable("XML_Out")
            selected_datatable.Columns.Add("EventTS", GetType(String))

            ' rename columns
            '
            selected_datasets.Tables("equipment").Columns("ID").ColumnName = "Equip_ID"
            ' Both equipment and tran have an ID column. Renaming them to Equip_ID and
            ' Source_Tran_ID keeps both values in the flat output row instead of one overwriting
            ' the other. The new names must match the output columns added below.
            selected_datasets.Tables("tran").Columns("ID").ColumnName = "Source_Tran_ID"
            ' end rename columns

            ' Create columns for ouptput table, this establishes the column order and the columns that get outputed
            selected_datatable.Columns.Add("T.4.01.0_Id", GetType(String))
            selected_datatable.Columns.Add("driverID", GetType(String))
            selected_datatable.Columns.Add("posType", GetType(String))
            selected_datatable.Columns.Add("ignitionStatus", GetType(String))
            selected_datatable.Columns.Add("tripStatus", GetType(String))
            selected_datatable.Columns.Add("dataStartTS", GetType(String))
            selected_datatable.Columns.Add("dataEndTS", GetType(String))
            selected_datatable.Columns.Add("driveTime", GetType(String))
            selected_datatable.Columns.Add("engineTime", GetType(String))
            selected_datatable.Columns.Add("moveTime", GetType(String))
            selected_datatable.Columns.Add("intertripIdleTime", GetType(String))
            selected_datatable.Columns.Add("shortIdleTime", GetType(String))
            selected_datatable.Columns.Add("overRPMTime", GetType(String))
            selected_datatable.Columns.Add("overRPMCount", GetType(String))
            selected_datatable.Columns.Add("overRPMMax", GetType(String))
            selected_datatable.Columns.Add("overSpdTime", GetType(String))
            selected_datatable.Columns.Add("overSpdCount", GetType(String))
            selected_datatable.Columns.Add("overSpdMax", GetType(String))
            selected_datatable.Columns.Add("excessSpdTime", GetType(String))
            selected_datatable.Columns.Add("totalFuelUsed", GetType(String))
            selected_datatable.Columns.Add("idleFuelUsed", GetType(String))
            selected_datatable.Columns.Add("parkIdleFuelUsed", GetType(String))
            selected_datatable.Columns.Add("faultFlag", GetType(String))
            selected_datatable.Columns.Add("registeredDriver", GetType(String))
            selected_datatable.Columns.Add("ptoFuel", GetType(String))
            selected_datatable.Columns.Add("cruiseCtrlTime", GetType(String))
            selected_datatable.Columns.Add("topGearTime", GetType(String))
            selected_datatable.Columns.Add("gearDataSource", GetType(String))
            selected_datatable.Columns.Add("spdRpmTimes", GetType(String))
            selected_datatable.Columns.Add("dataEndOdometer", GetType(String))
            selected_datatable.Columns.Add("dataEndOdometerTS", GetType(String))
            selected_datatable.Columns.Add("fuelSource", GetType(String))
            selected_datatable.Columns.Add("tran_Id", GetType(String))
            selected_datatable.Columns.Add("Equip_ID", GetType(String))
            selected_datatable.Columns.Add("equipType", GetType(String))
            selected_datatable.Columns.Add("unitAddress", GetType(String))
            selected_datatable.Columns.Add("mobileType", GetType(String))
            selected_datatable.Columns.Add("VIN", GetType(String))
            selected_datatable.Columns.Add("Source_Tran_ID", GetType(String))
            selected_datatable.Columns.Add("companyID", GetType(String))
            selected_datatable.Columns.Add("auxID", GetType(String))
            selected_datatable.Columns.Add("lon", GetType(String))
            selected_datatable.Columns.Add("lat", GetType(String))
            selected_datatable.Columns.Add("posTS", GetType(String))
            selected_datatable.Columns.Add("postal", GetType(String))
            selected_datatable.Columns.Add("country", GetType(String))
            selected_datatable.Columns.Add("stateProv", GetType(String))
            selected_datatable.Columns.Add("city", GetType(String))
            selected_datatable.Columns.Add("direction", GetType(String))
            selected_datatable.Columns.Add("distance", GetType(String))
            selected_datatable.Columns.Add("placeType", GetType(String))
            ' These are placeholder key columns. The shared position, equipment and proximity
            ' tables carry a "<type>_Id" column for each message type they are nested under.
            ' Copying a row fails if the output table lacks any of its columns, so these are added
            ' to let the copy succeed and are removed before writing.
            selected_datatable.Columns.Add("T.3.04.0_Id")
            selected_datatable.Columns.Add("T.2.12.0_Id")
            selected_datatable.Columns.Add("T.2.06.0_Id")
            selected_datatable.Columns.Add("T.2.05.0_Id")

            With selected_datasets

                ' Loop through the T.4.01.0 table(s) to pick up the T.4.01 packet information
                '
                For Each t4010v0_row In selected_datasets.Tables("T.4.01.0").Rows  'Loop through each record in T.4.01.0
                    ' The key is kept as a string only to be concatenated into the Select filters.
                    ' A DBNull tran_Id makes the Integer conversion on the next line throw.
                    current_t4010v0Id = t4010v0_row("T.4.01.0_Id")  'Read a Key value used to locate the row in dataset rows
                    t4010v0_tran_Id = t4010v0_row("tran_Id")        'Read a Key value used to locate the row in dataset rows    
                    ' This adds an empty row. Every assignment below reaches it through Rows.Count
                    ' - 1, so no other row may be added in between.
                    selected_datatable.Rows.Add() 'Creates a row in the data table to be writen
                    ' loop through the T.4.01.0 table
                    '
                    For Each t4010v0_column In t4010v0_row.table.Columns
                        ' Every column of a copied source row must also exist in
                        ' selected_datatable. An unknown column throws, the catch below logs it,
                        ' and no T.4.01.0 file is written for this run. Copies run in the order
                        ' T.4.01.0, position, tran, equipment, proximity, so a column name found
                        ' in several tables ends with the value from the last one.
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(t4010v0_column.columnname) = t4010v0_row(t4010v0_column.columnname).ToString
                    Next
                    ' get and loop through the position table
                    '
                    output_dr = selected_datasets.Tables("position").Select("[T.4.01.0_Id]=" & current_t4010v0Id)(0)
                    ' The Select just above takes the first position row whose key matches; the
                    ' brackets are needed because the column name contains dots. If nothing
                    ' matches, (0) throws and the whole file is abandoned, not just this record.
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next
                    ' get and loop through the tran table
                    '
                    output_dr = selected_datasets.Tables("tran").Select("tran_Id=" & t4010v0_tran_Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the equipment table
                    '
                    output_dr = selected_datasets.Tables("equipment").Select("[T.4.01.0_Id]=" & current_t4010v0Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through proximity table
                    '
                    output_dr = selected_datasets.Tables("proximity").Select("[T.4.01.0_Id]=" & current_t4010v0Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                Next

            End With

            ' remove unwanted columns
            If selected_datatable.Columns.Contains("T.3.04.0_Id") Then selected_datatable.Columns.Remove("T.3.04.0_Id")
            If selected_datatable.Columns.Contains("T.2.12.0_Id") Then selected_datatable.Columns.Remove("T.2.12.0_Id")
            If selected_datatable.Columns.Contains("T.2.06.0_Id") Then selected_datatable.Columns.Remove("T.2.06.0_Id")
            If selected_datatable.Columns.Contains("T.2.05.0_Id") Then selected_datatable.Columns.Remove("T.2.05.0_Id")

            ' accept changes on the datatable
            selected_datatable.AcceptChanges()

            ' write out the xml

            output_xml_data = "<T.4.01.0>"

            For Each output_row In selected_datatable.Rows
                output_xml_data = output_xml_data & "<XML_Out>"
                For Each col In selected_datatable.Columns
                    output_xml_data = output_xml_data & "<" & col.columnname & ">" & System.Security.SecurityElement.Escape(output_row(col.columnname).ToString) & "</" & col.columnname & ">"
                Next

                ' The opening tag is the literal "<XML_Out>", while the closing tag comes from
                ' TableName. The two only match while the table is created as "XML_Out".
                output_xml_data = output_xml_data & "</" & selected_datatable.TableName & ">"
            Next

            output_xml_data = output_xml_data & "</T.4.01.0>"
            ' output_FileName already starts with a dot, so the file becomes
            ' T.4.01.0\T.4.01.0.<timestamp>.xml under the output folder.
            IO.File.WriteAllText(output_Path & "\" & "T.4.01.0\" & "T.4.01.0" & output_FileName, output_xml_data)

        Catch ex As Exception


            Log_Message_Error_Operational("BraviTra::fix_t4010", ex)

        End Try

    End Sub

    ''' <summary>
    ''' This builds one T.2.12.0 record per T.2.12.0 row by joining equipment, position and tran.
    ''' There is no proximity join, so this file has no proximity columns. A lookup with no match
    ''' abandons the whole file.
    ''' </summary>
    Public Shared Sub call_fix_t2120(data As String, output_FileName As String, output_Path As String)
        If Not IO.Directory.Exists(output_Path & "\" & "T.2.12.0") Then
            IO.Directory.CreateDirectory(output_Path & "\" & "T.2.12.0")
        End If
        Log_Message_Robust("BraviTra::fix_t2120", "creating t2120 file", Logging.Log_Entry_Type.Informational_Message, "")

        Try

            Dim selected_datasets As DataSet
            Dim selected_datatable As DataTable
            Dim current_t2120v0Id As String
            Dim current_EventTS As String
            Dim output_dr As DataRow
            Dim output_xml_data As String

            ' create the dataset
            selected_datasets = Utility.XML.Create_Data_Set_From_XML_String(data, "ds")

            ' create the output datatable schema
            selected_datatable = New DataTable("XML_Out")
            selected_datatable.Columns.Add("EventTS", GetType(String))
            selected_datatable.Columns.Add("Equip_ID", GetType(String))
            selected_datatable.Columns.Add("equipType", GetType(String))
            selected_datatable.Columns.Add("unitAddress", GetType(String))
            selected_datatable.Columns.Add("mobileType", GetType(String))
            selected_datatable.Columns.Add("VIN", GetType(String))
            selected_datatable.Columns.Add("T.2.12.0_Id", GetType(String))
            selected_datatable.Columns.Add("tran_Id", GetType(String))
            selected_datatable.Columns.Add("Source_Tran_ID", GetType(String))
            selected_datatable.Columns.Add("companyID", GetType(String))
            selected_datatable.Columns.Add("auxID", GetType(String))
            selected_datatable.Columns.Add("lon", GetType(String))
            selected_datatable.Columns.Add("lat", GetType(String))
            selected_datatable.Columns.Add("posTS", GetType(String))
            selected_datatable.Columns.Add("driverID", GetType(String))
            selected_datatable.Columns.Add("posType", GetType(String))
            selected_datatable.Columns.Add("ignitionStatus", GetType(String))
            selected_datatable.Columns.Add("speed", GetType(String))
            selected_datatable.Columns.Add("heading", GetType(String))
            selected_datatable.Columns.Add("odometer", GetType(String))
            selected_datatable.Columns.Add("T.3.04.0_Id")
            selected_datatable.Columns.Add("T.2.06.0_Id")
            selected_datatable.Columns.Add("T.2.05.0_Id")
            selected_datatable.Columns.Add("T.4.01.0_Id")
            ' The renames come after the schema but must stay ahead of the loop, because the
            ' copies from equipment and tran rely on the new names.
            selected_datasets.Tables("equipment").Columns("ID").ColumnName = "Equip_ID"
            selected_datasets.Tables("tran").Columns("ID").ColumnName = "Source_Tran_ID"

            ' Loop through the T.2.12.0 table(s) to pick up the T.2.12 packet information
            '

            With selected_datasets
                For Each t2120v0_row In selected_datasets.Tables("T.2.12.0").Rows  'Loop through each record in T.2.12.0
                    current_t2120v0Id = t2120v0_row("T.2.12.0_ID").ToString  'Read a Key value used to locate the row in dataset rows
                    current_EventTS = t2120v0_row("EventTS").ToString  'Read a Key value used to locate the row in dataset rows    

                    selected_datatable.Rows.Add() 'Creates a row in the data table to be writen
                    ' DataTable column lookup by name is case-insensitive, so "T.2.12.0_ID" writes
                    ' into the "T.2.12.0_Id" column.
                    selected_datatable.Rows(selected_datatable.Rows.Count - 1)("T.2.12.0_ID") = current_t2120v0Id
                    selected_datatable.Rows(selected_datatable.Rows.Count - 1)("EventTS") = current_EventTS

                    ' loop through the T.2.12.0 table
                    '
                    For Each t2120v0_column In t2120v0_row.table.columns
                        ' This skips the key and timestamp set explicitly above, and also tran_Id,
                        ' which is filled from the tran row copied last.
                        If t2120v0_column.columnname <> "T.2.12.0_Id" AndAlso t2120v0_column.columnname <> "eventTS" AndAlso t2120v0_column.columnname <> "tran_Id" Then
                            selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(t2120v0_column.columnname) = t2120v0_row(t2120v0_column.columnname).ToString
                        End If
                    Next
                    ' get and loop through the T.2.12.0 equipment table
                    '
                    output_dr = selected_datasets.Tables("equipment").Select("[T.2.12.0_Id]=" & current_t2120v0Id, Nothing, DataViewRowState.CurrentRows)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next
                    ' get and loop through the T.2.12.0 position table
                    '
                    output_dr = selected_datasets.Tables("position").Select("[T.2.12.0_Id]=" & current_t2120v0Id, Nothing, DataViewRowState.CurrentRows)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the tran table
                    '
                    output_dr = selected_datasets.Tables("tran").Select("[tran_id]=" & t2120v0_row("tran_ID"), Nothing, DataViewRowState.CurrentRows)(0)
                    ' The tran row is copied last, so its values win for any column name it shares
                    ' with the tables above.
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                Next

            End With
            'remove unwanted columns
            If selected_datatable.Columns.Contains("T.3.04.0_Id") Then selected_datatable.Columns.Remove("T.3.04.0_Id")
            If selected_datatable.Columns.Contains("T.2.06.0_Id") Then selected_datatable.Columns.Remove("T.2.06.0_Id")
            If selected_datatable.Columns.Contains("T.2.05.0_Id") Then selected_datatable.Columns.Remove("T.2.05.0_Id")
            If selected_datatable.Columns.Contains("T.4.01.0_Id") Then selected_datatable.Columns.Remove("T.4.01.0_Id")

            ' accept changes on the datatable
            selected_datatable.AcceptChanges()

            ' write out the xml

            output_xml_data = "<T.2.12.0>"

            For Each output_row In selected_datatable.Rows
                output_xml_data = output_xml_data & "<XML_Out>"
                For Each col In selected_datatable.Columns
                    output_xml_data = output_xml_data & "<" & col.columnname & ">" & System.Security.SecurityElement.Escape(output_row(col.columnname).ToString) & "</" & col.columnname & ">"
                Next

                output_xml_data = output_xml_data & "</" & selected_datatable.TableName & ">"
            Next

            output_xml_data = output_xml_data & "</T.2.12.0>"

            IO.File.WriteAllText(output_Path & "\" & "T.2.12.0\" & "T.2.12.0" & output_FileName, output_xml_data)

        Catch ex As Exception


            Log_Message_Error_Operational("BraviTra::fix_t2120", ex)

        End Try

    End Sub

    ''' <summary>
    ''' This builds one T.2.06.0 record per T.2.06.0 row, joined to position, tran, equipment and
    ''' proximity in that order. A lookup with no match in any of them abandons the whole file.
    ''' </summary>
    Public Shared Sub call_fix_t2060(data As String, output_FileName As String, output_Path As String)
        If Not IO.Directory.Exists(output_Path & "\" & "T.2.06.0") Then
            IO.Directory.CreateDirectory(output_Path & "\" & "T.2.06.0")
        End If
        Log_Message_Robust("BraviTra::fix_t2060", "creating t2060 file", Logging.Log_Entry_Type.Informational_Message, "")
        Try

            Dim selected_datasets As DataSet
            Dim selected_datatable As DataTable
            Dim current_t2060Id As String
            Dim output_dr As DataRow
            Dim t2060_tran_ID As Integer
            Dim output_xml_data As String

            ' create the dataset
            selected_datasets = Utility.XML.Create_Data_Set_From_XML_String(data, "ds")


            ' create the output datatable schema
            selected_datatable = New DataTable("XML_Out")
            selected_datatable.Columns.Add("EventTS", GetType(String))

            ' rename columns
            '
            selected_datasets.Tables("equipment").Columns("ID").ColumnName = "Equip_ID"
            selected_datasets.Tables("tran").Columns("ID").ColumnName = "Source_Tran_ID"
            ' end rename columns

            ' Create columns for ouptput table, this establishes the column order and the columns that get outputed
            selected_datatable.Columns.Add("T.2.06.0_Id", GetType(String))
            selected_datatable.Columns.Add("driverID", GetType(String))
            selected_datatable.Columns.Add("posType", GetType(String))
            selected_datatable.Columns.Add("ignitionStatus", GetType(String))
            selected_datatable.Columns.Add("tripStatus", GetType(String))
            selected_datatable.Columns.Add("ltdDistance", GetType(String))
            selected_datatable.Columns.Add("speed", GetType(String))
            selected_datatable.Columns.Add("heading", GetType(String))
            selected_datatable.Columns.Add("odometer", GetType(String))
            selected_datatable.Columns.Add("tran_Id", GetType(String))
            selected_datatable.Columns.Add("Equip_ID", GetType(String))
            selected_datatable.Columns.Add("equipType", GetType(String))
            selected_datatable.Columns.Add("unitAddress", GetType(String))
            selected_datatable.Columns.Add("mobileType", GetType(String))
            selected_datatable.Columns.Add("VIN", GetType(String))
            selected_datatable.Columns.Add("Source_Tran_ID", GetType(String))
            selected_datatable.Columns.Add("companyID", GetType(String))
            selected_datatable.Columns.Add("auxID", GetType(String))
            selected_datatable.Columns.Add("lon", GetType(String))
            selected_datatable.Columns.Add("lat", GetType(String))
            selected_datatable.Columns.Add("posTS", GetType(String))
            selected_datatable.Columns.Add("postal", GetType(String))
            selected_datatable.Columns.Add("country", GetType(String))
            selected_datatable.Columns.Add("stateProv", GetType(String))
            selected_datatable.Columns.Add("city", GetType(String))
            selected_datatable.Columns.Add("direction", GetType(String))
            selected_datatable.Columns.Add("distance", GetType(String))
            selected_datatable.Columns.Add("placeType", GetType(String))
            selected_datatable.Columns.Add("T.3.04.0_Id")
            selected_datatable.Columns.Add("T.2.12.0_Id")
            selected_datatable.Columns.Add("T.2.05.0_Id")
            selected_datatable.Columns.Add("T.4.01.0_Id")

            ' Loop through the T.2.06.0 table(s) to pick up the T.2.06 packet information
            '
            With selected_datasets

                For Each t2060_row In selected_datasets.Tables("T.2.06.0").Rows  'Loop through each record in T.2.06.0
                    current_t2060Id = t2060_row("T.2.06.0_Id")  'Read a Key value used to locate the row in dataset rows
                    t2060_tran_ID = t2060_row("tran_Id")        'Read a Key value used to locate the row in dataset rows    
                    selected_datatable.Rows.Add() 'Creates a row in the data table to be writen


                    ' loop through the T.2.06.0 table
                    '
                    For Each t2060_column In t2060_row.table.Columns
                        ' As in the other writers, every column copied from a source row must
                        ' exist in the output schema, or the copy throws and no file is written.
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(t2060_column.columnname) = t2060_row(t2060_column.columnname).ToString
                    Next

                    ' get and loop through the position table
                    '
                    output_dr = selected_datasets.Tables("position").Select("[T.2.06.0_Id]=" & current_t2060Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the tran table
                    '
                    output_dr = selected_datasets.Tables("tran").Select("tran_Id=" & t2060_tran_ID)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the equipment table
                    '
                    output_dr = selected_datasets.Tables("equipment").Select("[T.2.06.0_Id]=" & current_t2060Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the T.2.06.0 proximity table
                    '
                    output_dr = selected_datasets.Tables("proximity").Select("[T.2.06.0_Id]=" & current_t2060Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                Next

            End With

            ' remove unwanted columns
            If selected_datatable.Columns.Contains("T.3.04.0_Id") Then selected_datatable.Columns.Remove("T.3.04.0_Id")
            If selected_datatable.Columns.Contains("T.2.12.0_Id") Then selected_datatable.Columns.Remove("T.2.12.0_Id")
            If selected_datatable.Columns.Contains("T.2.05.0_Id") Then selected_datatable.Columns.Remove("T.2.05.0_Id")
            If selected_datatable.Columns.Contains("T.4.01.0_Id") Then selected_datatable.Columns.Remove("T.4.01.0_Id")
            ' accept changes on the datatable
            selected_datatable.AcceptChanges()

            ' write out the xml

            output_xml_data = "<T.2.06.0>"

            For Each output_row In selected_datatable.Rows
                output_xml_data = output_xml_data & "<XML_Out>"
                For Each col In selected_datatable.Columns
                    output_xml_data = output_xml_data & "<" & col.columnname & ">" & System.Security.SecurityElement.Escape(output_row(col.columnname).ToString) & "</" & col.columnname & ">"
                Next

                output_xml_data = output_xml_data & "</" & selected_datatable.TableName & ">"
            Next

            output_xml_data = output_xml_data & "</T.2.06.0>"


            IO.File.WriteAllText(output_Path & "\" & "T.2.06.0\" & "T.2.06.0" & output_FileName, output_xml_data)

        Catch ex As Exception

            Log_Message_Error_Operational("BraviTra::fix_t2060", ex)

        End Try

    End Sub



    Public Shared Sub call_fix_t3040(data As String, output_FileName As String, output_Path As String)
        If Not IO.Directory.Exists(output_Path & "\" & "T.3.04.0") Then
            IO.Directory.CreateDirectory(output_Path & "\" & "T.3.04.0")
        End If
        Log_Message_Robust("BraviTra::fix_t3040", "creating t3040 file", Logging.Log_Entry_Type.Informational_Message, "")
        Try

            Dim selected_datasets As DataSet
            Dim selected_datatable As DataTable
            Dim current_t3040Id As String
            Dim output_dr As DataRow
            Dim t3040_tran_Id As Integer
            Dim output_xml_data As String

            ' create the dataset
            selected_datasets = Utility.XML.Create_Data_Set_From_XML_String(data, "ds")


            ' create the output datatable schema
            selected_datatable = New DataTable("XML_Out")
            selected_datatable.Columns.Add("EventTS", GetType(String))

            ' rename columns
            '
            selected_datasets.Tables("equipment").Columns("ID").ColumnName = "Equip_ID"
            selected_datasets.Tables("tran").Columns("ID").ColumnName = "Source_Tran_ID"
            ' end rename columns

            ' Create columns for ouptput table, this establishes the column order and the columns that get outputed
            selected_datatable.Columns.Add("T.2.12.0_Id")
            selected_datatable.Columns.Add("T.2.06.0_Id")
            selected_datatable.Columns.Add("T.2.05.0_Id")
            selected_datatable.Columns.Add("T.4.01.0_Id")
            selected_datatable.Columns.Add("Equip_ID", GetType(String))
            selected_datatable.Columns.Add("equipType", GetType(String))
            selected_datatable.Columns.Add("unitAddress", GetType(String))
            selected_datatable.Columns.Add("mobileType", GetType(String))
            selected_datatable.Columns.Add("VIN", GetType(String))
            selected_datatable.Columns.Add("T.3.04.0_Id", GetType(String))
            selected_datatable.Columns.Add("tran_Id", GetType(String))
            selected_datatable.Columns.Add("Source_Tran_ID", GetType(String))
            selected_datatable.Columns.Add("companyID", GetType(String))
            selected_datatable.Columns.Add("auxID", GetType(String))
            selected_datatable.Columns.Add("Sensor", GetType(String))
            selected_datatable.Columns.Add("Sensor_Value", GetType(String))


            ' Loop through the onboardData table(s) to pick up the T.3.04 packet information
            '
            With selected_datasets

                ' This produces one output record per onboardData row, which is one per sensor
                ' reading. Each record repeats the fields of its parent T.3.04.0, tran and
                ' equipment rows.
                For Each t3040_row In selected_datasets.Tables("onboardData").Rows  'Loop through each record in onboardData
                    current_t3040Id = t3040_row("T.3.04.0_Id").ToString  'Read a Key value used to locate the row in dataset rows

                    selected_datatable.Rows.Add() 'Creates a row in the data table to be writen

                    ' add sensor and sensor value
                    selected_datatable.Rows(selected_datatable.Rows.Count - 1)("T.3.04.0_ID") = current_t3040Id
                    ' name and value are copied as they are, so a DBNull here is written as an
                    ' empty element.
                    selected_datatable.Rows(selected_datatable.Rows.Count - 1)("Sensor") = t3040_row("name")
                    selected_datatable.Rows(selected_datatable.Rows.Count - 1)("Sensor_Value") = t3040_row("value")
                    ' get and loop through the T.3.04.0 table
                    '
                    output_dr = selected_datasets.Tables("T.3.04.0").Select("[T.3.04.0_Id]=" & current_t3040Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the tran table
                    '
                    t3040_tran_Id = output_dr("tran_ID")
                    output_dr = selected_datasets.Tables("tran").Select("tran_Id=" & t3040_tran_Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the T.3.04.0 equipment table
                    '
                    output_dr = selected_datasets.Tables("equipment").Select("[T.3.04.0_Id]=" & current_t3040Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                Next

            End With
            'remove unwanted columns
            If selected_datatable.Columns.Contains("T.2.12.0_Id") Then selected_datatable.Columns.Remove("T.2.12.0_Id")
            If selected_datatable.Columns.Contains("T.2.06.0_Id") Then selected_datatable.Columns.Remove("T.2.06.0_Id")
            If selected_datatable.Columns.Contains("T.2.05.0_Id") Then selected_datatable.Columns.Remove("T.2.05.0_Id")
            If selected_datatable.Columns.Contains("T.4.01.0_Id") Then selected_datatable.Columns.Remove("T.4.01.0_Id")
            ' accept changes on the datatable
            selected_datatable.AcceptChanges()


            ' write out the xml

            output_xml_data = "<T.3.04.0>"

            For Each output_row In selected_datatable.Rows
                output_xml_data = output_xml_data & "<XML_Out>"
                For Each col In selected_datatable.Columns
                    output_xml_data = output_xml_data & "<" & col.columnname & ">" & System.Security.SecurityElement.Escape(output_row(col.columnname).ToString) & "</" & col.columnname & ">"
                Next

                output_xml_data = output_xml_data & "</" & selected_datatable.TableName & ">"
            Next

            output_xml_data = output_xml_data & "</T.3.04.0>"

            IO.File.WriteAllText(output_Path & "\" & "T.3.04.0\" & "T.3.04.0" & output_FileName, output_xml_data)

        Catch ex As Exception

            Log_Message_Error_Operational("BraviTra::fix_t3040", ex)

        End Try

    End Sub

    ''' <summary>
    ''' This builds one T.2.05.0 record per T.2.05.0 row, joined to position, tran, equipment and
    ''' proximity in that order. A lookup with no match in any of them abandons the whole file.
    ''' </summary>
    Public Shared Sub call_fix_t2050(data As String, output_FileName As String, output_Path As String)
        If Not IO.Directory.Exists(output_Path & "\" & "T.2.05.0") Then
            IO.Directory.CreateDirectory(output_Path & "\" & "T.2.05.0")
        End If
        Log_Message_Robust("BraviTra::fix_t2050", "creating t2050 file", Logging.Log_Entry_Type.Informational_Message, "")
        Try

            Dim selected_datasets As DataSet
            Dim selected_datatable As DataTable
            Dim current_t2050Id As String
            Dim output_dr As DataRow
            Dim t2050_tran_Id As Integer
            Dim output_xml_data As String

            ' create the dataset
            selected_datasets = Utility.XML.Create_Data_Set_From_XML_String(data, "ds")


            ' create the output datatable schema
            selected_datatable = New DataTable("XML_Out")
            selected_datatable.Columns.Add("EventTS", GetType(String))

            ' rename columns
            '
            selected_datasets.Tables("equipment").Columns("ID").ColumnName = "Equip_ID"
            selected_datasets.Tables("tran").Columns("ID").ColumnName = "Source_Tran_ID"
            ' end rename columns

            ' Create columns for ouptput table, this establishes the column order and the columns that get outputed
            selected_datatable.Columns.Add("T.2.05.0_Id", GetType(String))
            selected_datatable.Columns.Add("driverID", GetType(String))
            selected_datatable.Columns.Add("posType", GetType(String))
            selected_datatable.Columns.Add("ignitionStatus", GetType(String))
            selected_datatable.Columns.Add("tripStatus", GetType(String))
            selected_datatable.Columns.Add("GMH", GetType(String))
            selected_datatable.Columns.Add("msgPriority", GetType(String))
            selected_datatable.Columns.Add("msgDirection", GetType(String))
            selected_datatable.Columns.Add("senderAuxID", GetType(String))
            selected_datatable.Columns.Add("senderSCAC", GetType(String))
            selected_datatable.Columns.Add("msgBody", GetType(String))
            selected_datatable.Columns.Add("tran_Id", GetType(String))
            selected_datatable.Columns.Add("Equip_ID", GetType(String))
            selected_datatable.Columns.Add("equipType", GetType(String))
            selected_datatable.Columns.Add("unitAddress", GetType(String))
            selected_datatable.Columns.Add("mobileType", GetType(String))
            selected_datatable.Columns.Add("VIN", GetType(String))
            selected_datatable.Columns.Add("Source_Tran_ID", GetType(String))
            selected_datatable.Columns.Add("companyID", GetType(String))
            selected_datatable.Columns.Add("auxID", GetType(String))
            selected_datatable.Columns.Add("lon", GetType(String))
            selected_datatable.Columns.Add("lat", GetType(String))
            selected_datatable.Columns.Add("posTS", GetType(String))
            selected_datatable.Columns.Add("postal", GetType(String))
            selected_datatable.Columns.Add("country", GetType(String))
            selected_datatable.Columns.Add("stateProv", GetType(String))
            selected_datatable.Columns.Add("city", GetType(String))
            selected_datatable.Columns.Add("direction", GetType(String))
            selected_datatable.Columns.Add("distance", GetType(String))
            selected_datatable.Columns.Add("placeType", GetType(String))
            selected_datatable.Columns.Add("T.3.04.0_Id")
            selected_datatable.Columns.Add("T.2.12.0_Id")
            selected_datatable.Columns.Add("T.2.06.0_Id")
            selected_datatable.Columns.Add("T.4.01.0_Id")

            ' Loop through the T.2.05.0 table(s) to pick up the T.2.05 packet information
            '
            With selected_datasets

                For Each t2050_row In selected_datasets.Tables("T.2.05.0").Rows  'Loop through each record in T.2.05.0
                    current_t2050Id = t2050_row("T.2.05.0_Id")  'Read a Key value used to locate the row in dataset rows
                    t2050_tran_Id = t2050_row("tran_Id")        'Read a Key value used to locate the row in dataset rows    

                    selected_datatable.Rows.Add() 'Creates a row in the data table to be writen

                    ' loop through the T.2.05.0 table
                    '
                    For Each t2050_column In t2050_row.table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(t2050_column.columnname) = t2050_row(t2050_column.columnname).ToString
                    Next

                    ' get and loop through the position table
                    '
                    output_dr = selected_datasets.Tables("position").Select("[T.2.05.0_Id]=" & current_t2050Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the tran table
                    '
                    output_dr = selected_datasets.Tables("tran").Select("tran_Id=" & t2050_tran_Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the equipment table
                    '
                    output_dr = selected_datasets.Tables("equipment").Select("[T.2.05.0_Id]=" & current_t2050Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                    ' get and loop through the proximity table
                    '
                    output_dr = selected_datasets.Tables("proximity").Select("[T.2.05.0_Id]=" & current_t2050Id)(0)
                    For Each output_column In output_dr.Table.Columns
                        selected_datatable.Rows(selected_datatable.Rows.Count - 1).Item(output_column.columnname) = output_dr.Item(output_column.columnname).ToString
                    Next

                Next

            End With

            ' remove unwanted columns
            If selected_datatable.Columns.Contains("T.3.04.0_Id") Then selected_datatable.Columns.Remove("T.3.04.0_Id")
            If selected_datatable.Columns.Contains("T.2.12.0_Id") Then selected_datatable.Columns.Remove("T.2.12.0_Id")
            If selected_datatable.Columns.Contains("T.2.06.0_Id") Then selected_datatable.Columns.Remove("T.2.06.0_Id")
            If selected_datatable.Columns.Contains("T.4.01.0_Id") Then selected_datatable.Columns.Remove("T.4.01.0_Id")

            ' accept changes on the datatable
            selected_datatable.AcceptChanges()

            ' write out the xml

            output_xml_data = "<T.2.05.0>"

            For Each output_row In selected_datatable.Rows
                output_xml_data = output_xml_data & "<XML_Out>"
                For Each col In selected_datatable.Columns
                    output_xml_data = output_xml_data & "<" & col.columnname & ">" & System.Security.SecurityElement.Escape(output_row(col.columnname).ToString) & "</" & col.columnname & ">"
                Next

                output_xml_data = output_xml_data & "</" & selected_datatable.TableName & ">"
            Next

            output_xml_data = output_xml_data & "</T.2.05.0>"

            IO.File.WriteAllText(output_Path & "\" & "T.2.05.0\" & "T.2.05.0" & output_FileName, output_xml_data)

        Catch ex As Exception


            Log_Message_Error_Operational("BraviTra::fix_t2050", ex)

        End Try

    End Sub

    ''' <summary>
    ''' This returns Nothing instead of a partly filled DataSet when the XML cannot be read, so
    ''' callers must check the result.
    ''' </summary>
    Public Shared Function Create_Data_Set_From_XML_String(ByVal XML_Input As String, ByVal XML_Data_Set_Name As String) As System.Data.DataSet

        ' Initialize the Data return value
        Dim dsACES As New DataSet

        Try

            Dim xmlStrReader As New StringReader(XML_Input)
            Dim xmlValmenexReader As New XmlTextReader(xmlStrReader)
            ' With no resolver, external DTDs and entities referenced by the input are not
            ' fetched.
            xmlValmenexReader.XmlResolver = Nothing

            dsACES.ReadXml(xmlValmenexReader)

        Catch ex As Exception

            dsACES = Nothing

        End Try

        ' Return the process value
        Return dsACES

    End Function


    ''' <summary>
    ''' This function needs to remove the "Z" character at the end of UTC date and time reads that cause
    ''' The Dynamics CRM Import process to croak on the records being imported.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)
        ' Only a Z immediately before these two closing tags is removed; the same suffix in any
        ' other element is left. For example, "12:00:00Z</dateTime>" becomes
        ' "12:00:00</dateTime>".
        SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
        SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")
    End Sub

    ''' <summary>
    ''' Manages Calls from other Sub/Function logic in this class for a circumstance where an
    ''' Operational Error has occurred that needs to be captured in the log.
    ''' </summary>
    ''' <param name="Source_Sub">Name of the code section where the error was encountered</param>
    ''' <param name="ex">Exception Definition</param>
    ''' <remarks>Note that the error is passed by reference on purpose</remarks>
    Private Shared Sub Log_Message_Error_Operational(Source_Sub As String, ByRef ex As Exception)
        ' This needs the m_Execution_Command created by Execute. The message goes into the
        ' returned command, and the log entry keeps the stack trace.
        Append_Error_Message(Source_Sub, ex.Message)                          'Capture the Error Message in the Global Execution Command
        Log_Message(Source_Sub, ex.Message, Logging.Log_Entry_Type.Process_Error, ex.StackTrace)   'Log the Error message in the Connector Log 
    End Sub


    ''' <summary>
    ''' Manages writing detail to the Log if Robust_Logging = True
    ''' </summary>
    ''' <param name="Source_Sub">Name of the Sub / Function performing the Log write</param>
    ''' <param name="Message">Contents of the Log Message</param>
    ''' <param name="Entry_Type">Message Entry Type</param>
    ''' <param name="Additional_Data">XML formatted Additional Data for the log entry (defaults to blank string)</param>
    Private Shared Sub Log_Message_Robust(Source_Sub As String, Message As String, Optional Entry_Type As Logging.Log_Entry_Type = Logging.Log_Entry_Type.Undefined, Optional Additional_Data As String = "")
        ' This reads m_Configuration, so a call before the first Settings.Read in the process sees
        ' unset settings.
        If m_Configuration.Robust_Logging = True Then
            Dim strPath As String = Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key)
            Data.Logging.Write(strPath, New Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
        End If
    End Sub

    ''' <summary>
    ''' Manages Calls from other Sub/Function logic in this class.
    ''' The Connector value gets inserted into the Log detail to make filtering easier.
    ''' </summary>
    ''' <param name="Source_Sub">Name of the Sub / Function performing the Log write</param>
    ''' <param name="Message">Contents of the Log Message</param>
    ''' <param name="Entry_Type">Message Entry Type</param>
    ''' <param name="Additional_Data">XML formatted Additional Data for the log entry (defaults to blank string)</param>
    Private Shared Sub Log_Message(Source_Sub As String, Message As String, Optional Entry_Type As Logging.Log_Entry_Type = Logging.Log_Entry_Type.Undefined, Optional Additional_Data As String = "")
        Dim strPath As String = Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key)
        Data.Logging.Write(strPath, New Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, True, Message, Additional_Data))
    End Sub

    ''' <summary>
    ''' Manages logic to persist values to the INI file for next Reading of Data
    ''' </summary>
    Private Shared Sub Write_Settings(ByVal dt As DataTable)
        Log_Message_Robust("Write_Settings", "Call_Service Value :: ", Data.Logging.Log_Entry_Type.Informational_Message, m_Configuration.Call_Service.ToString)
        If m_Configuration.Call_Service = True Then

            ' Set the run date appropriately
            m_Execution_Command.This_Run_Date = Now
            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date

            ' The ID is taken from the last tran row, so the next request resumes after whichever
            ' transaction appears last in the payload. An empty table would throw here; Execute
            ' only calls this when Records_Returned > 0.
            m_Configuration.Last_Transaction_ID = dt.Rows(dt.Rows.Count - 1).Item("ID").ToString

            Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Data.Logging.Log_Entry_Type.Informational_Message, m_Configuration.Last_Run_Date.ToString)

            Dim strError As String = ""
            ' A failed save is only logged. The next run sends the previous Last_Transaction_ID
            ' again.
            If Settings.Save(m_Configuration, strError) = False Then
                Log_Message("Write_Settings", "Settings Save Failed.", Data.Logging.Log_Entry_Type.Process_Error)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Appends Global Connector Execution Error messages
    ''' </summary>
    ''' <param name="Error_Source">Name of the Routine/Function that I am calling appending from (Building external error message)</param>
    ''' <param name="Error_Message">Error Message to be appended to the external error</param>
    Private Shared Sub Append_Error_Message(Error_Source As String, Error_Message As String)
        With m_Execution_Command
            ' Messages are joined with CRLF in the form "Source :: Message", for example
            ' "BraviTra::Execute :: Timeout" placed after an earlier entry. Error_Message must
            ' already hold a string here.
            If .Error_Message.Length > 0 Then
                .Error_Message &= vbCrLf
            End If
            .Error_Message &= Error_Source & " :: " & Error_Message
        End With
    End Sub

#End Region

End Class
