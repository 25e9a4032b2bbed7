' Runs one connector job: it signs in to a web service, fetches the latest unit positions and a
' date-ranged interval feed with sensor readings, and writes each feed as an XML file in the
' configured output folder. Execute drives the run. It reads the settings and calls
' Authenticate_LVM for a session, then passes that session to the two *_Data_From_Service_Resource
' methods. Those call the HTTP getters, flatten the JSON into DataTables and serialise them with
' Build_XML_From_Sparse_Table. Execute then re-parses that XML to count records, saves the run
' date and writes the files. The shared fields m_Configuration and m_Execution_Command carry one
' run's state, and the logging helpers read them.
Imports belneDor_Core.Data
Imports belneDor_Core.Utility
Imports belneDor_Core.Scheduler.Queue
Imports belneDor_Core.Process.Execution
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json
Imports System.Text

''' <summary>
''' LVMTrack connector class.
''' </summary>

Public Class Connector

    ''' <summary>
    ''' Private constructor, so the class cannot be instantiated; every member is Shared and is
    ''' reached through the class name.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "MODULE VARIABLES"

    ''' <summary>
    ''' Settings for the current run, loaded by Execute from Settings.Read and set back to Nothing
    ''' in Execute's Finally block, so each run starts from the saved state on disk.
    ''' </summary>
    Private Shared m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Result object returned by Execute; Append_Error_Message accumulates error text on it and
    ''' both data streams write Records_Returned into it.
    ''' </summary>
    Private Shared m_Execution_Command As Execution_Command

#End Region

#Region "PUBLIC PROPERTIES"

    ''' <summary>
    ''' Key selects this connector's log file path in every logging method, so changing the resource
    ''' moves the log.
    ''' </summary>
    Public Shared ReadOnly Property Key() As String
        Get
            Return My.Resources.Connector_Key
        End Get
    End Property

    ''' <summary>
    ''' Name is stamped on every log entry as its source connector name.
    ''' </summary>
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
    ''' A new descriptor is built on every read from the resource-backed properties plus fixed
    ''' defaults, so callers never share one instance.
    ''' </summary>
    Public Shared ReadOnly Property Connector_Data() As Connector_Data
        Get
            Return New Connector_Data(Key, Name, Description, Access_Type, False, False, DateTime.MinValue, "OK", 0)
        End Get
    End Property

#End Region

#Region "CONFIGURAATION REGION"

    ''' <summary>
    ''' Starts at None and becomes the dialog's own result; any exception while creating or showing
    ''' the form is reported as Abort rather than thrown.
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog() As DialogResult
        Dim rtn As DialogResult = DialogResult.None
        Try
            Dim frmDialog As New Configuration
            rtn = frmDialog.ShowDialog()
        Catch ex As Exception
            rtn = DialogResult.Abort
        Finally
        End Try
        Return rtn
    End Function

#End Region

#Region "LOGGING REGION"

    ''' <summary>
    ''' Reports success when Logging.Clear returns any non-Nothing value for this connector's log
    ''' file, and False when it returns Nothing.
    ''' </summary>
    Public Shared Function Clear_Log() As Boolean
        Dim rtn As Boolean
        If Not IsNothing(Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) = True Then
            rtn = True
        Else
            rtn = False
        End If
        Return rtn
    End Function

    ''' <summary>
    ''' Reads this connector's log file into a DataTable.
    ''' </summary>
    Public Shared Function View_Log() As DataTable
        Return Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
    End Function

    ''' <summary>
    ''' Records an exception in two places: its message is appended to the execution command's error
    ''' text, and it is written to the log with its stack trace as additional data. Callers must run
    ''' after m_Execution_Command is created.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
        Append_Error_Message(Source_Sub, ex.Message)
        Log_Message(Source_Sub, ex.Message, Logging.Log_Entry_Type.Error_Operational, ex.StackTrace)
    End Sub

    ''' <summary>
    ''' Writes only when the loaded configuration has Robust_Logging on, so these debug entries
    ''' vanish in normal runs; it reads m_Configuration, which is Nothing outside a run.
    ''' </summary>
    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Logging.Log_Entry_Type = Logging.Log_Entry_Type.Unknown, Optional ByVal Additional_Data As String = "")
        If m_Configuration.Robust_Logging = True Then
            Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
        End If
    End Sub

    ''' <summary>
    ''' Unconditional log write; it differs from Log_Message_Robust in the fourth Log_Entry_Item
    ''' argument and in ignoring the Robust_Logging switch.
    ''' </summary>
    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Logging.Log_Entry_Type = Logging.Log_Entry_Type.Unknown, Optional ByVal Additional_Data As String = "")
        Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, True, Message, Additional_Data))
    End Sub

