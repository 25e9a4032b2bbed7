' Loads and stores one connector's settings in an XML file that holds a DataSet named
' Configuration, with a single Connector table whose first row carries every value. Read creates
' the file with defaults if it is absent, then patches missing columns and empty cells in memory
' and copies row 0 into a Configuration_Data value. Save reads the file again, patches it the same
' way, overwrites row 0 from the given value and writes the whole DataSet back. The setting names
' are repeated in the structure, Create_Connector_Structure, Ensure_Structure_Table,
' Create_Default_Row, Ensure_Structure_Row, Read and Save, and all of these lists must be kept in
' step when a setting is added. Defaults come from My.Settings, and the default last-run time is
' fifteen minutes before the current time.
Imports System.Xml

Imports belneDor_Core.Utility

Public Class Settings

    ''' <summary>
    ''' Value type that carries the settings between callers and Read/Save; being a structure, it is
    ''' copied on assignment and when passed ByVal, so changes made inside Save never reach the
    ''' caller's copy.
    ''' </summary>
    Public Structure Configuration_Data

        Public Configured As Boolean
        Public Service_URI As String
        Public Customer_Key As String
        Public Username As String
        Public Password As String

        ''' <summary>
        ''' Kept in the file as text written with the Date_Format resource, and turned back into a
        ''' Date by implicit conversion in Read.
        ''' </summary>
        Public Last_Run_Date As Date

        ''' <summary>
        ''' Both flags are stored as text, and Read converts them back implicitly, so the cells must
        ''' hold text that converts to Boolean, such as True or False.
        ''' </summary>
        Public Call_Service As Boolean
        Public Robust_Logging As Boolean
        ''' <summary>
        ''' One folder field for each of the eleven import kinds; each one defaults to blank here
        ''' and in the file.
        ''' </summary>
        Public Event_Import_Folder As String
        Public Job_Actual_Import_Folder As String
        Public Job_Import_Folder As String
        Public Location_Import_Folder As String
        Public Order_Actual_Import_Folder As String
        Public Order_Import_Folder As String
        Public Place_Import_Folder As String
        Public Resource_Allocation_Import_Folder As String
        Public Resource_Check_Import_Folder As String
        Public Resource_Import_Folder As String
        Public Resource_Service_Import_Folder As String
        Public Folders_To_Process_List As String
        ''' <summary>
        ''' Create_Default_Row and Ensure_Structure_Row default this to a comma-separated list of
        ''' eleven names, one for each import folder field above.
        ''' </summary>
        Public SoapEvents_For_Folders As String
        Public Account_Number As String
        Public Company As String

        ''' <summary>
        ''' Customer_Key has no column in the file, so it is set only by this constructor and is
        ''' never filled by Read or written by Save.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)

            ' The value starts unconfigured until a caller sets the flag and saves it.
            Configured = False

            Service_URI = l_Service_URI
            Customer_Key = l_Customer_Key

            Username = ""
            Password = ""

            ' Same default window as the file defaults: called at 10:30, Last_Run_Date becomes
            ' 10:15.
            Last_Run_Date = Now.AddMinutes(-15)

            Call_Service = False
            Robust_Logging = False

            Event_Import_Folder = ""
            Job_Actual_Import_Folder = ""
            Job_Import_Folder = ""
            Location_Import_Folder = ""
            Order_Actual_Import_Folder = ""
            Order_Import_Folder = ""
            Place_Import_Folder = ""
            Resource_Allocation_Import_Folder = ""
            Resource_Check_Import_Folder = ""
            Resource_Import_Folder = ""
            Resource_Service_Import_Folder = ""
            Folders_To_Process_List = ""
            SoapEvents_For_Folders = ""

            Account_Number = ""
            Company = ""

        End Sub

    End Structure

