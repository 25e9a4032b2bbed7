' Loads and stores a connector's settings in an XML configuration file that is handled as a
' DataSet with three tables: a Connector row of scalar settings, a Portlet_Details table of
' per-portlet schedules and parameters, and a Portlet_Table of portlet names with their XML. Read
' creates the file when it is missing, adds absent columns and fills null cells with defaults from
' My.Settings, copies the first Connector row into a Configuration_Data value, and returns the two
' portlet tables as they were read. Save reads the same file again, overwrites the Connector row
' from the value passed in, replaces both portlet tables with the caller's non-blank rows and
' writes everything back with its schema. Exceptions inside both methods are caught and reported
' through the optional Error_Message argument. Read may itself call Save when the stored last run
' date is the minimum date.
Option Explicit On

Imports System.IO
Imports System.Data.OleDb

''' <summary>
''' Has only shared members; callers use Settings.Read and Settings.Save and pass the
''' Configuration_Data value between them.
''' </summary>
Public Class Settings

#Region "Public - Configuration Data Structure"
    ''' <summary>
    ''' In-memory form of the settings. The scalar fields match the Connector columns one for one,
    ''' while the two DataTable fields carry the portlet tables. Because those tables are
    ''' references, every copy of the structure shares them, whereas the scalar fields are copied
    ''' with the value.
    ''' </summary>
    Structure Configuration_Data
        Dim Configured As Boolean
        Dim Service_URI As String
        Dim Customer_Key As String
        Dim Username As String
        Dim Password As String
        Dim Last_Run_Date As Date
        Dim Call_Service As Boolean
        Dim Robust_Logging As Boolean
        Dim Output_Folder As String
        Dim Upload_Folder As String
        Dim LORDATIX_Portlet_Files As String
        Dim LORDATIX_Portlet_XML_Folder As String
        Dim Account_Number As String
        Dim Company As String
        Dim Portlet_Details_Table As DataTable
        Dim Portlets_Table As DataTable

        ''' <summary>
        ''' Gives a fully set-up value for callers that build settings from scratch. Read uses the
        ''' parameterless form, which skips this constructor, so there the strings stay Nothing, the
        ''' flags False, Last_Run_Date Date.MinValue and both tables Nothing until they are
        ''' assigned.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)
            Configured = False
            Service_URI = l_Service_URI
            Customer_Key = l_Customer_Key
            Username = ""
            Password = ""
            ' Starts fifteen minutes in the past; a value built at 10:00, for example, reads
            ' 09:45.
            Last_Run_Date = Now.AddMinutes(-15)
            Call_Service = False
            Robust_Logging = False
            Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop
            Upload_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop
            LORDATIX_Portlet_Files = ""
            LORDATIX_Portlet_XML_Folder = ""
            Account_Number = ""
            Company = "LORDATIX"

            ' Column names must match those of the file's Portlet_Details table, because Save
            ' copies values by the file table's column names. The order here, with This_Item_Name
            ' first, differs from the file's order and has no effect.
            Portlet_Details_Table = New DataTable
            With Portlet_Details_Table
                .Columns.Add("This_Item_Name", System.Type.GetType("System.String"))
                .Columns.Add("Active", System.Type.GetType("System.String"))
                .Columns.Add("Portlet_Name(.xml)", System.Type.GetType("System.String"))
                .Columns.Add("Scheduling_Frequency", System.Type.GetType("System.String"))
                .Columns.Add("Every n", System.Type.GetType("System.String"))
                ' Rows added without a value for this column get "1".
                .Columns("Every n").DefaultValue = "1"
                .Columns.Add("Output Folder", System.Type.GetType("System.String"))
                .Columns.Add("Last_Run_Date", System.Type.GetType("System.String"))
                .Columns.Add("Param1", System.Type.GetType("System.String"))
                .Columns.Add("Value1", System.Type.GetType("System.String"))
                .Columns.Add("Param2", System.Type.GetType("System.String"))
                .Columns.Add("Value2", System.Type.GetType("System.String"))
                .Columns.Add("Param3", System.Type.GetType("System.String"))
                .Columns.Add("Value3", System.Type.GetType("System.String"))
                .Columns.Add("Param4", System.Type.GetType("System.String"))
                .Columns.Add("Value4", System.Type.GetType("System.String"))
                .Columns.Add("Param5", System.Type.GetType("System.String"))
                .Columns.Add("Value5", System.Type.GetType("System.String"))
                .Columns.Add("Param6", System.Type.GetType("System.String"))
                .Columns.Add("Value6", System.Type.GetType("System.String"))
                .Columns.Add("Param7", System.Type.GetType("System.String"))
                .Columns.Add("Value7", System.Type.GetType("System.String"))
                .Columns.Add("Param8", System.Type.GetType("System.String"))
                .Columns.Add("Value8", System.Type.GetType("System.String"))
                .Columns.Add("Param9", System.Type.GetType("System.String"))
                .Columns.Add("Value9", System.Type.GetType("System.String"))
                .Columns.Add("Param10", System.Type.GetType("System.String"))
                .Columns.Add("Value10", System.Type.GetType("System.String"))
            End With

            ' Same two columns as the file's Portlet_Table; Save also matches these by name.
            Portlets_Table = New DataTable
            With Portlets_Table
                .Columns.Add("Portlet_Name", System.Type.GetType("System.String"))
                .Columns.Add("Portlet_XML", System.Type.GetType("System.String"))
            End With

        End Sub

    End Structure
#End Region

#Region "Public - Read Settings"
    ''' <summary>
    ''' Error_Message is written only when an exception occurs. On failure the returned value holds
    ''' only the fields assigned before the failing step.
    ''' </summary>
    Public Overloads Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data

        ' Parameterless structure creation, so the constructor above does not run and every field
        ' starts at its type default.
        Dim l_Configuration As New Configuration_Data

        Try
            'Build the path to the configuration file
            Dim l_File_Path_And_Name = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            'Does the configuration file exist?
            If Not My.Computer.FileSystem.FileExists(l_File_Path_And_Name) Then Create(l_File_Path_And_Name)

            'Create a DataSet for reading the configuration file
            Dim l_DataSet As New DataSet("Configuration")

            'Read the Configuration.xml
            l_DataSet.ReadXml(l_File_Path_And_Name)

            ' Tables are looked up by name. A table missing from the XML comes back as Nothing,
            ' and its first use below fails into the Catch.
            Dim l_Connector_Table As DataTable = l_DataSet.Tables("Connector")
            Dim l_Portlet_Details_Table As DataTable = l_DataSet.Tables("Portlet_Details")
            Dim l_Portlet_Table As DataTable = l_DataSet.Tables("Portlet_Table")

            ' Columns are added before any row work so that an older file missing a column still
            ' yields a full row. Ensure_Structure_Row then fills the DBNull cells that the new
            ' columns leave.
            Ensure_Structure_Table(l_Connector_Table)
            ' Default rows added here exist only in this DataSet. Read never writes, so they reach
            ' disk only when Save later runs with the returned tables.
            If l_Connector_Table.Rows.Count = 0 Then Create_Default_Row(l_Connector_Table)
            If l_Portlet_Details_Table.Rows.Count = 0 Then Create_Default_Row2(l_Portlet_Details_Table)
            If l_Portlet_Table.Rows.Count = 0 Then Create_Default_Row3(l_Portlet_Table)

            ' Only the first Connector row is used; any further rows are ignored.
            Dim l_DataRow As DataRow = l_Connector_Table.Rows(0)
            Ensure_Structure_Row(l_DataRow)
            ' Flags are stored as text, so CBool must parse the stored value, such as "True". Text
            ' it cannot parse aborts the rest of the read.
            l_Configuration.Configured = CBool(l_DataRow("Configured"))
            l_Configuration.Service_URI = l_DataRow("Service_URI").ToString
            ' An empty stored URI falls back to the application setting. A URI of whitespace alone
            ' is kept here, whereas Protect_Configuration in Save trims first.
            If l_Configuration.Service_URI.Length = 0 Then l_Configuration.Service_URI = My.Settings.Service_URI
            l_Configuration.Username = l_DataRow("Username").ToString
            l_Configuration.Password = l_DataRow("Password").ToString
            ' CDate parses the text that Save wrote in the resource date format, or the value
            ' written by the default-row code.
            l_Configuration.Last_Run_Date = CDate(l_DataRow("Last_Run_Date"))
            l_Configuration.Call_Service = CBool(l_DataRow("Call_Service"))
            l_Configuration.Robust_Logging = CBool(l_DataRow("Robust_Logging"))
            l_Configuration.Output_Folder = l_DataRow("Output_Folder").ToString
            l_Configuration.Upload_Folder = l_DataRow("Upload_Folder").ToString
            l_Configuration.LORDATIX_Portlet_Files = l_DataRow("LORDATIX_Portlet_Files").ToString
            l_Configuration.LORDATIX_Portlet_XML_Folder = l_DataRow("LORDATIX_Portlet_XML_Folder").ToString
            l_Configuration.Account_Number = l_DataRow("Account_Number").ToString
            l_Configuration.Company = l_DataRow("Company").ToString

            ' The returned tables are the live tables of the DataSet just read, so edits the
            ' caller makes to them are what Save later copies.
            l_Configuration.Portlet_Details_Table = l_Portlet_Details_Table
            l_Configuration.Portlets_Table = l_Portlet_Table

            l_DataRow = Nothing

            l_Connector_Table = Nothing

            l_DataSet = Nothing

            ' Runs last so that the value passed to Save is complete. A stored date equal to
            ' Date.MinValue is replaced and written back at once.
            Ensure_Last_Run_Date(l_Configuration)

        Catch ex As Exception
            Error_Message = "Settings.Read() == " & ex.Message
        End Try

        Return l_Configuration

    End Function
#End Region

#Region "Public - Save Settings to XML Settings File"
    ''' <summary>
    ''' The structure is passed by value, but its DataTable fields still refer to the caller's
    ''' tables, which Save only reads from.
    ''' </summary>
    Public Overloads Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean

        Dim return_value = True

        ' Unlike Read, Save does not create a missing file; ReadXml then throws and Save returns
        ' False.
        Try
            'File_Name has not been provided, so use the default File_Name = 'Configuration.xml'
            Dim l_File_Path_And_File_Name = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            'Create a DataSet for reading the Configuration File
            Dim l_DataSet As New DataSet("Configuration")

            '---------------------------------------------------------------------------------------------------------------------
            'Read the 'Configuration.xml'
            '---------------------------------------------------------------------------------------------------------------------
            l_DataSet.ReadXml(l_File_Path_And_File_Name)

            'Get the DataTables of the Configuration
            Dim l_Connector_Table As DataTable = l_DataSet.Tables("Connector")
            Dim l_Portlet_Details_Table As DataTable = l_DataSet.Tables("Portlet_Details")
            Dim l_Portlet_Table As DataTable = l_DataSet.Tables("Portlet_Table")

            Ensure_Structure_Table(l_Connector_Table)
            ' Same repair sequence as Read, so the row written below has every column.
            If l_Connector_Table.Rows.Count = 0 Then Create_Default_Row(l_Connector_Table)

            'Add the Configuration Settings to the Configuration DataTable
            Dim l_DataRow As DataRow = l_Connector_Table.Rows(0)
            Ensure_Structure_Row(l_DataRow)

            ' Acts on Save's own copy, so the substituted defaults go into the file while the
            ' caller's value keeps its blanks.
            Protect_Configuration(m_Configuration)

            l_DataRow("Configured") = m_Configuration.Configured
            l_DataRow("Service_URI") = m_Configuration.Service_URI
            l_DataRow("Username") = m_Configuration.Username
            l_DataRow("Password") = m_Configuration.Password
            ' Stored as text in the resource format so that CDate in Read can turn it back into a
            ' Date.
            l_DataRow("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)
            l_DataRow("Call_Service") = m_Configuration.Call_Service
            l_DataRow("Robust_Logging") = m_Configuration.Robust_Logging
            l_DataRow("Output_Folder") = m_Configuration.Output_Folder
            l_DataRow("Upload_Folder") = m_Configuration.Upload_Folder
            l_DataRow("LORDATIX_Portlet_Files") = m_Configuration.LORDATIX_Portlet_Files
            l_DataRow("LORDATIX_Portlet_XML_Folder") = m_Configuration.LORDATIX_Portlet_XML_Folder
            l_DataRow("Account_Number") = m_Configuration.Account_Number
            l_DataRow("Company") = m_Configuration.Company
            l_DataRow.AcceptChanges()

            ' Clearing the freshly read table leaves the caller's table alone, since that table
            ' belongs to a different DataSet.
            l_Portlet_Details_Table.Clear()
            For Each l_row In m_Configuration.Portlet_Details_Table.Rows
                Dim l_New_DataRow As DataRow = l_Portlet_Details_Table.NewRow
                ' Values are pulled by the file table's column names, so the caller's table must
                ' have each of those columns; otherwise the copy throws and Save returns False.
                ' Extra columns in the caller's table are dropped.
                For Each col As DataColumn In l_Portlet_Details_Table.Columns
                    l_New_DataRow.Item(col.ColumnName) = l_row(col.ColumnName)
                Next
                ' Rows with a blank This_Item_Name are not carried over; this includes DBNull,
                ' which ToString turns into "".
                If Not l_New_DataRow.Item("This_Item_Name").ToString = "" Then
                    l_Portlet_Details_Table.Rows.Add(l_New_DataRow)
                End If

            Next

            Dim L_j As Integer = 0
            ' Second pass over blank names. The index moves on only when a row is kept, because
            ' removing a row shifts the next one into the same position.
            Do While L_j < l_Portlet_Details_Table.Rows.Count - 1
                If l_Portlet_Details_Table.Rows(L_j).Item("This_Item_Name").ToString = "" Then
                    l_Portlet_Details_Table.Rows.Remove(l_Portlet_Details_Table.Rows(L_j))
                Else
                    L_j = L_j + 1
                End If
            Loop

            l_Portlet_Details_Table.AcceptChanges()
            ' Removing and re-adding the same table object moves it to the end of the Tables
            ' collection, which sets where it appears in the written XML.
            l_DataSet.Tables.Remove("Portlet_Details")
            l_DataSet.Tables.Add(l_Portlet_Details_Table)

            ' Same copy for the portlet list, keyed on Portlet_Name instead of This_Item_Name.
            l_Portlet_Table.Clear()
            For Each lrow In m_Configuration.Portlets_Table.Rows
                Dim l_New_DataRow2 As DataRow = l_Portlet_Table.NewRow
                For Each col As DataColumn In l_Portlet_Table.Columns
                    ' As with the details copy, the caller's table needs every column of the
                    ' file's Portlet_Table.
                    l_New_DataRow2.Item(col.ColumnName) = lrow(col.ColumnName)
                Next
                If Not l_New_DataRow2.Item("Portlet_Name").ToString = "" Then
                    l_Portlet_Table.Rows.Add(l_New_DataRow2)
                End If

            Next

            Dim L_j2 As Integer = 0
            ' Same in-place removal as in the details pass above.
            Do While L_j2 < l_Portlet_Table.Rows.Count - 1
                If l_Portlet_Table.Rows(L_j2).Item("Portlet_Name").ToString = "" Then
                    l_Portlet_Table.Rows.Remove(l_Portlet_Table.Rows(L_j2))
                Else
                    L_j2 = L_j2 + 1
                End If
            Loop

            l_Portlet_Table.AcceptChanges()
            ' After both moves the two portlet tables come last, Portlet_Details before
            ' Portlet_Table, whatever order they were read in.
            l_DataSet.Tables.Remove("Portlet_Table")
            l_DataSet.Tables.Add(l_Portlet_Table)

            l_DataSet.AcceptChanges()
            'Save this DataSet as a Configuration.xml file
            l_DataSet.WriteXml(l_File_Path_And_File_Name, XmlWriteMode.WriteSchema)

            l_DataRow = Nothing
            l_Connector_Table = Nothing
            l_Portlet_Details_Table = Nothing
            l_Portlet_Table = Nothing
            l_DataSet = Nothing

        Catch ex As Exception
            ' The caller sees both the message and a False result; nothing was written if the
            ' failure came before WriteXml.
            Error_Message = "Settings.Save() == " & ex.Message
            return_value = False
        End Try

        Return return_value

    End Function
#End Region

#Region "Private - Create Connector Structure"
    ''' <summary>
    ''' Used only by Create when no file exists. Table order matters because Create reaches the
    ''' tables by index: 0 is Connector, 1 Portlet_Details and 2 Portlet_Table.
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataSet

        Dim return_structure As New DataSet

        '---------------------------------------------------------------------------------------------------------------------
        'Create a DataTable for Connector Level Configuration
        '---------------------------------------------------------------------------------------------------------------------
        Dim l_Connector_Table As New DataTable("Connector")
        ' Columns added by name alone get the String type, so every Connector value is stored as
        ' text and Read converts the flags and the date itself.
        With l_Connector_Table.Columns
            .Add("Configured")                          'The LORDATIX Connector requires configuration
            .Add("Service_URI")
            .Add("Username")
            .Add("Password")
            .Add("Last_Run_Date")                       'Not a field, but used to track the run.
            .Add("Call_Service")
            .Add("Robust_Logging")
            .Add("Output_Folder")                       'LORDATIX Portlets come back from LORDATIX in a Zip File, this folder is where the unzipped files are collected
            .Add("Upload_Folder")                       'When LORDATIX Portlets execute the 'Convert and Upload' option, the"Uploaded_Reports_Folder" location is where succesfully 'Converted' Reports are located
            .Add("LORDATIX_Portlet_Files")                   'LORDATIX Portlet Configuration Files are in this folder
            .Add("LORDATIX_Portlet_XML_Folder")              'LORDATIX Portlet Configuration Files - destination folder 'XML_Folder'
            .Add("Account_Number")
            .Add("Company")                             'Default company to be assigned when a new account needs to have one assigned
        End With
        l_Connector_Table.AcceptChanges()
        return_structure.Tables.Add(l_Connector_Table)


        '---------------------------------------------------------------------------------------------------------------------
        'Create a DataTable for the Portlet Details
        '---------------------------------------------------------------------------------------------------------------------
        Dim l_Portlet_Details_Table As New DataTable("Portlet_Details")
        With l_Portlet_Details_Table
            ' Active comes before This_Item_Name here, the reverse of the structure's table; Save
            ' matches columns by name, so both layouts work.
            .Columns.Add("Active", System.Type.GetType("System.String"))   '  Value = True or ..... Value = False
            .Columns.Add("This_Item_Name", System.Type.GetType("System.String"))
            .Columns.Add("Portlet_Name(.xml)", System.Type.GetType("System.String"))
            .Columns.Add("Scheduling_Frequency", System.Type.GetType("System.String"))
            .Columns.Add("Every n", System.Type.GetType("System.String"))
            .Columns("Every n").DefaultValue = "1"   '  Value = 1
            .Columns.Add("Output Folder", System.Type.GetType("System.String"))
            .Columns.Add("Last_Run_Date", System.Type.GetType("System.String"))
            .Columns.Add("Param1", System.Type.GetType("System.String"))
            .Columns.Add("Value1", System.Type.GetType("System.String"))
            .Columns.Add("Param2", System.Type.GetType("System.String"))
            .Columns.Add("Value2", System.Type.GetType("System.String"))
            .Columns.Add("Param3", System.Type.GetType("System.String"))
            .Columns.Add("Value3", System.Type.GetType("System.String"))
            .Columns.Add("Param4", System.Type.GetType("System.String"))
            .Columns.Add("Value4", System.Type.GetType("System.String"))
            .Columns.Add("Param5", System.Type.GetType("System.String"))
            .Columns.Add("Value5", System.Type.GetType("System.String"))
            .Columns.Add("Param6", System.Type.GetType("System.String"))
            .Columns.Add("Value6", System.Type.GetType("System.String"))
            .Columns.Add("Param7", System.Type.GetType("System.String"))
            .Columns.Add("Value7", System.Type.GetType("System.String"))
            .Columns.Add("Param8", System.Type.GetType("System.String"))
            .Columns.Add("Value8", System.Type.GetType("System.String"))
            .Columns.Add("Param9", System.Type.GetType("System.String"))
            .Columns.Add("Value9", System.Type.GetType("System.String"))
            .Columns.Add("Param10", System.Type.GetType("System.String"))
            .Columns.Add("Value10", System.Type.GetType("System.String"))
        End With

        l_Portlet_Details_Table.AcceptChanges()
        return_structure.Tables.Add(l_Portlet_Details_Table)

        ' Created without rows; Read fills it from the Portlet_List setting when it finds the
        ' table empty.
        Dim l_Portlet_table As New DataTable("Portlet_Table")
        With l_Portlet_table
            .Columns.Add("Portlet_Name", System.Type.GetType("System.String"))
            .Columns.Add("Portlet_XML", System.Type.GetType("System.String"))
        End With

        l_Portlet_table.AcceptChanges()
        return_structure.Tables.Add(l_Portlet_table)


        Return return_structure

    End Function
