' Keeps a scheduler's connector and trigger configuration in an XML file under the all-users
' application data folder, and works out which connectors are due to run. Callers read that file
' either as a DataSet or as Configuration_Data structures, change it, and write it back through
' the save functions. Table_Ensure gives each table a fixed set of columns so that rows map to and
' from the structures by column name. Read_Queue drops the triggers of inactive connectors,
' Run_Connectors passes each remaining trigger through Run_Schedule_Item to collect the due
' connector keys, and Update_Queue records each run's outcome. A second XML file holds only a
' refresh timestamp.
Namespace Scheduler
''' <summary>
''' Has only shared members and constants, and its private constructor keeps code outside the class
''' from creating instances with New.
''' </summary>
Public Class Queue


#Region "Class Constants"
    ''' <summary>
    ''' Matches Data_Set_Name_Scheduler_Configuration, so the DataSets for both XML files carry the
    ''' same name.
    ''' </summary>
    Public Const Data_Set_Name_Configuration As String = "Configuration"

    Public Const Data_Set_Table_Name_Connector As String = "Connector"

    Public Const Data_Set_Table_Name_Trigger As String = "Trigger"

    ''' <summary>
    ''' Separates the weekly entries and the monthly day numbers in trigger data, e.g. Weekly
    ''' "Monday~08:00|Friday~17:00" or Monthly "1|15~06:00".
    ''' </summary>
    Public Const Day_Splitter As String = "|"

    ''' <summary>
    ''' Separates the times of a Daily trigger ("08:00~17:00"), a day name from its time in a Weekly
    ''' entry, and the day list from the time in a Monthly trigger.
    ''' </summary>
    Public Const Time_Splitter As String = "~"

    Public Const Data_Set_Name_Scheduler_Configuration As String = "Configuration"

    Public Const Data_Set_Table_Name_Scheduler As String = "Scheduler"

#End Region

#Region "Enumerations"
    ''' <summary>
    ''' Stored in the Trigger table as its Byte code, e.g. Weekly as 30; Run_Schedule_Item has no
    ''' case for None, so a None trigger is never reported as due.
    ''' </summary>
    Public Enum Trigger_Types As Byte
        None = 0
        Periodic_Minutes = 10
        Periodic_Hours = 11
        Periodic_Days = 12
        Daily = 20
        Weekly = 30
        Monthly = 40
    End Enum

#End Region

