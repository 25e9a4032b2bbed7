' Pulls driver hours-of-service data from a SOAP 1.2 web service over HTTPS and writes it as
' timestamped XML files for the belneDor scheduler, which reads the connector's identity through
' shared properties and starts a run with Execute. Execute loads the saved settings, fetches a
' clock export for all drivers, then fetches a per-driver log export covering the window from the
' last saved run date to now. It then saves the new run date and writes each result under the
' output folder, or writes an error file under its ERRORS subfolder. Log_Message_Robust and
' Append_Error_Message read the shared settings and execution command that Execute sets. Fetch
' failures are logged and turned into Nothing rather than thrown, and Execute returns its command
' object even when a step throws.
Imports System
Imports System.IO

Imports belneDor_Core.Utility
Imports belneDor_Core.Process
Imports belneDor_Core.Data
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Channels

Public Class Connector

    ''' <summary>
    ''' Settings read at the start of each Execute run and kept for the whole class;
    ''' Log_Message_Robust and Write_Settings read it, and Execute updates and saves its
    ''' Last_Run_Date.
    ''' </summary>
    Private Shared m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Command object handed back to the scheduler; Execute replaces it on every run, and
    ''' Append_Error_Message accumulates error text into it.
    ''' </summary>
    Private Shared m_Execution_Command As belneDor_Core.Process.Execution.Execution_Command

#Region "Properties For Use By belneDor Scheduler"

    ''' <summary>
    ''' Key selects this connector's log file path through the core configuration in every log
    ''' helper below.
    ''' </summary>
    Public Shared ReadOnly Property Key() As String
        Get
            Key = My.Resources.Connector_Key
        End Get
    End Property

    Public Shared ReadOnly Property Name() As String
        Get
            Name = My.Resources.Connector_Name
        End Get
    End Property

    Public Shared ReadOnly Property Description() As String
        Get
            Description = My.Resources.Connector_Description
        End Get
    End Property

    Public Shared ReadOnly Property Access_Type() As String
        Get
            Access_Type = My.Resources.Connector_Access_Type
        End Get
    End Property

    Public Shared ReadOnly Property Connector_Data() As belneDor_Core.Scheduler.Queue.Connector_Data
        Get
            ' Builds a new descriptor on every read from the resource-backed key, name,
            ' description and access type, plus fixed initial values.
            Connector_Data = New belneDor_Core.Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, Date.MinValue, "OK", 0)
        End Get
    End Property

    ''' <summary>
    ''' Shows the Configuration form modally and returns its result; any exception while creating or
    ''' showing the form is reported as Abort instead of propagating.
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog() As System.Windows.Forms.DialogResult

        Dim Return_Value As System.Windows.Forms.DialogResult
        Dim Configuration As Configuration

        Return_Value = Windows.Forms.DialogResult.None

        Try
            Configuration = New Configuration
            Return_Value = Configuration.ShowDialog
        Catch Inner_Exception As Exception
            Return_Value = Windows.Forms.DialogResult.Abort
        End Try

        Display_Configuration_Dialog = Return_Value

    End Function

    ''' <summary>
    ''' Success means the core Logging.Clear returned an object for this connector's log file; a
    ''' Nothing result maps to False.
    ''' </summary>
    Public Shared Function Clear_Log() As Boolean

        If Not IsNothing(Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) Then
            Clear_Log = True
        Else
            Clear_Log = False
        End If

    End Function

    ''' <summary>
    ''' Returns the connector's log file contents as a DataTable through the core logging reader.
    ''' </summary>
    Public Shared Function View_Log() As DataTable

        View_Log = Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)

    End Function


    ''' <summary>
    ''' Entry point for a scheduled run; Return_Data_As is only stored on the new command and
    ''' written to the debug log.
    ''' </summary>
    Public Shared Function Execute(ByVal Return_Data_As As belneDor_Core.Process.Execution.Execution_Return_Type) As belneDor_Core.Process.Execution.Execution_Command
        Dim XML_Driver_Export_Clock As String
        Dim XML_Driver_Export_Log As String
        Dim Last_Run_Date As Date
        Dim str_File_Extension As String

        Try
            Log_Message_Robust("Execute", "Connector Execution begins.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "Return_Data_As :: " & Return_Data_As.ToString)

            ' A fresh command per run, so error text and record counts from an earlier run do not
            ' carry over.
            m_Execution_Command = New Execution.Execution_Command(Return_Data_As, True)

            ' Settings are reloaded on every run, so the values used are whatever is saved at that
            ' moment.
            m_Configuration = Settings.Read("")
            m_Execution_Command.This_Run_Date = Now()

            ' A stored run date that renders as "0" or empty counts as no previous run, and a Date
            ' set to Nothing holds Date.MinValue; otherwise the local takes this run's own
            ' timestamp, not the stored date.
            If m_Configuration.Last_Run_Date.ToString = "0" OrElse m_Configuration.Last_Run_Date.ToString = "" Then
                Last_Run_Date = Nothing
            Else
                Last_Run_Date = m_Execution_Command.This_Run_Date
            End If

            ' Date.MinValue is earlier than any current time, so a first run passes the date test
            ' and fetching then depends on Call_Service.
            If Last_Run_Date < Now() AndAlso m_Configuration.Call_Service Then

                ' Suffix following the pattern ".yyyyMMdd HH.mm.ss.fff.xml", computed once per
                ' run; it names the error copy of the clock export, while the other output files
                ' take their own fresh timestamps.
                str_File_Extension = "." + Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString + ".xml"

                If m_Configuration.Call_Service Then
                    Log_Message("ZalneLin", "Calling Service", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "")
                    XML_Driver_Export_Clock = Data_From_Driver_Export_Clock(m_Configuration)
                    XML_Driver_Export_Log = Data_From_Driver_Export_Log(m_Configuration)

                    ' Updating the stored run date has to come after the log export, because
                    ' Data_From_Driver_Export_Log uses the stored Last_Run_Date as the start of
                    ' its window. The new date is saved even when either fetch returned Nothing,
                    ' so the next run starts from this run's time.
                    m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
                    Settings.Save(m_Configuration, "")
                    Log_Message_Robust("Execute", "Run Date Set.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)
                    Log_Message_Robust(" Execute", " Loaded Data Using Web Service.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, " String Length Returned::  " & Len(XML_Driver_Export_Clock))
                Else
                    XML_Driver_Export_Clock = Nothing
                    XML_Driver_Export_Log = Nothing
                    Log_Message_Robust("Execute", "Call_Service Is False", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "String Length Returned :: " & "0")
                End If

                If Not IsNothing(XML_Driver_Export_Clock) Then
                    ' Counts the pieces left after splitting on "<HOS>", which is one more than
                    ' the number of tags: text with two "<HOS>" tags splits into three pieces and
                    ' gives 3, and text with none gives 1.
                    m_Execution_Command.Records_Returned = UBound(Split(XML_Driver_Export_Clock, "<HOS>")) + 1

                    If m_Execution_Command.Records_Returned > 0 Then

                        ' Any occurrence of "ERROR", in any letter case, also saves a copy under
                        ' ERRORS; the export is still written to Hours_of_Service below.
                        If InStr(XML_Driver_Export_Clock.ToUpper, "ERROR", CompareMethod.Text) > 0 Then belneDor_Core.Utility.XML.Write_XML_To_Disk(m_Configuration.Output_Folder & "\ERRORS", "ERROR-" & str_File_Extension, XML_Driver_Export_Clock)

                        Log_Message_Robust("ZalneLin", "Writing XML File", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "")
                        ' Creates the Hours_of_Service subfolder on first use; CreateDirectory
                        ' also builds any missing parent folders.
                        If System.IO.Directory.Exists(m_Configuration.Output_Folder & "\Hours_of_Service") = False Then
                            System.IO.Directory.CreateDirectory(m_Configuration.Output_Folder & "\Hours_of_Service")
                        End If
                        ' The millisecond timestamp after Driver_Clock_ keeps repeated runs from
                        ' overwriting earlier exports.
                        System.IO.File.WriteAllText(m_Configuration.Output_Folder & "\Hours_of_Service\" & "Driver_Clock_" & Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString + ".xml", XML_Driver_Export_Clock)
                    End If
                Else
                    ' A Nothing result means the fetch threw and was logged; a small XML error
                    ' document is written so the failure shows up in the ERRORS folder.
                    belneDor_Core.Utility.XML.Write_XML_To_Disk(m_Configuration.Output_Folder & "\ERRORS", "ERROR-" & Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString, "<?xml version=""1.0"" standalone=""True""?>" + vbCrLf + "<ERROR>" + "Export Driver Clock Returned Nothing. " + "</ERROR>")
                End If

                If Not IsNothing(XML_Driver_Export_Log) Then
                    ' Overwrites the clock count, so when the log export is present the command
                    ' reports the log's piece count, not the sum of both.
                    m_Execution_Command.Records_Returned = UBound(Split(XML_Driver_Export_Log, "<HOS>")) + 1

                    If m_Execution_Command.Records_Returned > 0 Then
                        Log_Message_Robust("ZalneLin", "Writing XML File", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "")
                        If System.IO.Directory.Exists(m_Configuration.Output_Folder & "\Hours_of_Service") = False Then
                            System.IO.Directory.CreateDirectory(m_Configuration.Output_Folder & "\Hours_of_Service")
                        End If
                        System.IO.File.WriteAllText(m_Configuration.Output_Folder & "\Hours_of_Service\" & "Driver_Log_" & Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString + ".xml", XML_Driver_Export_Log)

                    End If
                Else
                    ' Same error record as for the clock export, naming the log export instead.
                    belneDor_Core.Utility.XML.Write_XML_To_Disk(m_Configuration.Output_Folder & "\ERRORS", "ERROR-" & Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString, "<?xml version=""1.0"" standalone=""True""?>" + vbCrLf + "<ERROR>" + " Export Driver Log Returned Nothing. " + "</ERROR>")
                End If

                XML_Driver_Export_Clock = Nothing
                XML_Driver_Export_Log = Nothing

            End If

            Log_Message_Robust("Execute", "ZalneLin Execution ends.", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "Completed at :: " & Now.ToString)

        Catch Inner_Exception As Exception

            ' Any exception ends the run early, is logged with its stack trace and is appended to
            ' the command's error text; the stored run date stays unchanged if the throw comes
            ' before the save.
            Log_Message_Error_Operational("ZalneLin::Execute", Inner_Exception)

        End Try

        ' Returned even after an exception, so the scheduler can read the accumulated error text.
        Execute = m_Execution_Command

    End Function


    ''' <summary>
    ''' Fetches the clock export for every driver in one call and returns it as an XML string of a
    ''' table named Driver_Clock, or logs and returns Nothing if any step fails.
    ''' </summary>
    Public Shared Function Data_From_Driver_Export_Clock(ByVal m_Configuration As Settings.Configuration_Data) As String
        Dim ZalneLin_Soap_Client As ZalneLin_Driver_wsdl.DriverSoapClient
        Dim Drivers As ZalneLin_Driver_wsdl.DriversResponse
        Dim ExportDriverClockRequest As ZalneLin_Driver_wsdl.ExportDriverClockRequest
        Dim ExportDriverClockResponse As ZalneLin_Driver_wsdl.ExportDriverClockResponse
        Dim str_Username, str_Password, strCompany As String
        Dim oClockData As DataTable
        Try
            ' *****************************************************
            ' Endpoint address set here
            Dim urlAddress As String = m_Configuration.Service_URI
            ' The URI comes from settings; the binding below uses HTTPS transport, so the address
            ' needs an https scheme.
            Dim endpoint As New EndpointAddress(urlAddress)

            ' Combine endpoint address and binding using a custom binding element
            Dim security As TransportSecurityBindingElement = SecurityBindingElement.CreateUserNameOverTransportBindingElement()
            ' Username-over-transport security sends the credentials in the SOAP security header,
            ' protected by the HTTPS channel, with SOAP 1.2 messages encoded as UTF-8 text.
            Dim encoder As TextMessageEncodingBindingElement = New TextMessageEncodingBindingElement(MessageVersion.Soap12, System.Text.Encoding.UTF8)
            Dim transport As HttpsTransportBindingElement = New HttpsTransportBindingElement()
            Dim binding As CustomBinding = New CustomBinding(security, encoder, transport)
            ZalneLin_Soap_Client = New ZalneLin_Driver_wsdl.DriverSoapClient(binding, endpoint)
            'Export Driver Clock method
            strCompany = m_Configuration.Company
            str_Username = m_Configuration.Username
            str_Password = m_Configuration.Password
            ' The service login is the configured user name and company joined as user@company.
            ZalneLin_Soap_Client.ClientCredentials.UserName.UserName = str_Username + "@" + strCompany
            ZalneLin_Soap_Client.ClientCredentials.UserName.Password = str_Password

            Drivers = ZalneLin_Soap_Client.GetDrivers()
            ExportDriverClockRequest = New ZalneLin_Driver_wsdl.ExportDriverClockRequest()
            ' All drivers returned by GetDrivers go into a single clock export request.
            ExportDriverClockRequest.Drivers = Drivers.DriverList.ToArray
            ExportDriverClockResponse = ZalneLin_Soap_Client.ExportDriverClock(ExportDriverClockRequest)
            ' ToDataTable makes one row per returned item and one column per public property;
            ' Nothing values become empty strings in string or object columns and DBNull
            ' elsewhere.
            oClockData = ExportDriverClockResponse.DriverExportClock.ToDataTable
            oClockData.TableName = "Driver_Clock"
            Data_From_Driver_Export_Clock = belneDor_Core.Utility.XML.Create_XML_String_From_Data_Table(oClockData, "XML", "XML")
        Catch ex As Exception
            ' The exception message is appended to the source text with no separator, and the
            ' caller sees only Nothing.
            Log_Message("ZalneLin", "ZalneLin::Connector::Data_From_Driver_Export_Clock" & ex.Message, belneDor_Core.Data.Logging.Log_Entry_Type.ERR, "")
            Data_From_Driver_Export_Clock = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Fetches each driver's log entries between the stored Last_Run_Date and now, one service call
    ''' per driver, then merges them into a table named Driver_Log and returns it as XML, or logs
    ''' and returns Nothing on any failure.
    ''' </summary>
    Public Shared Function Data_From_Driver_Export_Log(ByVal m_Configuration As Settings.Configuration_Data) As String
        Dim ZalneLin_Soap_Client As ZalneLin_Driver_wsdl.DriverSoapClient
        Dim Drivers As ZalneLin_Driver_wsdl.DriversResponse
        Dim ExportDriverLogRequest As ZalneLin_Driver_wsdl.ExportDriverLogRequest
        Dim ExportDriverLogResponse() As ZalneLin_Driver_wsdl.ExportDriverLogResponse
        Dim str_Username, str_Password, strCompany As String
        Dim oLogData As DataTable

        Try
            Log_Message_Robust("Data_From_Driver_Export_Log", "StartTime For Driver Export:: " & Format((m_Configuration.Last_Run_Date.ToString()), "yyyyMMdd hh:mm:ss"), belneDor_Core.Data.Logging.Log_Entry_Type.Debug, "")

            ' *****************************************************
            ' Endpoint address set here
            Dim urlAddress As String = m_Configuration.Service_URI
            Dim endpoint As New EndpointAddress(urlAddress)

            ' Combine endpoint address and binding using a custom binding element
            Dim security As TransportSecurityBindingElement = SecurityBindingElement.CreateUserNameOverTransportBindingElement()
            Dim encoder As TextMessageEncodingBindingElement = New TextMessageEncodingBindingElement(MessageVersion.Soap12, System.Text.Encoding.UTF8)
            Dim transport As HttpsTransportBindingElement = New HttpsTransportBindingElement()
            Dim binding As CustomBinding = New CustomBinding(security, encoder, transport)
            ZalneLin_Soap_Client = New ZalneLin_Driver_wsdl.DriverSoapClient(binding, endpoint)
            'Export Driver Log method
            strCompany = m_Configuration.Company
            str_Username = m_Configuration.Username
            str_Password = m_Configuration.Password
            ZalneLin_Soap_Client.ClientCredentials.UserName.UserName = str_Username + "@" + strCompany
            ZalneLin_Soap_Client.ClientCredentials.UserName.Password = str_Password

            Drivers = ZalneLin_Soap_Client.GetDrivers()
            ExportDriverLogRequest = New ZalneLin_Driver_wsdl.ExportDriverLogRequest()
            ' Indexing the first driver throws when GetDrivers returns an empty list, so an
            ' account with no drivers ends in the catch and returns Nothing.
            ExportDriverLogRequest.DriverId = Drivers.DriverList.ToArray()(0)
            ' One response slot per driver; for three drivers the array has indices 0 to 2.
            ExportDriverLogResponse = New ZalneLin_Driver_wsdl.ExportDriverLogResponse(Drivers.DriverList.Count - 1) {}

            ' The same request object is reused, with its driver and window overwritten before
            ' each call; EndTime is read per call, so later drivers get a slightly later end.
            For index = 0 To (Drivers.DriverList.Count - 1)
                ExportDriverLogRequest.DriverId = Drivers.DriverList.ToArray()(index)
                ExportDriverLogRequest.StartTime = m_Configuration.Last_Run_Date
                ExportDriverLogRequest.EndTime = Date.Now()
                ExportDriverLogResponse(index) = ZalneLin_Soap_Client.ExportDriverLog(ExportDriverLogRequest)
            Next
            ' The first driver's table supplies the schema and the rest are merged into it; three
            ' drivers mean one conversion plus two merges, and Merge adds rows and any missing
            ' columns.
            oLogData = ExportDriverLogResponse(0).DriverExport.ToDataTable
            For I = 1 To ExportDriverLogResponse.Count - 1
                oLogData.Merge(ExportDriverLogResponse(I).DriverExport.ToDataTable)
            Next
            oLogData.TableName = "Driver_Log"
            Data_From_Driver_Export_Log = belneDor_Core.Utility.XML.Create_XML_String_From_Data_Table(oLogData, "XML", "XML")
        Catch ex As Exception
            Log_Message("ZalneLin", "ZalneLin::Connector::Data_From_Driver_Export_Log" & ex.Message, belneDor_Core.Data.Logging.Log_Entry_Type.ERR, "")
            Data_From_Driver_Export_Log = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Parses an XML string into a new DataSet and returns Nothing instead of throwing when the
    ''' text cannot be read.
    ''' </summary>
    Public Shared Function Create_Data_Set_From_XML_String(ByVal XML_Input As String, ByVal XML_Data_Set_Name As String) As DataSet

        Dim Return_Data_Set As DataSet

        Return_Data_Set = New DataSet()

        Try
            Dim XML_Reader As New System.Xml.XmlTextReader(New IO.StringReader(XML_Input))
            ' With no resolver set, external references in the document are not fetched while
            ' reading.
            XML_Reader.XmlResolver = Nothing
            Return_Data_Set.ReadXml(XML_Reader)
        Catch inner_exception As Exception
            Return_Data_Set = Nothing
        End Try

        Return Return_Data_Set

    End Function

    ''' <summary>
    ''' Removes the trailing Z before the closing databaseInsertionTime and dateTime tags, so
    ''' "12:00:00Z&lt;/dateTime&gt;" becomes "12:00:00&lt;/dateTime&gt;" and the value is no longer
    ''' marked as UTC when parsed; only those two closing tags are matched.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)

        SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
        SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")

    End Sub