#End Region

#Region "Private - Protect Settings Structure Element from N/K Value"
    ''' <summary>
    ''' A value that is blank or only whitespace is replaced. Only Service_URI, Output_Folder and
    ''' LORDATIX_Portlet_Files are covered.
    ''' </summary>
    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)

        If Trim(m_Configuration.Service_URI).Length = 0 Then m_Configuration.Service_URI = My.Settings.Service_URI
        If Trim(m_Configuration.Output_Folder).Length = 0 Then m_Configuration.Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop
        If Trim(m_Configuration.LORDATIX_Portlet_Files).Length = 0 Then m_Configuration.LORDATIX_Portlet_Files = My.Settings.LORDATIX_Portlet_Files
    End Sub
#End Region

#Region "Private - Create and Populate Default Rows based on the default Column Structure created above"
    ''' <summary>
    ''' Fills the single Connector row of a new or empty table from My.Settings. The exceptions are
    ''' Username and Password, which start blank, and the two folders, which start at the desktop.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)

        Dim l_DataRow As DataRow = dt.NewRow

        With l_DataRow
            .Item("Configured") = My.Settings.Configured
            .Item("Service_URI") = My.Settings.Service_URI
            .Item("Username") = ""
            .Item("Password") = ""
            ' Same fifteen-minute offset as in the structure's constructor.
            .Item("Last_Run_Date") = Now.AddMinutes(-15)
            .Item("Call_Service") = My.Settings.Call_Service
            .Item("Robust_Logging") = My.Settings.Robust_Logging
            .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            .Item("Upload_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            .Item("LORDATIX_Portlet_Files") = My.Settings.LORDATIX_Portlet_Files
            .Item("LORDATIX_Portlet_XML_Folder") = My.Settings.LORDATIX_Portlet_XML_Folder
            .Item("Account_Number") = My.Settings.Account_Number
            .Item("Company") = My.Settings.Company
        End With

        dt.Rows.Add(l_DataRow)

        dt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Gives Portlet_Details one placeholder row so the table is not empty after Read or Create.
    ''' The placeholder's This_Item_Name is blank, so Save drops it unless the caller fills that
    ''' name in.
    ''' </summary>
    Private Shared Sub Create_Default_Row2(ByRef dt As DataTable)

        Dim l_DataRow As DataRow = dt.NewRow

        With l_DataRow
            For Each My_Item In .ItemArray()
                My_Item = ""
            Next
        End With

        dt.Rows.Add(l_DataRow)

        dt.AcceptChanges()

    End Sub


    ''' <summary>
    ''' Builds the portlet list from settings. Portlet_List is split at every comma, and each piece
    ''' becomes a row holding the name and the value of the application setting with that same name.
    ''' For example, "A,B" gives the rows (A, setting A) and (B, setting B). Pieces are not trimmed,
    ''' so "A, B" looks up " B".
    ''' </summary>
    Private Shared Sub Create_Default_Row3(ByRef dt As DataTable)

        Dim Portlet_List() As String = Split(My.Settings.Portlet_List, ",", -1, CompareMethod.Text)

        For Each Report_Item In Portlet_List
            dt.Rows.Add(New Object() {Report_Item.ToString, My.Settings(Report_Item.ToString)})
        Next

        dt.AcceptChanges()

    End Sub