#Region "Structures"
    ''' <summary>
    ''' Both lists exist only after the Boolean constructor runs, and that constructor never reads
    ''' its argument; a default-initialized value leaves Connectors and Triggers as Nothing, so the
    ''' Add methods would throw on it.
    ''' </summary>
    Public Structure Configuration_Data
        Public Connectors As List(Of Connector_Data)
        Public Triggers As List(Of Trigger_Data)

        Public Sub New(ByVal Initialize As Boolean)
            Connectors = New List(Of Connector_Data)
            Triggers = New List(Of Trigger_Data)
        End Sub

        Public Sub Add_Connector(ByVal This_Connector As Connector_Data)
            If Not IsNothing(This_Connector) Then
                Connectors.Add(This_Connector)
            End If
        End Sub

        ''' <summary>
        ''' Builds a Connector_Data from the separate values and hands it to the single-argument
        ''' overload, so both overloads add to the list in the same way.
        ''' </summary>
        Public Sub Add_Connector(ByVal Connector_Key As String, _
                                 ByVal Connector_Name As String, _
                                 ByVal Connector_Description As String, _
                                 ByVal Connector_Access_Type As String, _
                                 ByVal Configured As Boolean, _
                                 ByVal Active As Boolean, _
                                 ByVal Last_Run_Date As DateTime, _
                                 ByVal Last_Status_Message As String, _
                                 ByVal Last_Records_Returned As Integer)
            Add_Connector( _
                New Connector_Data(Connector_Key, _
                                   Connector_Name, _
                                   Connector_Description, _
                                   Connector_Access_Type, _
                                   Configured, _
                                   Active, _
                                   Last_Run_Date, _
                                   Last_Status_Message, _
                                   Last_Records_Returned))
        End Sub

        Public Sub Add_Trigger(ByVal This_Trigger As Trigger_Data)
            If Not IsNothing(This_Trigger) Then
                Triggers.Add(This_Trigger)
            End If
        End Sub

        ''' <summary>
        ''' Builds a Trigger_Data from its four parts and passes it to the single-argument overload.
        ''' </summary>
        Public Sub Add_Trigger(ByVal Connector_Key As String, _
                               ByVal Description As String, _
                               ByVal Trigger_Type As Trigger_Types, _
                               ByVal Trigger_Data As String)
            Add_Trigger( _
                New Trigger_Data(Connector_Key, _
                                 Description, _
                                 Trigger_Type, _
                                 Trigger_Data))
        End Sub
    End Structure


    ''' <summary>
    ''' Each field has the same name as a column of the Connector table, and the two row-mapping
    ''' functions copy values field by field between them.
    ''' </summary>
    Public Structure Connector_Data
        Public Connector_Key As String
        Public Connector_Name As String
        Public Connector_Description As String
        Public Connector_Access_Type As String
        Public Configured As Boolean
        Public Active As Boolean
        Public Last_Run_Date As DateTime
        Public Last_Status_Message As String
        Public Last_Records_Returned As Integer

        ''' <summary>
        ''' When the optional arguments are left out, the connector is unconfigured and inactive,
        ''' its last run date is #12:00:00 AM# (which in Visual Basic is DateTime.MinValue), its
        ''' status is "OK" and its record count is zero.
        ''' </summary>
        Public Sub New(ByVal l_Connector_Key As String, _
                       ByVal l_Connector_Name As String, _
                       ByVal l_Connector_Description As String, _
                       ByVal l_Connector_Access_Type As String, _
                       Optional ByVal l_Configured As Boolean = False, _
                       Optional ByVal l_Active As Boolean = False, _
                       Optional ByVal l_Last_Run_Date As DateTime = #12:00:00 AM#, _
                       Optional ByVal l_Last_Status_Message As String = "OK", _
                       Optional ByVal l_Last_Records_Returned As Integer = 0)
            Connector_Key = l_Connector_Key
            Connector_Name = l_Connector_Name
            Connector_Description = l_Connector_Description
            Connector_Access_Type = l_Connector_Access_Type
            Configured = l_Configured
            Active = l_Active
            Last_Run_Date = l_Last_Run_Date
            Last_Status_Message = l_Last_Status_Message
            Last_Records_Returned = l_Last_Records_Returned
        End Sub
    End Structure

    ''' <summary>
    ''' Mirrors one row of the Trigger table, and Run_Schedule_Item reads the same values straight
    ''' from DataRows.
    ''' </summary>
    Public Structure Trigger_Data
        Public Connector_Key As String
        Public Description As String
        Public Trigger_Type As Trigger_Types
        ''' <summary>
        ''' Takes the constructor's trigger data argument and is written to and read from the
        ''' Trigger_Data column; how it is parsed depends on Trigger_Type.
        ''' </summary>
        Public l As String

        Public Sub New(ByVal l_Connector_Key As String, _
                       ByVal l_Description As String, _
                       ByVal l_Trigger_Type As Trigger_Types, _
                       ByVal l_Trigger_Data As String)
            Connector_Key = l_Connector_Key
            Description = l_Description
            Trigger_Type = l_Trigger_Type
            l = l_Trigger_Data
        End Sub
    End Structure
#End Region

#Region "File Names/Locations"
    ''' <summary>
    ''' Every read of this property checks the disk, creates the folder if it is missing, and on
    ''' first use writes a seed file holding empty Connector and Trigger tables, so callers can pass
    ''' ReadXml a file that exists.
    ''' </summary>
    Public Shared ReadOnly Property File_Path_And_Name() As String
        Get
            Dim result As String
            Dim directory_path As String

            directory_path = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\"

            If Not My.Computer.FileSystem.DirectoryExists(directory_path) Then
                My.Computer.FileSystem.CreateDirectory(directory_path)
            End If

            ' The base file name comes from the project resources, with ".xml" added to it.
            result = directory_path & My.Resources.File_Name_Queue & ".xml"

            If Not My.Computer.FileSystem.FileExists(result) Then
                Dim ds_Config As New DataSet(Data_Set_Name_Configuration)

                With ds_Config
                    .Tables.Add(Table_Create(Data_Set_Table_Name_Connector))
                    .Tables.Add(Table_Create(Data_Set_Table_Name_Trigger))
                    ' AcceptChanges runs before WriteXml so the file holds plain rows without
                    ' pending-change markers.
                    .AcceptChanges()
                    .WriteXml(result)
                End With
            End If

            Return result
        End Get
    End Property


    ''' <summary>
    ''' Works like File_Path_And_Name, except that the seed file holds one Scheduler row stamped
    ''' with the current time, so Rows(0) is present when the file is first read.
    ''' </summary>
    Public Shared ReadOnly Property File_Path_And_Name_For_Scheduler() As String
        Get
            Dim result As String
            Dim directory_path As String

            directory_path = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\"

            If Not My.Computer.FileSystem.DirectoryExists(directory_path) Then
                My.Computer.FileSystem.CreateDirectory(directory_path)
            End If

            result = directory_path & My.Resources.File_Name_Scheduler & ".xml"

            If Not My.Computer.FileSystem.FileExists(result) Then
                Dim ds_Config As New DataSet(Data_Set_Name_Scheduler_Configuration)
                Dim dr As DataRow
                Dim dt As DataTable


                With ds_Config
                    .Tables.Add(Table_Create(Data_Set_Table_Name_Scheduler))

                    dt = .Tables(Data_Set_Table_Name_Scheduler)
                    dr = dt.NewRow()
                    ' Table_Ensure adds this column untyped, which makes it a String column, so
                    ' Now() is stored as text in the current culture's date format.
                    dr("Notify_Scheduler_Refresh_Date") = Now()
                    dt.Rows.Add(dr)
                    dt.AcceptChanges()

                    .AcceptChanges()
                    .WriteXml(result)
                End With
            End If

            Return result
        End Get
    End Property

    ''' <summary>
    ''' Puts the current time into the first row of the scheduler file and writes the file back;
    ''' returns "" on success or the exception message.
    ''' </summary>
    Public Shared Function Save_Notify_Scheduler_Refresh_Date() As String
        Dim result As String = ""
        Dim ds_Configuration As DataSet
        Dim dr As DataRow
        Try

            ds_Configuration = New DataSet(Data_Set_Name_Configuration)

            ' ReadXml infers the table and columns from the file, because this DataSet starts with
            ' no schema.
            ds_Configuration.ReadXml(File_Path_And_Name_For_Scheduler)

            If Not IsNothing(ds_Configuration.Tables(Data_Set_Table_Name_Scheduler).Rows(0)) Then
                dr = ds_Configuration.Tables(Data_Set_Table_Name_Scheduler).Rows(0)
                dr("Notify_Scheduler_Refresh_Date") = Now()
                dr.AcceptChanges()
            End If

            ds_Configuration.AcceptChanges()
            ' The property is read a second time here, but the file now exists, so it is not
            ' seeded again.
            ds_Configuration.WriteXml(File_Path_And_Name_For_Scheduler)
            ds_Configuration = Nothing

        Catch ex As Exception
            result = ex.Message
        End Try
        Return result
    End Function