#End Region

#Region "SETTINGS READ/WRITE METHODS"

    ''' <summary>
    ''' Stamps a fresh run time and persists it as Last_Run_Date, but only when Call_Service is on.
    ''' The table argument does not affect what is saved. Execute can call this once per data
    ''' stream, so the settings may be saved twice in one run.
    ''' </summary>
    Private Shared Sub Write_Settings(ByVal dt As DataTable)
        Log_Message_Robust("Write_Settings", "Call_Service Value :: ", Logging.Log_Entry_Type.Debug_Data, m_Configuration.Call_Service.ToString())
        If m_Configuration.Call_Service = True Then
            'Set next run time on operational data record and save to disk.
            m_Execution_Command.This_Run_Date = Now()
            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
            Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Logging.Log_Entry_Type.Debug_Data, m_Configuration.Last_Run_Date.ToString())
            ' A failed save is logged but not thrown, so the run still writes its output files.
            If Settings.Save(m_Configuration, "") = False Then
                Log_Message("Write_Settings", "Settings Save Failed.", Logging.Log_Entry_Type.Error_Operational)
            End If
        End If
    End Sub

#End Region


#Region "EXECUTION-METHGOD"
    ''' <summary>
    ''' Performs one full fetch-and-write cycle and always returns m_Execution_Command, because
    ''' every exception is caught, logged and appended to its Error_Message. When both streams are
    ''' enabled, Records_Returned ends up holding the interval stream's count, since that block runs
    ''' last.
    ''' </summary>
    Public Shared Function Execute(ByVal Return_Data_As As Execution_Return_Type) As Execution_Command

        Try
            Log_Message_Robust("Execute", "Connector Execution begins.", Logging.Log_Entry_Type.Debug_Data, "Return_Data_As :: " & Return_Data_As.ToString())

            ' A fresh command object is created per run, so error text from earlier runs is not
            ' carried over.
            m_Execution_Command = New Execution_Command(Return_Data_As, True)
            ' Settings are reloaded on every run because the Finally block clears m_Configuration.
            m_Configuration = Settings.Read("")

            m_Execution_Command.This_Run_Date = Now()
            Dim Unit_Data_Response As String = ""
            Dim Unit_Interval_Data_Response As String = ""
            Dim file_Unit As String
            Dim file_Unit_Interval As String
            Dim Last_Run_Date As DateTime
            ' A stored Last_Run_Date whose text is "0" or empty is treated as "never run" and
            ' replaced by DateTime.MinValue.
            If m_Configuration.Last_Run_Date.ToString = "0" OrElse m_Configuration.Last_Run_Date.ToString = "" Then
                Last_Run_Date = DateTime.MinValue
            Else
                Last_Run_Date = m_Configuration.Last_Run_Date
            End If
            ' The fetch runs only when the last run lies in the past and Call_Service is on.
            ' Otherwise control goes to the Else branch, which writes an error marker file and
            ' nothing else.
            If Last_Run_Date < Now() AndAlso m_Configuration.Call_Service = True Then
                ' File names embed the current time down to milliseconds, with dots between the
                ' time parts so the name holds no colons. Both names are computed here and reused
                ' for the error copies and output files below.
                file_Unit = "LVM_V2_Unit_Last_Report-" & Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString() & ".xml"
                file_Unit_Interval = "LVM_V2_Unit_Interval-" & Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString() & ".xml"
                Log_Message_Robust("Execute", "Run Date Set.", Logging.Log_Entry_Type.Debug_Data, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString())
                If m_Configuration.Call_Service = True Then
                    ' Double quotes in the login response are turned into single quotes before
                    ' deserializing, which the JSON reader accepts. If login failed,
                    ' Authenticate_LVM returns "ERROR", which is not JSON, so deserializing throws
                    ' and the Catch block logs it.
                    Dim auth_obj As LVM_Auth_Obj = JsonConvert.DeserializeObject(Of LVM_Auth_Obj)(Replace(Authenticate_LVM(m_Configuration), Chr(34), "'", , , CompareMethod.Text))

                    ' Each stream is fetched only when its own flag is set; a disabled stream
                    ' keeps its empty string and is skipped in the processing below.
                    If m_Configuration.unit_Enabled Then
                        Unit_Data_Response = Unit_Data_From_Service_Resource(m_Configuration, auth_obj)
                    End If
                    If m_Configuration.interval_Enabled Then
                        Unit_Interval_Data_Response = Unit_Interval_Data_From_Service_Resource(m_Configuration, auth_obj)
                    End If

                    ' Totals only count enabled streams with non-empty text. For example, a
                    ' 500-character unit response and a 300-character interval response log a
                    ' length of 800 in 2 files.
                    Dim total_length As Integer = 0
                    Dim total_file As Integer = 0
                    If m_Configuration.unit_Enabled Then
                        If Not IsNothing(Unit_Data_Response) Then
                            If Unit_Data_Response <> "" Then
                                total_length = total_length + Unit_Data_Response.Length
                                total_file = total_file + 1
                            End If
                        End If

                    End If
                    If m_Configuration.interval_Enabled Then
                        If Not IsNothing(Unit_Interval_Data_Response) Then
                            If Unit_Interval_Data_Response <> "" Then
                                total_length = total_length + Unit_Interval_Data_Response.Length
                                total_file = total_file + 1
                            End If
                        End If

                    End If

                    Log_Message_Robust(" Execute", " Loaded Data Using Web Service.", Logging.Log_Entry_Type.Debug_Data, " String Length Returned::  " & total_length & " In " & total_file & " files.")

                Else
                    Unit_Data_Response = Nothing
                    Unit_Interval_Data_Response = Nothing
                    Log_Message_Robust("Execute", "Call_Service Is False", Logging.Log_Entry_Type.Debug_Data, "String Length Returned ::   0")
                End If

                ' Last_Run_Date is advanced only after both fetches. Get_LVM_Unit_Interval reads
                ' it as the start of its date range, so moving this line above the fetches would
                ' make the interval query start at the current run time.
                m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date


                ' The XML text returned by the fetch is parsed back into a DataSet so its rows can
                ' be counted. With no tables the count is 0, and nothing is written for this
                ' stream.
                If m_Configuration.unit_Enabled Then
                    If Not IsNothing(Unit_Data_Response) Then
                        Dim ds_Unit = New DataSet()
                        ds_Unit = XML.Create_Data_Set_From_XML_String(Unit_Data_Response, "LVM_V2_Unit")
                        If ds_Unit.Tables.Count > 0 Then
                            ' The lookup expects a table named after the row elements that
                            ' Build_XML_From_Sparse_Table wrote with this DataTable name.
                            m_Execution_Command.Records_Returned = ds_Unit.Tables("LVM_V2_Unit_Out").Rows.Count
                        Else
                            m_Execution_Command.Records_Returned = 0
                        End If
                        If m_Execution_Command.Records_Returned > 0 Then
                            Write_Settings(XML.Create_Data_Table_From_XML_String(Unit_Data_Response, "LVM_V2_Unit_Out"))
                            ' Any occurrence of "ERROR" in the response, in any letter case, also
                            ' copies the raw text to the ERRORS subfolder. The normal output file
                            ' below is still written.
                            If InStr(Unit_Data_Response.ToUpper, "ERROR", CompareMethod.Text) > 0 Then
                                XML.Write_XML_To_Disk(m_Configuration.Output_Folder & "\ERRORS", "ERROR-" & file_Unit, Unit_Data_Response)
                            End If
                            ' The parsed table is serialised again through the same builder, so
                            ' the written file has the same shape as the fetched XML.
                            System.IO.File.WriteAllText(m_Configuration.Output_Folder & "\" & file_Unit, Build_XML_From_Sparse_Table(ds_Unit.Tables("LVM_V2_Unit_Out")))
                        End If
                        Unit_Data_Response = Nothing
                        ds_Unit = Nothing
                    Else
                        ' A Nothing response means the fetch method caught and logged an
                        ' exception. Throwing here stops the run and sends the resource message to
                        ' Execute's Catch block, so the interval stream is not processed.
                        Throw New Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)
                    End If
                End If

                If m_Configuration.interval_Enabled Then


                    ' Same sequence as the unit stream: count rows, save the run date, copy any
                    ' text containing "ERROR", then write the file. It uses the interval table
                    ' name and file name.
                    If Not IsNothing(Unit_Interval_Data_Response) Then

                        Dim ds_Unit_Interval = New DataSet()
                        ds_Unit_Interval = XML.Create_Data_Set_From_XML_String(Unit_Interval_Data_Response, "LVM_V2_Unit_Interval")
                        If ds_Unit_Interval.Tables.Count > 0 Then
                            m_Execution_Command.Records_Returned = ds_Unit_Interval.Tables("LVM_V2_Unit_Interval_Out").Rows.Count
                        Else
                            m_Execution_Command.Records_Returned = 0
                        End If

                        If m_Execution_Command.Records_Returned > 0 Then
                            Write_Settings(XML.Create_Data_Table_From_XML_String(Unit_Interval_Data_Response, "LVM_V2_Unit_Interval_Out"))
                            If InStr(Unit_Interval_Data_Response.ToUpper, "ERROR", CompareMethod.Text) > 0 Then
                                XML.Write_XML_To_Disk(m_Configuration.Output_Folder & "\ERRORS", "ERROR-" & file_Unit_Interval, Unit_Interval_Data_Response)
                            End If
                            System.IO.File.WriteAllText(m_Configuration.Output_Folder & "\" & file_Unit_Interval, Build_XML_From_Sparse_Table(ds_Unit_Interval.Tables("LVM_V2_Unit_Interval_Out")))
                        End If
                        Unit_Interval_Data_Response = Nothing
                        ds_Unit_Interval = Nothing
                    Else
                        Throw New Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)
                    End If

                End If

            Else

                ' Reached when the last run is not in the past or Call_Service is off. A small XML
                ' document holding an ERROR element is written to the ERRORS subfolder under a
                ' timestamped name, and no service call is made.
                XML.Write_XML_To_Disk(m_Configuration.Output_Folder & "\ERRORS", "ERROR-" & Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString(), "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " standalone=" & Chr(34) & "True" & Chr(34) & "?>" & vbNewLine & "<ERROR> File doesn't exist. </ERROR>")

            End If

            Log_Message_Robust("Execute", "Connector Execution ends.", Logging.Log_Entry_Type.Debug_Data, "Completed at :: " & Now().ToString())


        Catch ex As Exception
            Log_Message_Error_Operational("Execute", ex)
        Finally
            ' Clearing the shared configuration forces the next Execute to reload it and stops
            ' later calls from seeing this run's settings.
            m_Configuration = Nothing
        End Try
        Return m_Execution_Command
    End Function
#End Region

#Region "Unit - Data Fetch- Get Last Traslation from Unit  from Service resource"

    ''' <summary>
    ''' Converts the unit endpoint's JSON into XML text. Each unit becomes one row, or one row per
    ''' group when it has groups. For example, a unit in 3 groups yields 3 rows that differ only in
    ''' GroupsID and GroupsName. On any exception it logs and returns Nothing, which Execute turns
    ''' into a thrown error.
    ''' </summary>
    Public Shared Function Unit_Data_From_Service_Resource(ByVal m_Configuration As Settings.Configuration_Data, ByVal auth_obj As LVM_Auth_Obj) As String

        Try
            Dim SOAP_Response As String

            Log_Message_Robust("Data_From_Service_Resource(LVM_V2)", " authenticating", Logging.Log_Entry_Type.Debug_Data)

            ' A status of 1 is only logged, and the fetch still proceeds with whatever sessionId
            ' was returned. A missing sessionId makes ToString throw, which ends in the Catch
            ' block.
            If auth_obj.status = 1 Then
                Log_Message("Data_From_Service_Resource(LVM_V2)", " Login Error", Logging.Log_Entry_Type.Error_Querying_Web_Service)
            End If
            SOAP_Response = Get_LVM_Unit(m_Configuration, auth_obj.sessionId.ToString)
            ' The whole response is compared, after turning double quotes into single quotes, with
            ' a bare status-1 body; only an exact match is logged as an expired session.
            If Replace(SOAP_Response, Chr(34), "'", , , CompareMethod.Text) = "'status':1" Then
                Log_Message("Data_From_Service_Resource(LVM_V2)", " Session expired", Logging.Log_Entry_Type.Error_Login_Operational)
            End If
            Log_Message_Robust("Data_From_Service_Resource(LVM_V2)", " Retrieved Unit response", Logging.Log_Entry_Type.Debug_Data)

            ' A non-JSON body, such as the "ERROR" marker from Get_LVM_Unit, makes this
            ' deserialization throw, so the method returns Nothing.
            Dim LVM_outList As LvmResult() = JsonConvert.DeserializeObject(Of LvmResult())(SOAP_Response)


            ' The table name becomes the row element name in the built XML, and Execute later
            ' looks up the same name. Renaming it here requires the same change there.
            Dim dt As New DataTable("LVM_V2_Unit_Out")

            dt.Columns.Add("id", GetType(String))
            dt.Columns.Add("name", GetType(String))
            dt.Columns.Add("latitude", GetType(String))
            dt.Columns.Add("longitude", GetType(String))
            dt.Columns.Add("speed", GetType(String))
            dt.Columns.Add("uniqueId", GetType(String))
            dt.Columns.Add("phone", GetType(String))
            dt.Columns.Add("course", GetType(String))
            dt.Columns.Add("timestamp", GetType(String))
            dt.Columns.Add("enginHour", GetType(String))
            dt.Columns.Add("mileage", GetType(String))
            dt.Columns.Add("GroupsID", GetType(String))
            dt.Columns.Add("GroupsName", GetType(String))
            Dim GroupsID As String
            Dim GroupsName As String
            For Each lvmOut As LvmResult In LVM_outList
                If IsNothing(lvmOut.Groups) Then
                    ' Only eleven values are supplied, so the two group columns are left as DBNull
                    ' and become empty elements in the built XML.
                    dt.Rows.Add(lvmOut.Id _
                                , lvmOut.Name _
                                , lvmOut.Latitude _
                                , lvmOut.Longitude _
                                , lvmOut.Speed _
                                , lvmOut.UniqueId _
                                , lvmOut.Phone _
                                , lvmOut.Course _
                                , lvmOut.Timestamp _
                                , lvmOut.EnginHour _
                                , lvmOut.Mileage _
                                )
                Else
                    For Each Group_out In lvmOut.Groups

                        GroupsID = Group_out.Id
                        GroupsName = Group_out.Name

                        dt.Rows.Add(lvmOut.Id _
                                    , lvmOut.Name _
                                    , lvmOut.Latitude _
                                    , lvmOut.Longitude _
                                    , lvmOut.Speed _
                                    , lvmOut.UniqueId _
                                    , lvmOut.Phone _
                                    , lvmOut.Course _
                                    , lvmOut.Timestamp _
                                    , lvmOut.EnginHour _
                                    , lvmOut.Mileage _
                                    , GroupsID _
                                    , GroupsName _
                                    )
                    Next
                End If
            Next
            Return Build_XML_From_Sparse_Table(dt)


        Catch ex As Exception
            Log_Message("Data_From_Service_Resource(LVM_V2)", ex.Message, Logging.Log_Entry_Type.Error_Login_Operational)


        End Try

    End Function

#End Region

#Region "Unit Interval - Data Fetch- Get Last Traslation from Unit  from Service resource"

    ''' <summary>
    ''' Same flow as the unit fetch, with two sensor columns added. Rows are expanded for every
    ''' combination of sensor and group. For example, a unit with 2 sensors and 3 groups yields 6
    ''' rows, ordered with sensors outer and groups inner. A unit with neither yields one row, with
    ''' the last four columns empty.
    ''' </summary>
    Public Shared Function Unit_Interval_Data_From_Service_Resource(ByVal m_Configuration As Settings.Configuration_Data, ByVal auth_obj As LVM_Auth_Obj) As String

        Try
            Dim SOAP_Response As String

            ' As in the unit fetch, a login status of 1 is only logged and the request still goes
            ' out.
            If auth_obj.status = 1 Then
                Log_Message("Unit_Interval_Data_Fetch(LVM_V2)", " Login Error", Logging.Log_Entry_Type.Error_Querying_Web_Service)
            End If
            SOAP_Response = Get_LVM_Unit_Interval(m_Configuration, auth_obj.sessionId.ToString)
            If Replace(SOAP_Response, Chr(34), "'", , , CompareMethod.Text) = "'status':1" Then
                Log_Message("Data_From_Service_Resource(LVM_V2)", " Session expired", Logging.Log_Entry_Type.Error_Login_Operational)
            End If
            Log_Message_Robust("Unit_Interval_Data_Fetch(LVM_V2)", " Retrieved Unit response", Logging.Log_Entry_Type.Debug_Data)

            ' Deserialization throws on a non-JSON body such as "ERROR", and the Catch block then
            ' returns Nothing.
            Dim LVM_outList As LvmResult() = JsonConvert.DeserializeObject(Of LvmResult())(SOAP_Response)
            Dim dt As New DataTable("LVM_V2_Unit_Interval_Out")

            dt.Columns.Add("id", GetType(String))
            dt.Columns.Add("name", GetType(String))
            dt.Columns.Add("latitude", GetType(String))
            dt.Columns.Add("longitude", GetType(String))
            dt.Columns.Add("speed", GetType(String))
            dt.Columns.Add("uniqueId", GetType(String))
            dt.Columns.Add("phone", GetType(String))
            dt.Columns.Add("course", GetType(String))
            dt.Columns.Add("timestamp", GetType(String))
            dt.Columns.Add("enginHour", GetType(String))
            dt.Columns.Add("mileage", GetType(String))
            dt.Columns.Add("SensorName", GetType(String))
            dt.Columns.Add("SensorValue", GetType(String))
            dt.Columns.Add("GroupsID", GetType(String))
            dt.Columns.Add("GroupsName", GetType(String))

            Dim SensorName As String
            Dim SensorValue As String
            Dim GroupsID As String
            Dim GroupsName As String

            For Each lvmOut As LvmResult In LVM_outList
                If IsNothing(lvmOut.Sensors) AndAlso IsNothing(lvmOut.Groups) Then
                    dt.Rows.Add(lvmOut.Id _
                                , lvmOut.Name _
                                , lvmOut.Latitude _
                                , lvmOut.Longitude _
                                , lvmOut.Speed _
                                , lvmOut.UniqueId _
                                , lvmOut.Phone _
                                , lvmOut.Course _
                                , lvmOut.Timestamp _
                                , lvmOut.EnginHour _
                                , lvmOut.Mileage _
                                )
                ElseIf Not IsNothing(lvmOut.Sensors) AndAlso IsNothing(lvmOut.Groups) Then
                    ' Each sensor entry contributes its key as SensorName and its value as
                    ' SensorValue. The group columns are left as DBNull because only thirteen
                    ' values are passed.
                    For Each Sensor_outList In lvmOut.Sensors

                        ' Each sensor's name and value are taken as the service sent them.
                        SensorName = Sensor_outList.Key
                        SensorValue = Sensor_outList.Value

                        'Sensorkey = name,value
                        dt.Rows.Add(lvmOut.Id _
                                    , lvmOut.Name _
                                    , lvmOut.Latitude _
                                    , lvmOut.Longitude _
                                    , lvmOut.Speed _
                                    , lvmOut.UniqueId _
                                    , lvmOut.Phone _
                                    , lvmOut.Course _
                                    , lvmOut.Timestamp _
                                    , lvmOut.EnginHour _
                                    , lvmOut.Mileage _
                                    , SensorName _
                                    , SensorValue _
                                    )
                    Next
                ElseIf IsNothing(lvmOut.Sensors) AndAlso Not IsNothing(lvmOut.Groups) Then

                    ' Empty strings fill the sensor columns, so the group values land in columns
                    ' 14 and 15 rather than shifting left.
                    For Each Group_out In lvmOut.Groups

                        GroupsID = Group_out.Id
                        GroupsName = Group_out.Name

                        dt.Rows.Add(lvmOut.Id _
                    , lvmOut.Name _
                    , lvmOut.Latitude _
                    , lvmOut.Longitude _
                    , lvmOut.Speed _
                    , lvmOut.UniqueId _
                    , lvmOut.Phone _
                    , lvmOut.Course _
                    , lvmOut.Timestamp _
                    , lvmOut.EnginHour _
                    , lvmOut.Mileage _
                    , "" _
                    , "" _
                    , GroupsID _
                    , GroupsName _
                    )
                    Next
                ElseIf Not IsNothing(lvmOut.Sensors) AndAlso Not IsNothing(lvmOut.Groups) Then
                    ' The cross product is built here: every sensor is paired with every group,
                    ' giving sensors times groups rows for this unit.
                    For Each Sensor_outList In lvmOut.Sensors
                        SensorName = Sensor_outList.Key
                        SensorValue = Sensor_outList.Value

                        For Each Group_out In lvmOut.Groups

                            GroupsID = Group_out.Id
                            GroupsName = Group_out.Name

                            'Sensorkey = name,value
                            dt.Rows.Add(lvmOut.Id _
                                        , lvmOut.Name _
                                        , lvmOut.Latitude _
                                        , lvmOut.Longitude _
                                        , lvmOut.Speed _
                                        , lvmOut.UniqueId _
                                        , lvmOut.Phone _
                                        , lvmOut.Course _
                                        , lvmOut.Timestamp _
                                        , lvmOut.EnginHour _
                                        , lvmOut.Mileage _
                                        , SensorName _
                                        , SensorValue _
                                        , GroupsID _
                                        , GroupsName _
                                        )
                        Next
                    Next

                End If

            Next
            ' Unit entries matching none of the four branches cannot occur, because the conditions
            ' cover every null and non-null combination of Sensors and Groups.
            Return Build_XML_From_Sparse_Table(dt)
        Catch ex As Exception
            Log_Message("Unit_Interval_Data_Fetch(LVM_V2)", ex.Message, Logging.Log_Entry_Type.Error_Login_Operational)


        End Try

    End Function

#End Region

#Region "Login"

    ''' <summary>
    ''' Posts the credentials as a URL-encoded form to Authentication_URI and returns the raw
    ''' response body. Nothing values become empty strings before escaping. ContentLength is set
    ''' before the request stream is opened, as WebRequest requires. Any failure is logged and
    ''' returns "ERROR", which the caller's JSON parse then rejects.
    ''' </summary>
    Public Shared Function Authenticate_LVM(ByVal m_Configuration As Settings.Configuration_Data) As String
        Try

            Dim request_msg As WebRequest = WebRequest.Create(m_Configuration.Authentication_URI)
            ' Set the Method property of the request to POST.
            request_msg.Method = "POST"
            ' Create POST data and convert it to a byte array.
            Dim postData As String = "userId=" & Uri.EscapeDataString(If(m_Configuration.Username, "")) & "&password=" & Uri.EscapeDataString(If(m_Configuration.Password, ""))
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(postData)
            ' Set the ContentType property of the WebRequest.
            request_msg.ContentType = "application/x-www-form-urlencoded"
            ' Set the ContentLength property of the WebRequest.
            request_msg.ContentLength = byteArray.Length
            ' Get the request stream. The streams and the response are closed also on an error.
            Using dataStream As IO.Stream = request_msg.GetRequestStream()
                ' Write the data to the request stream.
                dataStream.Write(byteArray, 0, byteArray.Length)
            End Using
            ' Get the response.
            Using response As WebResponse = request_msg.GetResponse()
                ' Open the stream containing content returned by the server using a StreamReader.
                Using reader As New IO.StreamReader(response.GetResponseStream())
                    ' Read the content.
                    Return reader.ReadToEnd()
                End Using
            End Using

        Catch ex As Exception
            Log_Message("LVM Auth Error(LVM_V2)", ex.Message, Logging.Log_Entry_Type.Error_Login_Operational)
            Return "ERROR"

        End Try

    End Function

#End Region

#Region "Retrieve LVM_Track Last Point"
    ''' <summary>
    ''' Replaces the "&lt;sessionId&gt;" placeholder in Service_Unit_URI and returns the raw body of
    ''' a GET. Any exception, including a failed cast if the response is not HTTP, is logged and
    ''' returns "ERROR".
    ''' </summary>
    Public Shared Function Get_LVM_Unit(ByVal m_Configuration As Settings.Configuration_Data, ByVal Session_ID As String) As String
        Try


            Dim request_msg As WebRequest = WebRequest.Create(m_Configuration.Service_Unit_URI.Replace("<sessionId>", Session_ID))
            ' Set the Method property of the request to GET.
            request_msg.Method = "Get"
            ' Get the response. It and its stream are closed also on an error.
            Dim responseFromServer As String
            Using response As WebResponse = request_msg.GetResponse()
                ' Display the status.

                Console.WriteLine(CType(response, HttpWebResponse).StatusDescription)

                ' Open the stream using a StreamReader for easy access.
                Using reader As New IO.StreamReader(response.GetResponseStream())
                    ' Read the content.
                    responseFromServer = reader.ReadToEnd()
                End Using
            End Using
            ' Display the content.
            Console.WriteLine(responseFromServer)

            ' Only the first 20 characters are logged; Left returns the whole string when it is
            ' shorter.
            Log_Message_Robust("Get_LVM_Unit", "Partial Response Follows", Logging.Log_Entry_Type.Debug_Data, "Partial Response:: " & Left(responseFromServer, 20))

            Return responseFromServer

        Catch ex As Exception
            Log_Message("LVM Unit  Fetch Error(LVM_V2)", ex.Message, Logging.Log_Entry_Type.Error_Querying_Web_Service)
            Return "ERROR"

        End Try

    End Function