#End Region

#Region "Private - Creates a new Default Configuration"
    ''' <summary>
    ''' Called by Read only when the file does not exist. It writes a default Connector row, a
    ''' placeholder Portlet_Details row and an empty Portlet_Table.
    ''' </summary>
    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)

        Dim l_Configuration_Structure As New DataSet

        ' Replaces the empty DataSet created on the line above.
        l_Configuration_Structure = Create_Connector_Structure()

        Dim l_dt As DataTable

        ' Index access depends on the table order set in Create_Connector_Structure.
        l_dt = l_Configuration_Structure.Tables(0)
        Create_Default_Row(l_dt)

        l_dt = l_Configuration_Structure.Tables(1)
        Create_Default_Row2(l_dt)

        ' Sets the name of the root element in the written XML.
        l_Configuration_Structure.DataSetName = "Configuration"
        l_Configuration_Structure.AcceptChanges()
        l_Configuration_Structure.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)

        l_Configuration_Structure = Nothing

    End Sub
#End Region

#Region "Private - Ensure Structure"
    ''' <summary>
    ''' Lets files written before a column existed still be read and saved. Each missing Connector
    ''' column is added as a String column with DBNull in the existing rows. A Nothing table, which
    ''' comes from a file with no Connector table, fails here.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)
        Dim l_Columns As DataColumnCollection = dt.Columns
        If Not l_Columns.Contains("Configured") Then l_Columns.Add("Configured")
        If Not l_Columns.Contains("Service_URI") Then l_Columns.Add("Service_URI")
        If Not l_Columns.Contains("Username") Then l_Columns.Add("Username")
        If Not l_Columns.Contains("Password") Then l_Columns.Add("Password")
        If Not l_Columns.Contains("Last_Run_Date") Then l_Columns.Add("Last_Run_Date")
        If Not l_Columns.Contains("Call_Service") Then l_Columns.Add("Call_Service")
        If Not l_Columns.Contains("Robust_Logging") Then l_Columns.Add("Robust_Logging")
        If Not l_Columns.Contains("Output_Folder") Then l_Columns.Add("Output_Folder")
        If Not l_Columns.Contains("Upload_Folder") Then l_Columns.Add("Upload_Folder")
        If Not l_Columns.Contains("LORDATIX_Portlet_Files") Then l_Columns.Add("LORDATIX_Portlet_Files")
        If Not l_Columns.Contains("LORDATIX_Portlet_XML_Folder") Then l_Columns.Add("LORDATIX_Portlet_XML_Folder")
        If Not l_Columns.Contains("Account_Number") Then l_Columns.Add("Account_Number")
        If Not l_Columns.Contains("Company") Then l_Columns.Add("Company")
        l_Columns = Nothing

        dt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Replaces DBNull cells, such as those in columns just added by Ensure_Structure_Table, with
    ''' defaults; cells holding an empty string are left as they are. Here Username and Password
    ''' default to their application settings, not to blank as in Create_Default_Row.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            If IsDBNull(.Item("Configured")) Then .Item("Configured") = My.Settings.Configured
            If IsDBNull(.Item("Service_URI")) Then .Item("Service_URI") = My.Settings.Service_URI
            If IsDBNull(.Item("Username")) Then .Item("Username") = My.Settings.Username
            If IsDBNull(.Item("Password")) Then .Item("Password") = My.Settings.Password
            If IsDBNull(.Item("Last_Run_Date")) Then .Item("Last_Run_Date") = Now.AddMinutes(-15)
            If IsDBNull(.Item("Call_Service")) Then .Item("Call_Service") = My.Settings.Call_Service
            If IsDBNull(.Item("Robust_Logging")) Then .Item("Robust_Logging") = My.Settings.Robust_Logging
            If IsDBNull(.Item("Output_Folder")) Then .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            If IsDBNull(.Item("Upload_Folder")) Then .Item("Upload_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            If IsDBNull(.Item("LORDATIX_Portlet_Files")) Then .Item("LORDATIX_Portlet_Files") = My.Settings.LORDATIX_Portlet_Files
            If IsDBNull(.Item("LORDATIX_Portlet_XML_Folder")) Then .Item("LORDATIX_Portlet_XML_Folder") = My.Settings.LORDATIX_Portlet_XML_Folder
            If IsDBNull(.Item("Account_Number")) Then .Item("Account_Number") = My.Settings.Account_Number
            If IsDBNull(.Item("Company")) Then .Item("Company") = My.Settings.Company
        End With
    End Sub
#End Region

#Region "Private - Ensure Last Run Date"
    ''' <summary>
    ''' Save's result and message are not checked, and the in-memory date is replaced whether or not
    ''' the write succeeds. Save reads the file again and writes this whole configuration, including
    ''' the portlet tables and any default rows Read added to them.
    ''' </summary>
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            Save(l_Configuration)
        End If
    End Sub
#End Region

End Class