#End Region

#Region "Trigger Types"
    ''' <summary>
    ''' Builds a Code/Title list of trigger types with titles from resources; the Code column is
    ''' Byte to match the enum's underlying type, and None comes first only when asked for.
    ''' </summary>
    Public Shared Function Trigger_Type_Data(Optional ByVal Return_Trigger_Types_None As Boolean = False) As DataTable
        Dim result As New DataTable("Trigger_Types")

        With result
            With .Columns
                .Add("Code", GetType(Byte))
                .Add("Title")
            End With

            With .Rows
                If Return_Trigger_Types_None Then
                    .Add(Trigger_Types.None, My.Resources.Trigger_Type_None)
                End If

                .Add(Trigger_Types.Periodic_Minutes, My.Resources.Trigger_Type_Periodic_Minutes)
                .Add(Trigger_Types.Periodic_Hours, My.Resources.Trigger_Type_Periodic_Hours)
                .Add(Trigger_Types.Periodic_Days, My.Resources.Trigger_Type_Periodic_Days)
                .Add(Trigger_Types.Daily, My.Resources.Trigger_Type_Daily)
                .Add(Trigger_Types.Weekly, My.Resources.Trigger_Type_Weekly)
                .Add(Trigger_Types.Monthly, My.Resources.Trigger_Type_Monthly)
            End With

            .AcceptChanges()
        End With

        Return result
    End Function
#End Region