#Region " CONFIGURATION METHODS "

    ' read configuration
    ' 3/5/2013
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data

        ' data
        Read = Nothing

        ' Read starts from Nothing, not from the constructor, so fields default to False, Nothing
        ' strings and Date.MinValue. If an exception occurs, Error_Message gets the
        ' "Settings.Read() == " prefix, and the returned value keeps only the fields assigned
        ' before the failure.
        Try

            ' get folder path and file name
            Dim File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            ' create configuration file if it does not exist
            If Not My.Computer.FileSystem.FileExists(File_Name) Then
                ' Writing a complete default file first means the ReadXml below always finds a
                ' Connector table on a first run.
                Create(File_Name)
            End If

            ' declare data set
            Dim ds As New DataSet("Configuration")

            ' read xml into data set
            ds.ReadXml(File_Name)

            ' get connector table
            Dim dt As DataTable = ds.Tables("Connector")

            ' ensure structure table
            Ensure_Structure_Table(dt)

            ' ensure we have connector data
            If dt.Rows.Count = 0 Then
                ' The added row exists only in memory, because Read never writes back; the file
                ' stays unchanged until Save runs.
                Create_Default_Row(dt)
            End If

            ' get connector data from table
            Dim dr As DataRow
            ' Only the first row is used, so any later rows are ignored here and left as they are
            ' by Save.
            dr = dt.Rows(0)

            ' ensure structure row
            Ensure_Structure_Row(dr)

            ' set return value
            Read.Configured = dr.Item("Configured")

            ' set return value
            Read.Service_URI = dr.Item("Service_URI").ToString
            ' Ensure_Structure_Row replaces only DBNull cells, so this check covers an element
            ' that is present but empty, for example an empty Service_URI element.
            If Read.Service_URI.Length = 0 Then
                Read.Service_URI = My.Settings.Service_URI
            End If

            ' Credentials are returned exactly as they are stored, with no transformation in
            ' either direction.
            Read.Username = dr.Item("Username").ToString
            Read.Password = dr.Item("Password").ToString

            ' If the stored text cannot be converted to a Date, this line throws and Read ends in
            ' the Catch with a partly filled result.
            Read.Last_Run_Date = dr.Item("Last_Run_Date")

            ' An implicit string-to-Boolean conversion happens here, so a cell holding text other
            ' than a Boolean form throws.
            Read.Call_Service = dr.Item("Call_Service")
            Read.Robust_Logging = dr.Item("Robust_Logging")
            ' ToString is enough because Ensure_Structure_Row has already replaced every DBNull,
            ' so each folder value comes back as a String, possibly empty.
            Read.Event_Import_Folder = dr.Item("Event_Import_Folder").ToString
            Read.Job_Actual_Import_Folder = dr.Item("Job_Actual_Import_Folder").ToString
            Read.Job_Import_Folder = dr.Item("Job_Import_Folder").ToString
            Read.Location_Import_Folder = dr.Item("Location_Import_Folder").ToString
            Read.Order_Actual_Import_Folder = dr.Item("Order_Actual_Import_Folder").ToString
            Read.Order_Import_Folder = dr.Item("Order_Import_Folder").ToString
            Read.Place_Import_Folder = dr.Item("Place_Import_Folder").ToString
            Read.Resource_Allocation_Import_Folder = dr.Item("Resource_Allocation_Import_Folder").ToString
            Read.Resource_Check_Import_Folder = dr.Item("Resource_Check_Import_Folder").ToString
            Read.Resource_Import_Folder = dr.Item("Resource_Import_Folder").ToString
            Read.Resource_Service_Import_Folder = dr.Item("Resource_Service_Import_Folder").ToString
            ' These two lists are passed through as raw text; any splitting of the comma-separated
            ' values happens in the callers.
            Read.Folders_To_Process_List = dr.Item("Folders_To_Process_List").ToString
            Read.SoapEvents_For_Folders = dr.Item("SoapEvents_For_Folders").ToString
            ' Account_Number and Company default from My.Settings when their cells were DBNull.
            Read.Account_Number = dr.Item("Account_Number").ToString
            Read.Company = dr.Item("Company").ToString

            ' release data row
            dr = Nothing

            ' release data table
            dt = Nothing

            ' ensure we have Last_Run_Date value
            Ensure_Last_Run_Date(Read)

        Catch ex As Exception

            ' set error message
            Error_Message = "Settings.Read() == " & ex.Message

        End Try

    End Function

    ' save configuration
    ' 3/5/2013
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean

        ' defaults
        Save = True

        ' Unlike Read, Save does not create a missing file. In that case ReadXml throws,
        ' Error_Message gets the "Settings.Save() == " prefix and Save returns False.
        Try

            ' get folder path and file name
            Dim File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            ' declare data set
            Dim ds As New DataSet("Configuration")

            ' read xml into data set
            ds.ReadXml(File_Name)

            ' get connector table
            Dim dt As DataTable = ds.Tables("Connector")

            ' ensure structure table
            Ensure_Structure_Table(dt)

            ' ensure we have connector data
            If dt.Rows.Count = 0 Then
                ' The new row is overwritten right away from m_Configuration and then written out,
                ' so a file with an empty table gains its row here.
                Create_Default_Row(dt)
            End If

            ' get connector data from table
            Dim dr As DataRow
            ' Each save overwrites the first row in place, so the file keeps a single settings
            ' row.
            dr = dt.Rows(0)

            ' ensure structure row
            Ensure_Structure_Row(dr)

            ' protect configuration
            Protect_Configuration(m_Configuration)

            ' set columns
            dr.Item("Configured") = m_Configuration.Configured
            ' A blank or all-space URI has already been replaced by Protect_Configuration. Because
            ' m_Configuration is ByVal, that replacement affects only the file, not the caller's
            ' value.
            dr.Item("Service_URI") = m_Configuration.Service_URI
            dr.Item("Username") = m_Configuration.Username
            dr.Item("Password") = m_Configuration.Password
            ' The format comes from a resource, and Read converts the text back with implicit Date
            ' conversion, so the format must be one that conversion can parse.
            dr.Item("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)

            ' Boolean values go into String columns, so they are stored as their text form.
            dr.Item("Call_Service") = m_Configuration.Call_Service
            dr.Item("Robust_Logging") = m_Configuration.Robust_Logging
            dr.Item("Event_Import_Folder") = m_Configuration.Event_Import_Folder
            dr.Item("Job_Actual_Import_Folder") = m_Configuration.Job_Actual_Import_Folder
            dr.Item("Job_Import_Folder") = m_Configuration.Job_Import_Folder
            dr.Item("Location_Import_Folder") = m_Configuration.Location_Import_Folder
            dr.Item("Order_Actual_Import_Folder") = m_Configuration.Order_Actual_Import_Folder
            dr.Item("Order_Import_Folder") = m_Configuration.Order_Import_Folder
            dr.Item("Place_Import_Folder") = m_Configuration.Place_Import_Folder
            dr.Item("Resource_Allocation_Import_Folder") = m_Configuration.Resource_Allocation_Import_Folder
            dr.Item("Resource_Check_Import_Folder") = m_Configuration.Resource_Check_Import_Folder
            dr.Item("Resource_Import_Folder") = m_Configuration.Resource_Import_Folder
            dr.Item("Resource_Service_Import_Folder") = m_Configuration.Resource_Service_Import_Folder
            dr.Item("Folders_To_Process_List") = m_Configuration.Folders_To_Process_List
            dr.Item("SoapEvents_For_Folders") = m_Configuration.SoapEvents_For_Folders
            dr.Item("Account_Number") = m_Configuration.Account_Number
            ' Every column is overwritten, so a setting left blank in the structure replaces
            ' whatever the file held before.
            dr.Item("Company") = m_Configuration.Company

            ' persist
            dr.AcceptChanges()

            ' save dataset to xml
            ds.WriteXml(File_Name)

            ' release data row
            dr = Nothing

            ' release data table
            dt = Nothing

        Catch ex As Exception

            ' set error message
            Error_Message = "Settings.Save() == " & ex.Message

            ' set return value
            Save = False

        End Try

    End Function

    Private Sub New()
        ' this is a utility class that cannot be instantiated
    End Sub

#End Region

#Region "CONFIGURATION UTILITIES"

    ' create connector structure
    ' 3/5/2013
    Private Shared Function Create_Connector_Structure() As DataTable

        ' return value
        Create_Connector_Structure = New DataTable("Connector")

        ' get column collection
        Dim c As DataColumnCollection = Create_Connector_Structure.Columns

        ' configured flag
        c.Add("Configured")

        ' address
        c.Add("Service_URI")
        ' Adding a column by name alone creates a String column, so every setting in a new file,
        ' including the flags and the date, is stored as text.
        c.Add("Username")
        c.Add("Password")

        ' last run date
        c.Add("Last_Run_Date")

        ' This order sets the element order in a new file; older files that lack a column get it
        ' appended later by Ensure_Structure_Table.
        c.Add("Call_Service")
        c.Add("Robust_Logging")
        c.Add("Event_Import_Folder")
        c.Add("Job_Actual_Import_Folder")
        c.Add("Job_Import_Folder")
        c.Add("Location_Import_Folder")
        c.Add("Order_Actual_Import_Folder")
        c.Add("Order_Import_Folder")
        c.Add("Place_Import_Folder")
        c.Add("Resource_Allocation_Import_Folder")
        c.Add("Resource_Check_Import_Folder")
        c.Add("Resource_Import_Folder")
        c.Add("Resource_Service_Import_Folder")
        c.Add("Folders_To_Process_List")
        c.Add("SoapEvents_For_Folders")
        c.Add("Account_Number")
        c.Add("Company")

        ' persist changes to data table
        Create_Connector_Structure.AcceptChanges()

    End Function

    ' protect configuration
    ' 3/5/2013
    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)

        ' be sure we always have something in service_uri
        If Trim(m_Configuration.Service_URI).Length = 0 Then
            ' Trim makes whitespace count as empty: a URI of three spaces is replaced by
            ' My.Settings.Service_URI before it is written.
            m_Configuration.Service_URI = My.Settings.Service_URI
        End If

    End Sub

    ' create default connector row
    ' 3/5/2013
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)

        ' create new row
        Dim dr As DataRow = dt.NewRow

        ' set default values
        dr.Item("Configured") = My.Settings.Configured

        ' set default values
        dr.Item("Service_URI") = My.Settings.Service_URI
        ' A new default row starts with empty credentials, whereas Ensure_Structure_Row fills
        ' DBNull credentials from My.Settings.
        dr.Item("Username") = ""
        dr.Item("Password") = ""

        ' set defaults
        With dr

            ' The fifteen-minute window here matches the structure constructor and
            ' Ensure_Structure_Row.
            .Item("Last_Run_Date") = Now.AddMinutes(-15)

            .Item("Call_Service") = My.Settings.Call_Service
            .Item("Robust_Logging") = My.Settings.Robust_Logging
            .Item("Event_Import_Folder") = ""
            .Item("Job_Actual_Import_Folder") = ""
            .Item("Job_Import_Folder") = ""
            .Item("Location_Import_Folder") = ""
            .Item("Order_Actual_Import_Folder") = ""
            .Item("Order_Import_Folder") = ""
            .Item("Place_Import_Folder") = ""
            .Item("Resource_Allocation_Import_Folder") = ""
            .Item("Resource_Check_Import_Folder") = ""
            .Item("Resource_Import_Folder") = ""
            .Item("Resource_Service_Import_Folder") = ""
            .Item("Folders_To_Process_List") = ""
            ' The eleven names line up with the eleven import folder columns and are the same
            ' default that Ensure_Structure_Row uses for a DBNull cell.
            .Item("SoapEvents_For_Folders") = "EventImport,JobActualImport,JobImport,LocationImport,OrderActualImport,OrderImport,PlaceImport,ResourceAllocationImport,ResourceCheckImport,ResourceImport,ResourceServiceImport"
            ' Account and company defaults come from application settings rather than blanks.
            .Item("Account_Number") = My.Settings.Account_Number
            .Item("Company") = My.Settings.Company

        End With

        ' set default row
        dt.Rows.Add(dr)

        ' persist changes
        dt.AcceptChanges()

    End Sub

    ' creates xml from data set structure
    ' 3/5/2013
    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)

        ' create data table and default row
        Dim dt As DataTable = Create_Connector_Structure()

        ' set default row
        Create_Default_Row(dt)

        ' create data set
        Dim ds As New DataSet("Configuration")

        ' add table
        ds.Tables.Add(dt)

        ' persist changes
        ds.AcceptChanges()

        ' save dataset to xml
        ds.WriteXml(Configuration_Path_And_File_Name)

        ' release data object
        dt = Nothing

    End Sub

    ' ensures column structure table
    ' 3/5/2013
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)

        ' get columns collection
        Dim c As DataColumnCollection = dt.Columns

        ' A column is added only when it is missing, so a current file is left unchanged, while an
        ' older file gains the newer settings as DBNull cells for Ensure_Structure_Row to fill.
        With c

            ' configured flag
            If Not .Contains("Configured") Then
                ' Columns added here are plain String columns, the same kind
                ' Create_Connector_Structure makes.
                .Add("Configured")
            End If

            ' address
            If Not .Contains("Service_URI") Then
                .Add("Service_URI")
            End If
            If Not .Contains("Username") Then
                .Add("Username")
            End If
            If Not .Contains("Password") Then
                .Add("Password")
            End If

            ' last run date
            If Not .Contains("Last_Run_Date") Then
                .Add("Last_Run_Date")
            End If

            If Not .Contains("Call_Service") Then
                .Add("Call_Service")
            End If
            If Not .Contains("Robust_Logging") Then
                .Add("Robust_Logging")
            End If
            If Not .Contains("Event_Import_Folder") Then
                .Add("Event_Import_Folder")
            End If
            If Not .Contains("Job_Actual_Import_Folder") Then
                .Add("Job_Actual_Import_Folder")
            End If
            If Not .Contains("Job_Import_Folder") Then
                .Add("Job_Import_Folder")
            End If
            If Not .Contains("Location_Import_Folder") Then
                .Add("Location_Import_Folder")
            End If
            If Not .Contains("Order_Actual_Import_Folder") Then
                .Add("Order_Actual_Import_Folder")
            End If
            If Not .Contains("Order_Import_Folder") Then
                .Add("Order_Import_Folder")
            End If
            If Not .Contains("Place_Import_Folder") Then
                .Add("Place_Import_Folder")
            End If
            If Not .Contains("Resource_Allocation_Import_Folder") Then
                .Add("Resource_Allocation_Import_Folder")
            End If
            If Not .Contains("Resource_Check_Import_Folder") Then
                .Add("Resource_Check_Import_Folder")
            End If
            If Not .Contains("Resource_Import_Folder") Then
                .Add("Resource_Import_Folder")
            End If
            If Not .Contains("Resource_Service_Import_Folder") Then
                .Add("Resource_Service_Import_Folder")
            End If
            If Not .Contains("Folders_To_Process_List") Then
                .Add("Folders_To_Process_List")
            End If
            If Not .Contains("SoapEvents_For_Folders") Then
                .Add("SoapEvents_For_Folders")
            End If
            If Not .Contains("Account_Number") Then
                .Add("Account_Number")
            End If
            If Not .Contains("Company") Then
                .Add("Company")
            End If

        End With

        ' release column collection
        c = Nothing

        ' persist changes
        dt.AcceptChanges()

    End Sub

    ' ensure structure row
    ' 3/5/2013
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)

        ' with dr
        With dr

            ' user details
            If IsDBNull(.Item("Configured")) Then
                ' Only DBNull cells are replaced; a cell that holds an empty string keeps it, so a
                ' value that was saved blank stays blank.
                .Item("Configured") = My.Settings.Configured
            End If

            If IsDBNull(.Item("Service_URI")) Then
                .Item("Service_URI") = My.Settings.Service_URI
            End If
            If IsDBNull(.Item("Username")) Then
                ' Username and Password fall back to My.Settings here, unlike Create_Default_Row,
                ' which sets them to empty strings.
                .Item("Username") = My.Settings.Username
            End If
            If IsDBNull(.Item("Password")) Then
                .Item("Password") = My.Settings.Password
            End If

            ' last run date
            If IsDBNull(.Item("Last_Run_Date")) Then
                ' A missing date gets the same fifteen-minute default as elsewhere, for example
                ' 10:15 when the code runs at 10:30.
                .Item("Last_Run_Date") = Now.AddMinutes(-15)
            End If

            If IsDBNull(.Item("Call_Service")) Then
                .Item("Call_Service") = My.Settings.Call_Service
            End If
            If IsDBNull(.Item("Robust_Logging")) Then
                .Item("Robust_Logging") = My.Settings.Robust_Logging
            End If
            If IsDBNull(.Item("Event_Import_Folder")) Then
                .Item("Event_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Job_Actual_Import_Folder")) Then
                .Item("Job_Actual_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Job_Import_Folder")) Then
                .Item("Job_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Location_Import_Folder")) Then
                .Item("Location_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Order_Actual_Import_Folder")) Then
                .Item("Order_Actual_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Order_Import_Folder")) Then
                .Item("Order_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Place_Import_Folder")) Then
                .Item("Place_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Resource_Allocation_Import_Folder")) Then
                .Item("Resource_Allocation_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Resource_Check_Import_Folder")) Then
                .Item("Resource_Check_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Resource_Import_Folder")) Then
                .Item("Resource_Import_folder") = ""
            End If
            If IsDBNull(.Item("Resource_Service_Import_Folder")) Then
                .Item("Resource_Service_Import_Folder") = ""
            End If
            If IsDBNull(.Item("Folders_To_Process_List")) Then
                .Item("Folders_To_Process_List") = ""
            End If
            If IsDBNull(.Item("SoapEvents_For_Folders")) Then
                ' This is the same eleven-name default that Create_Default_Row writes.
                .Item("SoapEvents_For_Folders") = "EventImport,JobActualImport,JobImport,LocationImport,OrderActualImport,OrderImport,PlaceImport,ResourceAllocationImport,ResourceCheckImport,ResourceImport,ResourceServiceImport"
            End If
            If IsDBNull(.Item("Account_Number")) Then
                .Item("Account_Number") = My.Settings.Account_Number
            End If
            If IsDBNull(.Item("Company")) Then
                .Item("Company") = My.Settings.Company
            End If
        End With

    End Sub

    ' ensure last run date
    ' 3/9/2013
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        ' The last-run date is replaced only when it is exactly Date.MinValue; any other stored
        ' date is kept unchanged.
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            ' Save re-reads the file, writes back the whole configuration including defaults that
            ' Read filled in memory, and catches its own errors; its result and message are not
            ' used here.
            Save(l_Configuration)
        End If
    End Sub

#End Region

End Class