#End Region

#Region "Error Logging and Execution Log"

    ''' <summary>
    ''' Records an exception in two places: appended to the command's error text for the scheduler,
    ''' and written to the log file with its stack trace.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)

        Append_Error_Message(Source_Sub, ex.Message)
        Log_Message(Source_Sub, ex.Message, belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational, ex.StackTrace)
    End Sub

    ''' <summary>
    ''' Writes only when the loaded settings enable Robust_Logging; entries are flagged False, where
    ''' Log_Message passes True.
    ''' </summary>
    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = 0, Optional ByVal Additional_Data As String = "")

        If m_Configuration.Robust_Logging Then belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New belneDor_Core.Data.Logging.Log_Entry_Item(Name, _
                                                                                                                                                       Source_Sub, _
                                                                                                                                                       Entry_Type, _
                                                                                                                                                       False, _
                                                                                                                                                       Message, Additional_Data))
    End Sub

    ''' <summary>
    ''' Writes to the connector's log file whether or not Robust_Logging is on, recording the entry
    ''' as Information.
    ''' </summary>
    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = 0, Optional ByVal Additional_Data As String = "")

        belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New belneDor_Core.Data.Logging.Log_Entry_Item(Name, _
                                                                                                               Source_Sub, _
                                                                                                               belneDor_Core.Data.Logging.Log_Entry_Type.Information, _
                                                                                                               True, _
                                                                                                               Message, _
                                                                                                               Additional_Data))
    End Sub

    ''' <summary>
    ''' Stamps the current time as both this run's date and the stored Last_Run_Date and saves the
    ''' settings, but only when Call_Service is on; a failed save is logged rather than thrown.
    ''' </summary>
    Private Shared Sub Write_Settings(ByVal dt As DataTable)


        Log_Message_Robust("Write_Settings", "Call_Service Value :: ", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, m_Configuration.Call_Service.ToString)

        If m_Configuration.Call_Service Then

            m_Execution_Command.This_Run_Date = Now()
            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
            Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", belneDor_Core.Data.Logging.Log_Entry_Type.Debug, m_Configuration.Last_Run_Date.ToString)

            If Not Settings.Save(m_Configuration, "") Then
                Log_Message("Write_Settings", "Settings Save Failed.", belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Joins messages with a newline, so after errors from A and B the text reads "A :: x", then a
    ''' new line, then "B :: y"; Error_Message must already be a non-null string because its Length
    ''' is read.
    ''' </summary>
    Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)

        With m_Execution_Command

            If .Error_Message.Length > 0 Then
                .Error_Message &= vbNewLine
            End If

            .Error_Message &= Error_Source & " :: " & Error_Message

        End With

    End Sub

#End Region

    ''' <summary>
    ''' A private constructor keeps the class from being instantiated, since all its members are
    ''' shared.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