#Region "Table Ensure/Create"
    ''' <summary>
    ''' Returns a new table that already has the columns Table_Ensure assigns to its name.
    ''' </summary>
    Private Shared Function Table_Create(ByVal Table_Name As String) As DataTable
        Dim result As New DataTable(Table_Name)
        Table_Ensure(result)
        Return result
    End Function

    ''' <summary>
    ''' Adds only the columns that are missing, so tables read from older or partial files gain the
    ''' full set without losing their rows; each added column is a String column, and a table with
    ''' an unknown name keeps its columns as they are.
    ''' </summary>
    Private Shared Sub Table_Ensure(ByRef dt As DataTable)
        With dt
            Select Case .TableName
                Case Data_Set_Table_Name_Connector
                    With .Columns
                        If Not .Contains("Connector_Key") Then .Add("Connector_Key")
                        If Not .Contains("Connector_Name") Then .Add("Connector_Name")
                        If Not .Contains("Connector_Description") Then .Add("Connector_Description")
                        If Not .Contains("Connector_Access_Type") Then .Add("Connector_Access_Type")
                        If Not .Contains("Configured") Then .Add("Configured")
                        If Not .Contains("Active") Then .Add("Active")
                        If Not .Contains("Last_Run_Date") Then .Add("Last_Run_Date")
                        If Not .Contains("Last_Status_Message") Then .Add("Last_Status_Message")
                        If Not .Contains("Last_Records_Returned") Then .Add("Last_Records_Returned")
                    End With

                Case Data_Set_Table_Name_Trigger
                    With .Columns
                        If Not .Contains("Connector_Key") Then .Add("Connector_Key")
                        If Not .Contains("Description") Then .Add("Description")
                        If Not .Contains("Trigger_Type") Then .Add("Trigger_Type")
                        If Not .Contains("Trigger_Data") Then .Add("Trigger_Data")
                    End With

                Case Data_Set_Table_Name_Scheduler
                    With .Columns
                        If Not .Contains("Notify_Scheduler_Refresh_Date") Then .Add("Notify_Scheduler_Refresh_Date")
                    End With
            End Select
        End With

        dt.AcceptChanges()
    End Sub
#End Region

#Region "Read XML Data Connector/Data Set"
    ''' <summary>
    ''' Returns the connectors and triggers as structures; if reading fails, Nothing is assigned to
    ''' the structure, which gives its default value, so the caller gets Connectors and Triggers as
    ''' Nothing rather than empty lists.
    ''' </summary>
    Public Shared Function Read_As_Configuration_Data() As Configuration_Data
        Dim result As New Configuration_Data(True)
        Dim ds_Configuration As DataSet
        Dim dt As DataTable

        Try
            ds_Configuration = New DataSet(Data_Set_Name_Configuration)
            ds_Configuration.ReadXml(File_Path_And_Name)

            If ds_Configuration.Tables.Contains(Data_Set_Table_Name_Connector) Then
                dt = ds_Configuration.Tables(Data_Set_Table_Name_Connector)
                ' Ensuring the columns first lets the row mapping below find every column name,
                ' even in a file written with fewer columns.
                Table_Ensure(dt)

                For Each dr As DataRow In dt.Rows
                    result.Add_Connector(Add_Connector_From_Table_Row(dr))
                Next
                dt = Nothing

            Else
                ds_Configuration.Tables.Add(Table_Create(Data_Set_Table_Name_Connector))
            End If

            If ds_Configuration.Tables.Contains(Data_Set_Table_Name_Trigger) Then
                dt = ds_Configuration.Tables(Data_Set_Table_Name_Trigger)
                Table_Ensure(dt)

                For Each dr As DataRow In dt.Rows
                    result.Add_Trigger(Add_Trigger_From_Table_Row(dr))
                Next
                dt = Nothing

            Else
                ds_Configuration.Tables.Add(Table_Create(Data_Set_Table_Name_Trigger))
            End If

            ds_Configuration = Nothing

        Catch ex As Exception
            result = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Guarantees that both tables exist in the result; tables already in the file keep only the
    ''' columns that were read, since Table_Ensure is not run on them here. Returns Nothing if the
    ''' file cannot be read.
    ''' </summary>
    Public Shared Function Read_As_Data_Set() As DataSet
        Dim result As New DataSet(Data_Set_Name_Configuration)

        Try
            result.ReadXml(File_Path_And_Name)

            If Not result.Tables.Contains(Data_Set_Table_Name_Connector) Then
                result.Tables.Add(Table_Create(Data_Set_Table_Name_Connector))
            End If

            If Not result.Tables.Contains(Data_Set_Table_Name_Trigger) Then
                result.Tables.Add(Table_Create(Data_Set_Table_Name_Trigger))
            End If

            result.AcceptChanges()

        Catch ex As Exception
            result = Nothing
        End Try

        Return result
    End Function
