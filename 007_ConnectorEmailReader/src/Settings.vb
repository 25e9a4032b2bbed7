' Keeps the connector's settings in an XML file whose location comes from the shared connector
' utility. The file holds a Connector table with run flags and the last run date, and an
' Endpoint_Table with one row per mail account and its filters. Read creates the file with
' defaults when it is missing, loads it with ReadXml, patches missing columns and null values, and
' returns a Configuration_Data whose Endpoint_Table is the loaded table itself. Save re-reads the
' same file, overwrites the Connector row, replaces the endpoint rows with the inbound ones and
' writes the whole DataSet back with its schema. Read can itself call Save when the stored last
' run date is Date.MinValue.
Imports belneDor_Core.Utility
Public Class Settings
    ''' <summary>
    ''' Carries one loaded configuration between Read, Save and callers; Read creates it with the
    ''' parameterless structure constructor, so its fields start at Nothing, False and Date.MinValue
    ''' rather than the values set in New below.
    ''' </summary>
    Public Structure Configuration_Data
        Public Configured As Boolean
        Public Customer_Key As String
        Public Last_Run_Date As Date
        Public Call_Service As Boolean
        Public Robust_Logging As Boolean
        Public Endpoint_Table As DataTable

        ''' <summary>
        ''' Sets defaults and builds an empty Endpoint_Table with the same columns, types and order
        ''' as Create_Connector_Structure, so a change to the endpoint columns must be made in both
        ''' places. Last_Run_Date starts 15 minutes back, e.g. a call at 10:00 gives 09:45.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)
            Configured = False
            Customer_Key = l_Customer_Key : Last_Run_Date = Now.AddMinutes(-15)
            Call_Service = False
            Robust_Logging = False


            ' Add record This_Item_Name column and add data to it from the element table.
            Endpoint_Table = New Data.DataTable
            With Endpoint_Table
                .Columns.Add("This_Item_Name", System.Type.GetType("System.String"))
                .Columns.Add("Active", System.Type.GetType("System.String"))
                .Columns.Add("Email Address", System.Type.GetType("System.String"))
                .Columns.Add("Email Username", System.Type.GetType("System.String"))
                .Columns.Add("Email Password", System.Type.GetType("System.String"))
                .Columns.Add("Protocol", System.Type.GetType("System.String"))
                .Columns.Add("IMAP/POP Server", System.Type.GetType("System.String"))
                .Columns.Add("Port", System.Type.GetType("System.String"))
                .Columns.Add("Use SSL?", System.Type.GetType("System.String"))
                .Columns.Add("Use TLS?", System.Type.GetType("System.String"))
                .Columns.Add("Scheduling_Frequency", System.Type.GetType("System.String"))
                ' Every n is the only endpoint column with a default, so a row added without a
                ' value for it gets "1".
                With .Columns.Add("Every n", System.Type.GetType("System.String"))
                    .DefaultValue = "1"
                End With
                .Columns.Add("Filter on From", System.Type.GetType("System.String"))
                .Columns.Add("Filter on Subject", System.Type.GetType("System.String"))
                .Columns.Add("Save Body", System.Type.GetType("System.String"))
                .Columns.Add("Save Attachments", System.Type.GetType("System.String"))
                .Columns.Add("Delete After Download", System.Type.GetType("System.String"))
                .Columns.Add("Output Folder", System.Type.GetType("System.String"))
                .Columns.Add("Company", System.Type.GetType("System.String"))
                .Columns.Add("Account Number", System.Type.GetType("System.String"))
                .Columns.Add("Last_Run_Date", GetType(String))
            End With

        End Sub
    End Structure
    ''' <summary>
    ''' Error_Message is only written when an exception is caught; the structure is still returned,
    ''' holding whatever fields were set before the failure, so callers must check the message
    ''' rather than the result.
    ''' </summary>
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data
        ' ----------------------------------------------------------------
        ' Read configuration data from the configuration file on disk.
        ' ----------------------------------------------------------------
        Dim l_Configuration_Data As Configuration_Data
        Dim l_Config_Path_And_File_Name As String
        Dim l_Configuration_DataSet As DataSet
        Dim l_CN_DataTable As DataTable
        Dim l_MO_DataTable As DataTable
        Dim l_ResultRow As DataRow

        l_Configuration_Data = New Configuration_Data
        Try
            l_Config_Path_And_File_Name = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)
                ' A missing file is first written by Create with both tables and a default row in
                ' each, so the ReadXml below finds both tables on a first run.
                If Not My.Computer.FileSystem.FileExists(l_Config_Path_And_File_Name) Then
                    Create(l_Config_Path_And_File_Name)
                End If

                ' Read configuration file into local dataset.
                l_Configuration_DataSet = New DataSet("Configuration")
                l_Configuration_DataSet.ReadXml(l_Config_Path_And_File_Name)

                l_CN_DataTable = l_Configuration_DataSet.Tables("Connector")
                ' If the file has no Endpoint_Table, this is Nothing and the Rows check below
                ' throws, ending in the catch.
                l_MO_DataTable = l_Configuration_DataSet.Tables("Endpoint_Table")
                ' Only the Connector table gets missing columns added; existing rows hold DBNull
                ' in any new column, which Ensure_Structure_Row fills later.
                Ensure_Structure_Table(l_CN_DataTable)

            ' Make sure there is a record row.
            If l_CN_DataTable.Rows.Count = 0 Then Create_Default_Row(l_CN_DataTable)
            If l_MO_DataTable.Rows.Count = 0 Then Create_Default_Row2(l_MO_DataTable)

            ' Stuff configuration data into l_Config structure from row from dataset.
            l_ResultRow = l_CN_DataTable.Rows(0)
            ' Must run before the CType calls, since converting DBNull to Boolean or Date throws.
            Ensure_Structure_Row(l_ResultRow)
            With l_Configuration_Data
                ' The Connector columns were created without a type, so these values are strings
                ' that CType parses, e.g. "True" becomes True.
                .Configured = CType(l_ResultRow("Configured"), Boolean)
                .Last_Run_Date = CType(l_ResultRow("Last_Run_Date"), Date)
                .Call_Service = CType(l_ResultRow("Call_Service"), Boolean)
                .Robust_Logging = CType(l_ResultRow("Robust_Logging"), Boolean)
                ' The caller receives the table that still belongs to the loaded DataSet; edits to
                ' it change nothing on disk until it is passed to Save.
                .Endpoint_Table = l_MO_DataTable
            End With
            l_ResultRow = Nothing
            l_CN_DataTable = Nothing

            ' Runs last so it sees the converted date; a stored value that parses to Date.MinValue
            ' is replaced and saved.
            Ensure_Last_Run_Date(l_Configuration_Data)
        Catch ex As Exception
            Error_Message = "Settings.Read() == " & ex.Message
        End Try
        Return l_Configuration_Data
    End Function
    ''' <summary>
    ''' Returns True only when every step through WriteXml completes without an exception; otherwise
    ''' Error_Message gets the exception text prefixed with the method name and the result is False.
    ''' </summary>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean
        ' ----------------------------------------------------------------------
        ' Read current configuration from disk and update with data from
        ' inbound configuration parm.
        ' ----------------------------------------------------------------------
        Dim l_Return_Status As Boolean = True
        Dim l_Config_Path_And_File_Name As String
        Dim l_Configuration_DataSet As DataSet
        Dim l_CN_DataTable As DataTable
        Dim l_MO_DataTable As DataTable
        Dim l_ResultRow As DataRow

        ' ----------------------------------------------------------------
        ' Read configuration data from the configuration file on disk.
        ' ----------------------------------------------------------------
        Try
            l_Config_Path_And_File_Name = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            ' Read configuration file into local dataset.
            l_Configuration_DataSet = New DataSet("Configuration")
            ' Unlike Read, no file is created here; a missing file makes ReadXml throw and Save
            ' returns False.
            l_Configuration_DataSet.ReadXml(l_Config_Path_And_File_Name)

            l_CN_DataTable = l_Configuration_DataSet.Tables("Connector")
            l_MO_DataTable = l_Configuration_DataSet.Tables("Endpoint_Table")
            Ensure_Structure_Table(l_CN_DataTable)

            ' Make sure there is a record row.
            If l_CN_DataTable.Rows.Count = 0 Then Create_Default_Row(l_CN_DataTable)

            ' Stuff configuration data from the inbound configuration into row for update.
            l_ResultRow = l_CN_DataTable.Rows(0)
            Ensure_Structure_Row(l_ResultRow)

            Protect_Configuration(m_Configuration)

            ' ----------------------------------------------------------------
            ' Save m_Configuration to disk.
            ' ----------------------------------------------------------------
            With l_ResultRow
                .Item("Configured") = m_Configuration.Configured
                ' Stored as text using the format held in the resources, which Read later turns
                ' back into a Date through CType.
                .Item("Last_Run_Date") = (m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff))
                .Item("Call_Service") = m_Configuration.Call_Service
                .Item("Robust_Logging") = m_Configuration.Robust_Logging
                .AcceptChanges()
            End With

            ' Save Endpoint_Table data and remove empty rows.
            l_MO_DataTable.Clear()
            For Each Row In m_Configuration.Endpoint_Table.Rows
                Dim l_MO_Row As DataRow
                l_MO_Row = l_MO_DataTable.NewRow
                For Each Column As DataColumn In l_MO_DataTable.Columns
                    ' Values are copied by the on-disk table's column names; if the inbound table
                    ' lacks one of them, the lookup throws and Save returns False.
                    l_MO_Row(Column.ColumnName) = Row(Column.ColumnName)
                Next
                ' Rows whose name is empty or DBNull (ToString gives an empty string for DBNull)
                ' are not added; e.g. three inbound rows with one blank name give two stored rows.
                If l_MO_Row("This_Item_Name").ToString <> "" Then
                    l_MO_DataTable.Rows.Add(l_MO_Row)
                End If
            Next
            Dim ii As Int32 = 0
            ' Second pass over the rebuilt rows; the index only advances when a row is kept,
            ' because Remove shifts the following rows down into the current position.
            While ii < (l_MO_DataTable.Rows.Count - 1)
                If l_MO_DataTable.Rows(ii)("This_Item_Name").ToString = "" Then
                    l_MO_DataTable.Rows.Remove(l_MO_DataTable.Rows(ii))
                Else
                    ii += 1
                End If
            End While
            l_MO_DataTable.AcceptChanges()

            ' Write configuration elements to file system.
            l_Configuration_DataSet.Tables.Remove("Endpoint_Table")
            l_Configuration_DataSet.Tables.Add(l_MO_DataTable)
            l_Configuration_DataSet.AcceptChanges()
            ' The inline schema lets the next ReadXml rebuild both tables with their column types
            ' and the Every n default, not only the data.
            l_Configuration_DataSet.WriteXml(l_Config_Path_And_File_Name, XmlWriteMode.WriteSchema)

            l_ResultRow = Nothing
            l_CN_DataTable = Nothing
            l_MO_DataTable = Nothing
            l_Configuration_DataSet = Nothing
        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            l_Return_Status = False
        End Try
        Return l_Return_Status
    End Function

    ''' <summary>
    ''' Builds the empty two-table layout used by Create; the Connector columns get no type and so
    ''' hold strings, while the endpoint columns must match the list in the structure constructor.
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataSet
        ' Create a new DataSet.
        Dim l_Return_DS As New DataSet
        Dim l_CN_DT As DataTable
        Dim l_MO_DT As DataTable


        ' -----------------------------------------------------------
        ' Add Connector table
        ' -----------------------------------------------------------
        l_CN_DT = New System.Data.DataTable("Connector")

        ' Create four columns and add them to the table's 
        ' Columns collection. 
        With l_CN_DT.Columns
            .Add("Configured")
            .Add("Last_Run_Date")
            .Add("Call_Service")
            .Add("Robust_Logging")
        End With

        l_CN_DT.AcceptChanges()
        l_Return_DS.Tables.Add(l_CN_DT)


        ' ----------------------------------------------------------------
        ' filter sets follow.
        ' ----------------------------------------------------------------
        l_MO_DT = New Data.DataTable("Endpoint_Table")
        With l_MO_DT
            .Columns.Add("This_Item_Name", System.Type.GetType("System.String"))
            .Columns.Add("Active", System.Type.GetType("System.String"))
            .Columns.Add("Email Address", System.Type.GetType("System.String"))
            .Columns.Add("Email Username", System.Type.GetType("System.String"))
            .Columns.Add("Email Password", System.Type.GetType("System.String"))
            .Columns.Add("Protocol", System.Type.GetType("System.String"))
            .Columns.Add("IMAP/POP Server", System.Type.GetType("System.String"))
            .Columns.Add("Port", System.Type.GetType("System.String"))
            .Columns.Add("Use SSL?", System.Type.GetType("System.String"))
            .Columns.Add("Use TLS?", System.Type.GetType("System.String"))
            .Columns.Add("Scheduling_Frequency", System.Type.GetType("System.String"))
            With .Columns.Add("Every n", System.Type.GetType("System.String"))
                .DefaultValue = "1"
            End With
            .Columns.Add("Filter on From", System.Type.GetType("System.String"))
            .Columns.Add("Filter on Subject", System.Type.GetType("System.String"))
            .Columns.Add("Save Body", System.Type.GetType("System.String"))
            .Columns.Add("Save Attachments", System.Type.GetType("System.String"))
            .Columns.Add("Delete After Download", System.Type.GetType("System.String"))
            .Columns.Add("Output Folder", System.Type.GetType("System.String"))
            .Columns.Add("Company", System.Type.GetType("System.String"))
            .Columns.Add("Account Number", System.Type.GetType("System.String"))
            .Columns.Add("Last_Run_Date", GetType(String))
            .AcceptChanges()
        End With
        l_Return_DS.Tables.Add(l_MO_DT)

        Return l_Return_DS
    End Function
    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)
    End Sub
    ''' <summary>
    ''' Fills a new Connector row from the application settings, with a last run 15 minutes back;
    ''' the date goes into a string column, so Read parses it back with CType.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        Dim m_ResultRow As DataRow

        m_ResultRow = dt.NewRow
        With m_ResultRow
            .Item("Configured") = My.Settings.Configured
            .Item("Last_Run_Date") = Now.AddMinutes(-15)
            .Item("Call_Service") = My.Settings.Call_Service
            .Item("Robust_Logging") = My.Settings.Robust_Logging
        End With
        dt.Rows.Add(m_ResultRow)
        dt.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Adds one sample endpoint row with placeholder account, server and filter values and Active
    ''' set to "false". The values are written through the last row index after the row is added.
    ''' Its Last_Run_Date is seven days back in the fixed yyyyMMdd HH.mm.ss.fff pattern, not the
    ''' resource format that Save uses.
    ''' </summary>
    Private Shared Sub Create_Default_Row2(ByRef dt As DataTable)
        Dim m_ResultRow As DataRow

        m_ResultRow = dt.NewRow
        dt.Rows.Add(m_ResultRow)
        dt.AcceptChanges()

        ' ----------------------------------------------------------------
        ' filter sets follow.
        ' ----------------------------------------------------------------
        With dt
            .Rows(.Rows.Count - 1)("This_Item_Name") = "name"
            .Rows(.Rows.Count - 1)("Active") = "false"
            .Rows(.Rows.Count - 1)("Email Address") = "john.doe@gmail.com"
            .Rows(.Rows.Count - 1)("Email Username") = "john.doe"
            .Rows(.Rows.Count - 1)("Email Password") = "abc123"
            .Rows(.Rows.Count - 1)("Protocol") = "IMAP"
            .Rows(.Rows.Count - 1)("IMAP/POP Server") = "imap.gmail.com"
            .Rows(.Rows.Count - 1)("Port") = "993"
            .Rows(.Rows.Count - 1)("Use SSL?") = "true"
            .Rows(.Rows.Count - 1)("Use TLS?") = "false"

            .Rows(.Rows.Count - 1)("Filter on From") = "john.doe@example.com"
            .Rows(.Rows.Count - 1)("Filter on Subject") = "Subject"
            .Rows(.Rows.Count - 1)("Save Body") = "false"
            .Rows(.Rows.Count - 1)("Save Attachments") = "true"
            .Rows(.Rows.Count - 1)("Delete After Download") = "false"
            .Rows(.Rows.Count - 1)("Output Folder") = "Download Path"
            .Rows(.Rows.Count - 1)("Company") = "My Company"
            .Rows(.Rows.Count - 1)("Account Number") = "account"
            .Rows(.Rows.Count - 1)("Last_Run_Date") = Format(Now.AddDays(-7), "yyyyMMdd HH.mm.ss.fff").ToString
        End With
        dt.AcceptChanges()
    End Sub
    ' ----------------------------------------------------------------
    ' Create configuration file on disk. Overwrite if one exists.
    ' ----------------------------------------------------------------
    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)
        Dim cX As New DataSet
        Dim cx2 As DataSet
        Dim dt As DataTable

        ' Table 0 is Connector and table 1 is Endpoint_Table, the order in which
        ' Create_Connector_Structure adds them.
        cx2 = Create_Connector_Structure()
        dt = cx2.Tables(0)
        Create_Default_Row(dt)
        dt = cx2.Tables(1)
        Create_Default_Row2(dt)
        ' Named Configuration to match the DataSet name that Read and Save use when loading the
        ' file.
        cx2.DataSetName = "Configuration"
        cx2.AcceptChanges()
        cx2.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)
    End Sub
    ' ----------------------------------------------------------------
    ' Insure data table and rows match current structure.
    ' ----------------------------------------------------------------
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)
        ' Adds any Connector column missing from an older file as an untyped string column;
        ' columns already present are left as they are.
        With dt.Columns
            If Not .Contains("Configured") Then .Add("Configured")
            If Not .Contains("Last_Run_Date") Then .Add("Last_Run_Date")
            If Not .Contains("Call_Service") Then .Add("Call_Service")
            If Not .Contains("Robust_Logging") Then .Add("Robust_Logging")
        End With
        dt.AcceptChanges()
    End Sub
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            ' Replaces only DBNull cells, with the application settings or, for the date, a time
            ' 15 minutes back; cells holding any other value, even an empty string, are kept.
            If IsDBNull(.Item("Configured")) Then .Item("Configured") = My.Settings.Configured
            If IsDBNull(.Item("Last_Run_Date")) Then .Item("Last_Run_Date") = Now.AddMinutes(-15)
            If IsDBNull(.Item("Call_Service")) Then .Item("Call_Service") = My.Settings.Call_Service
            If IsDBNull(.Item("Robust_Logging")) Then .Item("Robust_Logging") = My.Settings.Robust_Logging
        End With
    End Sub
    ' ----------------------------------------------------------------
    ' insure value in l_Last_Run_Date is valid. If Nothing is passed
    ' in, then last run date is set to 15 minutes ago.
    '
    ' Current configuration is written back to disk, after being protected.
    ' ----------------------------------------------------------------
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        ' Read has already converted the stored text, so this branch is taken only when that text
        ' parsed to Date.MinValue. The Save call re-reads the file and writes back the loaded
        ' Endpoint_Table with the new date, and its result and message are not checked here.
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            Call Settings.Save(l_Configuration)
        End If
    End Sub
End Class