#End Region

#Region "Get Interval Retrieve for last ERROR or Settings or last 7 days"
    ''' <summary>
    ''' Builds the interval query from Service_Unit_Interval_URI by filling three placeholders.
    ''' "&lt;fromdate&gt;" is seven days before now on a first run (Last_Run_Date is MinValue),
    ''' otherwise the saved last run time. "&lt;todate&gt;" is now. Because Execute updates
    ''' Last_Run_Date only after this call, consecutive runs request adjacent ranges.
    ''' </summary>
    Public Shared Function Get_LVM_Unit_Interval(ByVal m_Configuration As Settings.Configuration_Data, ByVal Session_ID As String) As String

        Try
            Dim fromdate As String
            Dim URI As String

            If m_Configuration.Last_Run_Date = DateTime.MinValue Then
                ' Dates are formatted with the invariant culture, so "/" is always sent as a
                ' slash whatever the culture of the machine running the connector.
                fromdate = Now.AddDays(-7).ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture)
            Else
                fromdate = m_Configuration.Last_Run_Date.ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture)
            End If
            URI = m_Configuration.Service_Unit_Interval_URI
            URI = URI.Replace("<sessionId>", Session_ID)
            URI = URI.Replace("<todate>", Now().ToString("yyyy/MM/dd HH:mm", System.Globalization.CultureInfo.InvariantCulture))
            URI = URI.Replace("<fromdate>", fromdate)
            ' The date format holds a space between date and time, so each filled date adds one
            ' space that is encoded as "%20", giving values such as "yyyy/MM/dd%20HH:mm". A single
            ' Replace already encodes every space, so the loop ends after one pass.
            While URI.Contains(" ")
                URI = URI.Replace(" ", "%20")
            End While
            ' The request is a GET with no body; the status line and full response are echoed to
            ' the console before returning.
            Dim request_msg As WebRequest = WebRequest.Create(URI)
            ' Set the Method property of the request to GET.
            request_msg.Method = "Get"
            ' Get the response. It and its stream are closed also on an error.
            Dim responseFromServer As String
            Using response As WebResponse = request_msg.GetResponse()
                ' Display the status.
                Console.WriteLine(CType(response, HttpWebResponse).StatusDescription)

                ' Open the stream using a StreamReader for easy access.
                Using reader As New IO.StreamReader(response.GetResponseStream())
                    ' Read the content.
                    responseFromServer = reader.ReadToEnd()
                End Using
            End Using
            ' Display the content.
            Console.WriteLine(responseFromServer)

            Log_Message_Robust("Get_LVM_Unit_Interval", "Partial Response Follows", Logging.Log_Entry_Type.Debug_Data, "Partial Response:: " & Left(responseFromServer, 20))

            Return responseFromServer

        Catch ex As Exception
            ' Errors are logged under their own source name and reported as "ERROR", so the caller
            ' fails on its JSON parse and returns Nothing to Execute.
            Log_Message("LVM Unit Interval Fetch Error(LVM_V2)", ex.Message, Logging.Log_Entry_Type.Error_Querying_Web_Service)
            Return "ERROR"

        End Try
    End Function