#End Region

#Region "Add Structures From Table Row"
    ''' <summary>
    ''' Converts the text columns implicitly into Boolean, DateTime and Integer; any failed
    ''' conversion, such as an empty Active cell, makes the function return a default structure
    ''' (empty strings as Nothing, False, MinValue, 0) instead of throwing.
    ''' </summary>
    Private Shared Function Add_Connector_From_Table_Row(ByRef dr As DataRow) As Connector_Data
        Dim result As Connector_Data

        Try
            result.Connector_Key = dr("Connector_Key").ToString
            result.Connector_Name = dr("Connector_Name").ToString
            result.Connector_Description = dr("Connector_Description").ToString
            result.Connector_Access_Type = dr("Connector_Access_Type").ToString
            result.Configured = dr("Configured")
            result.Active = dr("Active")
            result.Last_Run_Date = dr("Last_Run_Date")
            result.Last_Status_Message = dr("Last_Status_Message").ToString
            result.Last_Records_Returned = dr("Last_Records_Returned")

        Catch ex As Exception
            result = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' The stored code, e.g. "20", is converted implicitly to Trigger_Types; a value that is not a
    ''' number returns the default structure.
    ''' </summary>
    Private Shared Function Add_Trigger_From_Table_Row(ByRef dr As DataRow) As Trigger_Data
        Dim result As Trigger_Data

        Try
            result.Connector_Key = dr("Connector_Key").ToString
            result.Description = dr("Description").ToString
            result.Trigger_Type = dr("Trigger_Type")
            result.l = dr("Trigger_Data").ToString

        Catch ex As Exception
            result = Nothing
        End Try

        Return result
    End Function
#End Region

#Region "Save DataSets"
    ''' <summary>
    ''' Reads the current file and appends one row for each connector and trigger in the structure
    ''' after the rows already there; it does not remove existing rows. Returns "" on success or the
    ''' exception message.
    ''' </summary>
    Public Shared Function Save_From_Configuration_Data(ByVal Queue_Configuration As Configuration_Data) As String
        Dim result As String = ""
        Dim ds_Configuration As DataSet
        Dim dt_Connector As DataTable
        Dim dt_Trigger As DataTable

        Try
            ds_Configuration = New DataSet(Data_Set_Name_Configuration)
            ds_Configuration.ReadXml(File_Path_And_Name)

            If ds_Configuration.Tables.Contains(Data_Set_Table_Name_Connector) Then
                dt_Connector = ds_Configuration.Tables(Data_Set_Table_Name_Connector)
                Table_Ensure(dt_Connector)
            Else
                dt_Connector = Table_Create(Data_Set_Table_Name_Connector)
                ds_Configuration.Tables.Add(dt_Connector)
            End If

            If ds_Configuration.Tables.Contains(Data_Set_Table_Name_Trigger) Then
                dt_Trigger = ds_Configuration.Tables(Data_Set_Table_Name_Trigger)
                Table_Ensure(dt_Trigger)
            Else
                dt_Trigger = Table_Create(Data_Set_Table_Name_Trigger)
                ds_Configuration.Tables.Add(dt_Trigger)
            End If

            For Each This_Connector As Connector_Data In Queue_Configuration.Connectors
                Add_Table_Row_From_Connector(dt_Connector, This_Connector)
            Next

            For Each This_Trigger As Trigger_Data In Queue_Configuration.Triggers
                Add_Table_Row_From_Trigger(dt_Trigger, This_Trigger)
            Next

            ' WriteXml is called without a schema, so every value goes back to the file as text
            ' and is re-inferred as a string on the next read.
            ds_Configuration.WriteXml(File_Path_And_Name)

            dt_Trigger = Nothing
            dt_Connector = Nothing
            ds_Configuration = Nothing

            result = ""

        Catch ex As Exception
            result = ex.Message
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Overwrites the queue file with the whole data set as given; returns "" on success or the
    ''' exception message.
    ''' </summary>
    Public Shared Function Save_From_Data_Set(ByRef ds As DataSet) As String
        Dim result As String = ""

        Try
            ds.WriteXml(File_Path_And_Name)
            result = ""

        Catch ex As Exception
            result = ex.Message
        End Try

        Return result
    End Function
