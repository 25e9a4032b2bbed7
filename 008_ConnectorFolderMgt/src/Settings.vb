''' <summary>
''' Keeps the connector's settings in an XML file with two tables: "Connector", one row of flags and
''' a run date, and "Log_Table", one row per managed folder. Read creates the file when it is
''' missing and fills gaps with defaults. It returns the flags together with the Log_Table of the
''' loaded DataSet. Save rereads the file, updates the flag row, replaces the folder rows with those
''' of the table passed in, and writes everything back with its schema. Both report failures only
''' through Error_Message.
''' </summary>
Public Class Settings
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data
        Dim l_Configuration As New Configuration_Data

        Try
            Dim Configuration_Full_Path_And_File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)
            ' Only Read creates a missing file, with a default Connector row and one blank
            ' Log_Table row.
            If Not My.Computer.FileSystem.FileExists(Configuration_Full_Path_And_File_Name) Then
                Create(Configuration_Full_Path_And_File_Name)
            End If

            'Configuration Settings
            Dim ConfigDS As New DataSet("Configuration")
            ConfigDS.ReadXml(Configuration_Full_Path_And_File_Name)
            Dim ConfigDT As DataTable = ConfigDS.Tables("Connector")
            ' A file without this table gives Nothing here, and the Rows check below then throws
            ' into the Catch.
            Dim Log_Dir_Table As DataTable = ConfigDS.Tables("Log_Table")
            Ensure_Structure_Table(ConfigDT)

            If ConfigDT.Rows.Count = 0 Then
                Create_Default_Row(ConfigDT)
            End If

            ' This blank row exists only in memory. Save drops it because its This_Item_Name is
            ' empty.
            If Log_Dir_Table.Rows.Count = 0 Then
                Create_Default_Row2(Log_Dir_Table)
            End If

            ' Only the first row is used. Any further Connector rows are ignored.
            Dim r As DataRow = ConfigDT.Rows(0)
            Ensure_Structure_Row(r)

            l_Configuration.Configured = CType(r.Item("Configured"), Boolean)
            l_Configuration.Last_Run_Date = CType(r.Item("Last_Run_Date"), Date)
            l_Configuration.Call_Service = CType(r.Item("Call_Service"), Boolean)
            l_Configuration.Robust_Logging = CType(r.Item("Robust_Logging"), Boolean)
            ' The table stays part of ConfigDS. Callers edit these rows directly and must pass
            ' them back through Save to keep the changes.
            l_Configuration.Log_Table = Log_Dir_Table
            r = Nothing
            ConfigDT = Nothing

            ' Reached only after a full read, so a failed Read never triggers the save inside it.
            Ensure_Last_Run_Date(l_Configuration)
        Catch ex As Exception
            ' Errors are only reported through Error_Message. Fields not yet set keep their
            ' structure defaults, and Log_Table can be Nothing.
            Error_Message = "Settings.Read() == " & ex.Message
        End Try

        Return l_Configuration

    End Function

    ''' <summary>
    ''' Returns True after the file is written. A missing file, a Log_Table of Nothing or any
    ''' exception returns False. Customer_Key is never written.
    ''' </summary>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean
        Dim Successfull As Boolean = True

        Try
            Dim Configuration_Full_Path_And_File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)
            'Configuration Settings
            Dim ConfigDS As New DataSet("Configuration")
            ConfigDS.ReadXml(Configuration_Full_Path_And_File_Name)
            Dim ConfigDT As DataTable = ConfigDS.Tables("Connector")
            Dim Log_Dir_Table As DataTable = ConfigDS.Tables("Log_Table")

            Ensure_Structure_Table(ConfigDT)
            If ConfigDT.Rows.Count = 0 Then
                Create_Default_Row(ConfigDT)
            End If
            Dim r As DataRow = ConfigDT.Rows(0)
            Ensure_Structure_Row(r)

            Protect_Configuration(m_Configuration)
            r.Item("Configured") = m_Configuration.Configured
            ' Written with the format from resources and parsed back by CType in Read.
            r.Item("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)
            r.Item("Call_Service") = m_Configuration.Call_Service
            r.Item("Robust_Logging") = m_Configuration.Robust_Logging
            r.AcceptChanges()

            ' The file's folder rows are discarded, and the table is rebuilt entirely from
            ' m_Configuration.Log_Table.
            Log_Dir_Table.Clear()
            ' Rows are read late-bound by name. The table passed in must contain every column of
            ' the file's table, or the lookup throws and Save returns False.
            For Each SRow As Object In m_Configuration.Log_Table.Rows
                Dim new_row As DataRow = Log_Dir_Table.NewRow
                For Each col As DataColumn In Log_Dir_Table.Columns
                    new_row.Item(col.ColumnName) = SRow(col.ColumnName)
                Next
                ' A blank or DBNull name gives "", so the row is skipped, e.g. the placeholder row
                ' from Create_Default_Row2.
                If new_row.Item("This_Item_Name").ToString = "" Then
                Else
                    Log_Dir_Table.Rows.Add(new_row)
                End If
            Next
            Dim rc As Integer = 0
            While rc < Log_Dir_Table.Rows.Count - 1
                If Log_Dir_Table.Rows(rc).Item("This_Item_Name").ToString = "" Then
                    Log_Dir_Table.Rows.Remove(Log_Dir_Table.Rows(rc))
                Else
                    rc += 1
                End If
            End While
            Log_Dir_Table.AcceptChanges()

            ConfigDS.Tables.Remove("Log_Table")
            ConfigDS.Tables.Add(Log_Dir_Table)
            ConfigDS.AcceptChanges()

            ' WriteSchema stores the column definitions, so the next ReadXml rebuilds both tables.
            ConfigDS.WriteXml(Configuration_Full_Path_And_File_Name, XmlWriteMode.WriteSchema)
            r = Nothing
            ConfigDT = Nothing
            Log_Dir_Table = Nothing
            ConfigDS = Nothing

        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            Successfull = False
        End Try

        Return Successfull
    End Function


    ''' <summary>
    ''' Builds both tables for a new file. The Connector columns are untyped text. The Log_Table
    ''' columns are declared as strings, and rows added without a value get "1" for "Every n".
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataSet

        Dim ds As New DataSet
        Dim dt As New DataTable("Connector")
        Dim DC As DataColumnCollection
        DC = dt.Columns
        DC.Add("Configured")
        DC.Add("Last_Run_Date")
        DC.Add("Call_Service")
        DC.Add("Robust_Logging")
        dt.AcceptChanges()
        ds.Tables.Add(dt)

        Dim Log_Dir_Table As New DataTable("Log_Table")
        With Log_Dir_Table
            .Columns.Add("This_Item_Name", System.Type.GetType("System.String"))
            .Columns.Add("Active", System.Type.GetType("System.String"))
            .Columns.Add("Scheduling_Frequency", System.Type.GetType("System.String"))
            .Columns.Add("Every n", System.Type.GetType("System.String"))
            .Columns("Every n").DefaultValue = "1"
            .Columns.Add("Root Directory", System.Type.GetType("System.String"))
            .Columns.Add("Purge or Zip", System.Type.GetType("System.String"))
            .Columns.Add("Older than n Days", System.Type.GetType("System.String"))
            .Columns.Add("Destination Folder", GetType(String))
            .Columns.Add("Last_Run_Date", GetType(String))
            ' Each folder's default last run is seven days back, in a text format that differs
            ' from the connector's Last_Run_Date.
            .Columns("Last_Run_Date").DefaultValue = Format(Now.AddDays(-7), ("yyyyMMdd HH.mm.ss.fff")).ToString
        End With
        Log_Dir_Table.AcceptChanges()
        ds.Tables.Add(Log_Dir_Table)


        Return ds

    End Function


    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)
        ' Does nothing but leaving the call in for future enhancement
    End Sub

    ''' <summary>
    ''' Flags come from My.Settings, and the date is 15 minutes before now.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        Dim new_row As DataRow = dt.NewRow
        new_row.Item("Configured") = My.Settings.Configured

        new_row.Item("Last_Run_Date") = Now.AddMinutes(-15)

        new_row.Item("Call_Service") = My.Settings.Call_Service

        new_row.Item("Robust_Logging") = My.Settings.Robust_Logging

        dt.Rows.Add(new_row)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Adds a row holding only the column defaults, so a new file starts with one unnamed folder
    ''' row.
    ''' </summary>
    Private Shared Sub Create_Default_Row2(ByRef dt As DataTable)
        Dim new_row As DataRow = dt.NewRow

        dt.Rows.Add(new_row)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Tables(0) is Connector and Tables(1) is Log_Table, in the order Create_Connector_Structure
    ''' adds them.
    ''' </summary>
    Private Shared Sub Create(Configuration_Path_And_File_Name As String)
        Dim ds As New DataSet
        ds = Create_Connector_Structure()

        Dim dt As DataTable

        dt = ds.Tables(0)
        Create_Default_Row(dt)
        dt = ds.Tables(1)
        Create_Default_Row2(dt)
        ds.DataSetName = "Configuration"
        ds.AcceptChanges()
        ds.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Covers only the Connector table. Log_Table columns are never checked or added.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)
        Dim DC As DataColumnCollection
        DC = dt.Columns
        If DC.Contains("Configured") = False Then DC.Add("Configured")
        If DC.Contains("Last_Run_Date") = False Then DC.Add("Last_Run_Date")
        If DC.Contains("Call_Service") = False Then DC.Add("Call_Service")
        If DC.Contains("Robust_Logging") = False Then DC.Add("Robust_Logging")
        DC = Nothing
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Fills only DBNull cells, using the values Create_Default_Row uses.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            If IsDBNull(.Item("Configured")) Then .Item("Configured") = My.Settings.Configured

            If IsDBNull(.Item("Last_Run_Date")) Then .Item("Last_Run_Date") = Now.AddMinutes(-15)

            If IsDBNull(.Item("Call_Service")) Then .Item("Call_Service") = My.Settings.Call_Service

            If IsDBNull(.Item("Robust_Logging")) Then .Item("Robust_Logging") = My.Settings.Robust_Logging

        End With
    End Sub

    ''' <summary>
    ''' A stored Date.MinValue becomes 15 minutes before now and is saved at once. This save also
    ''' rewrites Log_Table from the loaded rows, and its result is ignored.
    ''' </summary>
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            Save(l_Configuration)
        Else

        End If
    End Sub

    ''' <summary>
    ''' Private, so the class is used only through its Shared members.
    ''' </summary>
    Private Sub New()

    End Sub
    ''' <summary>
    ''' Keep the Log_Table columns in step with Create_Connector_Structure, because Save copies rows
    ''' by those column names.
    ''' </summary>
    Public Structure Configuration_Data
        Public Configured As Boolean
        Public Customer_Key As String
        Public Last_Run_Date As Date

        Public Call_Service As Boolean
        Public Robust_Logging As Boolean
        ''' <summary>
        ''' Stays Nothing when the structure is made with the parameterless New, as Read does, until
        ''' Read assigns the file's table.
        ''' </summary>
        Public Log_Table As DataTable


        ''' <summary>
        ''' Gives the flags and the date the same defaults as Create_Default_Row and builds a
        ''' Log_Table with the folder columns.
        ''' </summary>
        Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)
            Me.Configured = False
            Me.Customer_Key = l_Customer_Key

            Me.Last_Run_Date = Now.AddMinutes(-15)

            Me.Call_Service = False
            Me.Robust_Logging = False

            ' This table has no name and belongs to no DataSet, unlike the one Read returns.
            Me.Log_Table = New DataTable
            With Me.Log_Table
                .Columns.Add("This_Item_Name", System.Type.GetType("System.String"))
                .Columns.Add("Active", System.Type.GetType("System.String"))
                .Columns.Add("Scheduling_Frequency", System.Type.GetType("System.String"))
                .Columns.Add("Every n", System.Type.GetType("System.String"))
                .Columns("Every n").DefaultValue = "1"
                .Columns.Add("Root Directory", System.Type.GetType("System.String"))
                .Columns.Add("Purge or Zip", System.Type.GetType("System.String"))
                .Columns.Add("Older than n Days", System.Type.GetType("System.String"))
                .Columns.Add("Destination Folder", GetType(String))
                .Columns.Add("Last_Run_Date", GetType(String))
                .Columns("Last_Run_Date").DefaultValue = Format(Now.AddDays(-7), ("yyyyMMdd HH.mm.ss.fff")).ToString
            End With

        End Sub
    End Structure

End Class