#End Region

#Region "CLEAN UP minor UCT timee Zone issues"

    ''' <summary>
    ''' Strips a trailing Z from the closing tags of the two named time elements, in place through
    ''' ByRef. For example, "10:00:00Z&lt;/dateTime&gt;" becomes "10:00:00&lt;/dateTime&gt;", so the
    ''' text no longer carries the UTC designator.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)

        SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
        SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")

    End Sub

#End Region

#Region "BUILD XML FROM FLAT_TABLE"
    ''' <summary>
    ''' Serialises a table as an LVM_V2_Output root holding one element per row, named after the
    ''' table, with one child per column. Values pass through SecurityElement.Escape, so characters
    ''' such as &amp; and &lt; become entities. DBNull cells become empty elements. On an exception
    ''' it logs and returns Nothing.
    ''' </summary>
    Private Shared Function Build_XML_From_Sparse_Table(ByVal dt As DataTable) As String

        Dim xmlString As String
        Dim r As Object


        Try

            xmlString = "<LVM_V2_Output>"
            For Each r In dt.Rows
                xmlString = xmlString & "<" & dt.TableName & ">"
                For Each c In dt.Columns
                    ' Columns are written in table order and by name, so the column names must be
                    ' valid XML element names.
                    xmlString = xmlString & "<" & c.columnname & ">" & System.Security.SecurityElement.Escape(r(c.columnname).ToString) & "</" & c.columnname & ">"
                Next
                xmlString = xmlString & "</" & dt.TableName & ">"
            Next
            xmlString = xmlString & "</LVM_V2_Output>"
            Return xmlString
        Catch ex As Exception
            Log_Message_Error_Operational("LVMTrack", ex)
        End Try

    End Function
#End Region

#Region "Error Extension"
    ''' <summary>
    ''' Joins successive errors with a newline. For example, a second error produces "A :: first" on
    ''' one line and "B :: second" on the next. Error_Message must already be a non-Nothing string,
    ''' because its Length is read first.
    ''' </summary>
    Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)
        With m_Execution_Command
            If .Error_Message.Length > 0 Then .Error_Message &= vbNewLine
            .Error_Message &= Error_Source & " :: " & Error_Message
        End With
    End Sub
#End Region
End Class