#End Region

#Region "Add Row From Structure"
    ''' <summary>
    ''' The table must already have the nine connector columns (Table_Create or Table_Ensure provide
    ''' them); Boolean and date values are stored in their string forms, and the date follows the
    ''' current culture's format.
    ''' </summary>
    Public Shared Sub Add_Table_Row_From_Connector(ByRef dt As DataTable, ByVal Connector As Connector_Data)
        Dim dr As DataRow

        dr = dt.NewRow

        dr("Connector_Key") = Connector.Connector_Key
        dr("Connector_Name") = Connector.Connector_Name
        dr("Connector_Description") = Connector.Connector_Description
        dr("Connector_Access_Type") = Connector.Connector_Access_Type
        dr("Configured") = Connector.Configured
        dr("Active") = Connector.Active
        dr("Last_Run_Date") = Connector.Last_Run_Date
        dr("Last_Status_Message") = Connector.Last_Status_Message
        dr("Last_Records_Returned") = Connector.Last_Records_Returned

        dt.Rows.Add(dr)
        ' Committing each row right away leaves it Unchanged, which Read_Queue's
        ' delete-while-enumerating relies on for rows it later reads.
        dt.AcceptChanges()
    End Sub

    Public Shared Sub Add_Table_Row_From_Trigger(ByRef dt As DataTable, ByVal Trigger As Trigger_Data)
        Dim dr As DataRow

        dr = dt.NewRow

        dr("Connector_Key") = Trigger.Connector_Key
        dr("Description") = Trigger.Description
        ' Stores the numeric code, so Weekly is written as 30 and read back as that number by
        ' Run_Schedule_Item.
        dr("Trigger_Type") = CByte(Trigger.Trigger_Type)
        dr("Trigger_Data") = Trigger.l

        dt.Rows.Add(dr)
        dt.AcceptChanges()
    End Sub
#End Region

#Region "Read Queue"
    ''' <summary>
    ''' Builds the in-memory run queue and never saves it: blank or non-date run dates become one
    ''' month before now, and the triggers of inactive connectors are removed. Returns Nothing when
    ''' no trigger is left or when reading fails.
    ''' </summary>
    Public Shared Function Read_Queue() As DataSet
        Dim result As DataSet
        Dim ds As DataSet
        Dim dt_Connector As DataTable
        Dim dt_Trigger As DataTable
        Dim Connector_Key As String

        Try
            ds = Read_As_Data_Set()

            dt_Connector = ds.Tables(Data_Set_Table_Name_Connector)
            dt_Trigger = ds.Tables(Data_Set_Table_Name_Trigger)

            For Each dr As DataRow In dt_Connector.Rows
                ' Clearing a value that is not a date lets the next check replace it; e.g. at
                ' 10:00 on 15 March a blank or garbled date becomes 10:00 on 15 February.
                If Not IsDate(dr("Last_Run_Date")) Then dr("Last_Run_Date") = ""

                If dr("Last_Run_Date").ToString.Length = 0 Then
                    dr("Last_Run_Date") = Now.AddMonths(-1)
                End If

                ' Active is held as text such as "True" or "False" and is converted with CBool; a
                ' value that cannot be converted ends in the catch, which returns Nothing.
                If CBool(dr("Active")) = False Then
                    Connector_Key = dr("Connector_Key").ToString

                    For Each tdr As DataRow In dt_Trigger.Rows
                        If tdr.RowState <> DataRowState.Deleted AndAlso tdr("Connector_Key").ToString = Connector_Key Then
                            ' Rows read from the file are Unchanged after Read_As_Data_Set, so
                            ' Delete only marks them and the loop can keep enumerating; rows
                            ' already marked are passed over. AcceptChanges below drops them.
                            tdr.Delete()
                        End If
                    Next
                End If
            Next

            ' This commit removes the deleted trigger rows from the table, so the row count below
            ' counts only the triggers that are kept.
            dt_Trigger.AcceptChanges()
            dt_Connector.AcceptChanges()
            ds.AcceptChanges()

            ' When every trigger has been removed nothing can be due, so Nothing is returned, and
            ' callers must check for it before calling Run_Connectors.
            If Not IsNothing(dt_Trigger) And dt_Trigger.Rows.Count = 0 Then
                ds = Nothing
            End If

            result = ds

        Catch ex As Exception
            result = Nothing
        End Try

        Return result
    End Function
#End Region

#Region "Run Connectors"
    ''' <summary>
    ''' Expects the data set from Read_Queue. For each trigger it finds the owning connector's last
    ''' run date and asks Run_Schedule_Item whether the trigger is due, collecting each due
    ''' connector key once in the order found. Any error empties the list.
    ''' </summary>
    Public Shared Function Run_Connectors(ByVal Current_Date As DateTime, ByVal ds_Queue As DataSet) As List(Of String)
        Dim result As New List(Of String)
        Dim Connector_Key As String
        Dim Last_Run_Date As DateTime

        Try
            For Each dr_From_Queue As DataRow In ds_Queue.Tables(Data_Set_Table_Name_Trigger).Rows
                Connector_Key = dr_From_Queue("Connector_Key").ToString
                Last_Run_Date = DateTime.MinValue

                For Each dr_From_Config As DataRow In ds_Queue.Tables(Data_Set_Table_Name_Connector).Rows
                    If dr_From_Config("Last_Run_Date").ToString.Length = 0 Then
                        dr_From_Config("Last_Run_Date") = Now().AddMonths(-1)
                    End If

                    Last_Run_Date = dr_From_Config("Last_Run_Date")

                    If Last_Run_Date <> DateTime.MinValue Then
                        Exit For
                    Else
                        dr_From_Config("Last_Run_Date") = Now().AddMonths(-1)
                        Exit For
                    End If
                Next

                ' Single quotes in the key are doubled for the Select expression, e.g. a'b becomes
                ' 'a''b'; a trigger whose key matches no connector row makes (0) throw, and the
                ' catch clears the whole result.
                Last_Run_Date = CDate(ds_Queue.Tables(Data_Set_Table_Name_Connector).Select("[Connector_Key]='" & dr_From_Queue("Connector_Key").ToString.Replace("'", "''") & "'")(0)("Last_Run_Date"))

                If Run_Schedule_Item(Current_Date, dr_From_Queue, Last_Run_Date) Then
                    ' Several due triggers on one connector still add its key only once.
                    If Not result.Contains(Connector_Key) Then result.Add(Connector_Key)
                End If
            Next

        Catch ex As Exception
            result.Clear()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Works out a proposed next run time from the trigger type and data and reports the trigger as
    ''' due when that time is not after Current_Date. The starting value of one hour past
    ''' Current_Date means "not due" whenever no case sets a time.
    ''' </summary>
    Private Shared Function Run_Schedule_Item(ByVal Current_Date As DateTime, ByVal dr_From_Queue As DataRow, ByVal Last_Run_Date As DateTime) As Boolean
        Dim result As Boolean = False

        Try
            Dim Next_Run_Data As String = dr_From_Queue("Trigger_Data").ToString
            Dim proposed_Next_Run_Date As DateTime = Current_Date.AddHours(1)
            Dim Trigger_Type As Trigger_Types = dr_From_Queue("Trigger_Type")

            Select Case Trigger_Type
                Case Is = Trigger_Types.Periodic_Minutes
                    ' Example: data "30" with a last run at 09:00 gives 09:30, which is due at a
                    ' current time of 09:45 but not at 09:20.
                    proposed_Next_Run_Date = Last_Run_Date.AddMinutes(CInt(Next_Run_Data))
                Case Is = Trigger_Types.Periodic_Hours
                    proposed_Next_Run_Date = Last_Run_Date.AddHours(CInt(Next_Run_Data))
                Case Is = Trigger_Types.Periodic_Days
                    proposed_Next_Run_Date = Last_Run_Date.AddDays(CInt(Next_Run_Data))
                Case Is = Trigger_Types.Daily
                    ' The first listed time later than the last run is chosen, so the order of the
                    ' times decides which one is tested; e.g. "08:00~17:00" with a last run today
                    ' at 08:05 picks 17:00, which is due from 17:00 on.
                    For Each Next_Time As String In Next_Run_Data.Split(Time_Splitter)
                        ' The date part is formatted with a format string from resources and
                        ' joined to the listed time; a time that CDate cannot parse throws, and
                        ' the catch returns False.
                        Dim proposed_Date As DateTime = CDate(Current_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd) & " " & Next_Time)

                        If proposed_Date > Last_Run_Date Then
                            proposed_Next_Run_Date = proposed_Date
                            Exit For
                        End If
                    Next
                Case Is = Trigger_Types.Weekly
                    ' Only entries whose day name equals today's are looked at; an entry with no
                    ' time after the "~" throws on Day_Time(1), and the catch treats the trigger
                    ' as not due.
                    For Each Next_Days_Time As String In Next_Run_Data.Split(Day_Splitter)
                        Dim Day_Time() As String

                        Day_Time = Next_Days_Time.Split(Time_Splitter)

                        If Day_Time.Length > 0 Then
                            Dim Week_Day As String = Day_Time(0)

                            ' DayOfWeek.ToString gives the English enum names, e.g. "Monday",
                            ' whatever the current culture is.
                            If Current_Date.DayOfWeek.ToString = Week_Day Then
                                Dim Next_Time As String = Day_Time(1)
                                Dim proposed_Date As DateTime = CDate(Current_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd) & " " & Next_Time)

                                If proposed_Date > Last_Run_Date Then
                                    proposed_Next_Run_Date = proposed_Date
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                Case Is = Trigger_Types.Monthly
                    Dim Days_Time() As String

                    ' Day numbers come before the "~" and one shared time after it; e.g.
                    ' "1|15~06:00" on the 15th, with the last run a month earlier, proposes 06:00
                    ' today, which is due from 06:00 on. A day such as 31 never matches in a
                    ' shorter month.
                    Days_Time = Next_Run_Data.Split(Time_Splitter)
                    If Days_Time.Length > 0 Then
                        For Each Next_Month_Date As String In Days_Time(0).Split(Day_Splitter)
                            If CInt(Next_Month_Date) = Current_Date.Day Then
                                Dim Next_Time As String = Days_Time(1)
                                Dim proposed_Date As DateTime = CDate(Current_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd) & " " & Next_Time)

                                If proposed_Date > Last_Run_Date Then
                                    proposed_Next_Run_Date = proposed_Date
                                    Exit For
                                End If
                            End If
                        Next
                    End If
            End Select

            ' A time exactly equal to Current_Date counts as due.
            If proposed_Next_Run_Date <= Current_Date Then
                result = True
            End If

        Catch
            ' Any parse or conversion failure in the trigger data counts as "not due" instead of
            ' stopping the caller's loop.
            result = False
        End Try

        Return result
    End Function
#End Region

#Region "Update_Queue"
    ''' <summary>
    ''' Writes a run's date, status and record count into every connector row whose key equals
    ''' Connector_Key (an exact, case-sensitive match) and saves the whole file. Returns False if
    ''' reading, updating or saving fails.
    ''' </summary>
    Public Shared Function Update_Queue(ByVal Connector_Key As String, _
                                        ByVal Run_Date As DateTime, _
                                        ByVal Status_Message As String, _
                                        ByVal Records_Returned As Integer) As Boolean
        Dim result As Boolean = True
        Dim ds As DataSet
        Dim dt_Connector As DataTable

        Try
            ' A blank or whitespace-only status is stored as "OK", the same default Connector_Data
            ' uses.
            If Status_Message.Trim.Length = 0 Then
                Status_Message = "OK"
            End If

            ds = Read_As_Data_Set()
            dt_Connector = ds.Tables(Data_Set_Table_Name_Connector)

            For Each dr As DataRow In dt_Connector.Rows
                If dr("Connector_Key").ToString = Connector_Key Then
                    ' The run date is stored as text in a format taken from resources; Read_Queue
                    ' later uses IsDate on it, and a value that does not parse is reset to one
                    ' month ago.
                    dr("Last_Run_Date") = Run_Date.ToString(My.Resources.DateTime_Format_yyyy_MM_dd_hh_mm_ss_fff_tt)
                    dr("Last_Status_Message") = Status_Message
                    dr("Last_Records_Returned") = Records_Returned
                    dr.AcceptChanges()
                End If

                dr = Nothing
            Next

            dt_Connector.AcceptChanges()
            ds.AcceptChanges()

            ' Save_From_Data_Set returns an empty string on success, so any text means the write
            ' failed.
            If Save_From_Data_Set(ds).Length > 0 Then
                result = False
            End If

        Catch ex As Exception
            result = False
        End Try

        Return result
    End Function
#End Region

    ''' <summary>
    ''' Private, so the class is used only through its shared members.
    ''' </summary>
    Private Sub New()
    End Sub
End Class
End Namespace
