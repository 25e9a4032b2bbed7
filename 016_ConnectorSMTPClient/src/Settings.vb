' Keeps one connector's settings in an XML file found through
' Utility.Configuration.Connectors.File_Path_And_Name for the Connector_Name resource. The file
' holds a single-row Connector table of flags and an Endpoint_Table with one row per mail
' endpoint. Read creates the file with default rows when it is missing, fills in absent columns
' and null values with defaults, and returns the values in a Configuration_Data structure whose
' Endpoint_Table is the loaded table itself. Save reloads the file, overwrites the flags, replaces
' the endpoint rows from the structure, and writes data and schema back. Neither method throws:
' failures come back through the ByRef Error_Message, and Save also returns False.
Imports belneDor_Core

Public Class Settings

    ''' <summary>
    ''' Error_Message is written only on failure, and then the returned structure holds just the
    ''' fields filled before the exception.
    ''' </summary>
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data
        Dim l_Configuration_Data As New Configuration_Data
        Try
            Dim l_Configuration_Path_And_File_Name As String = Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)
            ' Create writes a fresh file with one default row in each table, so the ReadXml below
            ' has something to load on the first run.
            If My.Computer.FileSystem.FileExists(l_Configuration_Path_And_File_Name) = False Then Create(l_Configuration_Path_And_File_Name)
            Dim l_DataSet As New System.Data.DataSet("Configuration")
            ' The file is written with its inline schema, so ReadXml restores column types and
            ' defaults as well as rows.
            l_DataSet.ReadXml(l_Configuration_Path_And_File_Name)
            Dim l_DataTable1 As DataTable = l_DataSet.Tables("Connector")
            Dim l_DataTable2 As DataTable = l_DataSet.Tables("Endpoint_Table")
            ' Columns are added before any row is touched because Ensure_Structure_Row and the
            ' reads below index them by name.
            Ensure_Structure_Table(l_DataTable1)
            ' Defaults filled in here and by Ensure_Structure_Row exist only in memory; they reach
            ' the file only if Save runs later.
            If l_DataTable1.Rows.Count = 0 Then Create_Default_Row(l_DataTable1)
            If l_DataTable2.Rows.Count = 0 Then Create_Default_Row2(l_DataTable2)
            With l_DataTable1.Rows(0)
                Ensure_Structure_Row(l_DataTable1.Rows(0))
                ' The Connector columns hold text, so these assignments rely on late-bound
                ' conversion: the text True becomes the Boolean True, and text that cannot be
                ' converted throws into the Catch.
                l_Configuration_Data.Configured = .Item("Configured")
                l_Configuration_Data.Last_Run_Date = CDate(.Item("Last_Run_Date"))
                l_Configuration_Data.Call_Service = .Item("Call_Service")
                l_Configuration_Data.Robust_Logging = .Item("Robust_Logging")
                ' The caller gets the DataSet's own table, so edits to it change nothing on disk
                ' until they are passed to Save.
                l_Configuration_Data.Endpoint_Table = l_DataTable2
            End With
            l_DataTable1 = Nothing
            Ensure_Last_Run_Date(l_Configuration_Data)
        Catch ex As Exception
            Error_Message = "Settings.Read() == " & ex.Message
        End Try
        Return l_Configuration_Data
    End Function

    ''' <summary>
    ''' Save needs the file to exist, because nothing here creates it. It also needs
    ''' m_Configuration.Endpoint_Table to have every column of the file's Endpoint_Table; otherwise
    ''' the exception is caught and False is returned with Error_Message set.
    ''' </summary>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean
        Dim Return_Value As Boolean = True
        Try
            Dim l_Configuration_Path_And_File_Name As String = Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)
            Dim l_DataSet As New System.Data.DataSet("Configuration")
            l_DataSet.ReadXml(l_Configuration_Path_And_File_Name)
            Dim l_DataTable1 As DataTable = l_DataSet.Tables("Connector")
            Dim l_DataTable2 As DataTable = l_DataSet.Tables("Endpoint_Table")
            Ensure_Structure_Table(l_DataTable1)
            If l_DataTable1.Rows.Count = 0 Then Create_Default_Row(l_DataTable1)
            Dim l_Data_Row As DataRow = l_DataTable1.Rows(0)
            Ensure_Structure_Row(l_Data_Row)
            Protect_Configuration(m_Configuration)
            l_Data_Row.Item("Configured") = m_Configuration.Configured
            ' The date is stored as text in the format held by the Date_Format resource, and Read
            ' parses it back with CDate.
            l_Data_Row.Item("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)
            l_Data_Row.Item("Call_Service") = m_Configuration.Call_Service
            l_Data_Row.Item("Robust_Logging") = m_Configuration.Robust_Logging
            l_Data_Row.AcceptChanges()

            ' The stored endpoint rows are dropped and rebuilt from the caller's table, copying by
            ' column name so column order need not match; columns that exist only in the caller's
            ' table are not saved.
            l_DataTable2.Clear()
            For Each m_DataRow In m_Configuration.Endpoint_Table.Rows
                Dim l_DataRow As DataRow = l_DataTable2.NewRow
                For Each l_DataColumn As DataColumn In l_DataTable2.Columns
                    l_DataRow(l_DataColumn.ColumnName) = m_DataRow(l_DataColumn.ColumnName)
                Next
                ' Rows whose This_Item_Name is empty or DBNull are discarded, since
                ' DBNull.ToString gives an empty string.
                If l_DataRow("This_Item_Name").ToString <> "" Then l_DataTable2.Rows.Add(l_DataRow)
            Next
            Dim i As Integer = 0
            ' The index advances only when a row is kept, because Remove shifts the next row into
            ' position i.
            Do While i < l_DataTable2.Rows.Count - 1
                If l_DataTable2.Rows(i).Item("This_Item_Name").ToString = "" Then
                    l_DataTable2.Rows.Remove(l_DataTable2.Rows(i))
                Else
                    i += 1
                End If
            Loop
            l_DataTable2.AcceptChanges()
            l_DataSet.Tables.Remove("Endpoint_Table")
            l_DataSet.Tables.Add(l_DataTable2)
            l_DataSet.AcceptChanges()
            ' WriteSchema stores the column definitions with the data, which lets Read recover the
            ' String column types and the Every n default.
            l_DataSet.WriteXml(l_Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)
            l_Data_Row = Nothing
            l_DataTable1 = Nothing
            l_DataTable2 = Nothing
            l_DataSet = Nothing
        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            Return_Value = False
        End Try
        Return Return_Value
    End Function

    ''' <summary>
    ''' Builds the empty two-table layout used only when a new file is created. The Connector
    ''' columns are added without a type and so default to String, and the Endpoint_Table columns
    ''' match those made by Configuration_Data.New, so Save can copy between them by name.
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataSet
        Dim l_DataSet As New DataSet
        Dim l_DataTable As New DataTable("Connector")
        With l_DataTable.Columns
            .Add("Configured")
            .Add("Last_Run_Date")
            .Add("Call_Service")
            .Add("Robust_Logging")
        End With
        l_DataTable.AcceptChanges()
        l_DataSet.Tables.Add(l_DataTable)


        l_DataTable = New DataTable("Endpoint_Table")
        With l_DataTable
            .Columns.Add("This_Item_Name", GetType(System.String))
            .Columns.Add("Active", GetType(System.String))

            .Columns.Add("Email Username", GetType(System.String))
            .Columns.Add("Email Password", GetType(System.String))
            .Columns.Add("SMTP Server", GetType(System.String))
            .Columns.Add("Port", GetType(System.String))
            .Columns.Add("Use SSL?", GetType(System.String))
            .Columns.Add("Use TLS?", GetType(System.String))

            .Columns.Add("Scheduling_Frequency", GetType(System.String))
            .Columns.Add("Every n", GetType(System.String))
            .Columns("Every n").DefaultValue = "1"

            .Columns.Add("From", GetType(System.String))
            .Columns.Add("To", GetType(System.String))
            .Columns.Add("CC", GetType(System.String))
            .Columns.Add("BCC", GetType(System.String))
            .Columns.Add("Subject", GetType(System.String))
            .Columns.Add("Email Body", GetType(System.String))
            .Columns.Add("Attachments in Body", GetType(System.String))

            .Columns.Add("Output Folder", GetType(System.String))
            .Columns.Add("Archive Folder", GetType(System.String))

            .Columns.Add("Company", GetType(System.String))
            .Columns.Add("Account Number", GetType(System.String))

            .Columns.Add("Last_Run_Date", GetType(System.String))
        End With
        l_DataTable.AcceptChanges()
        l_DataSet.Tables.Add(l_DataTable)

        Return l_DataSet
    End Function

    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)
    End Sub

    ''' <summary>
    ''' Seeds the single Connector row from the My.Settings defaults with a last run time 15 minutes
    ''' in the past, the same values Ensure_Structure_Row uses for individual null fields.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        Dim l_Data_Row As DataRow = dt.NewRow
        With l_Data_Row
            .Item("Configured") = My.Settings.Configured
            .Item("Last_Run_Date") = Now.AddMinutes(-15)
            .Item("Call_Service") = My.Settings.Call_Service
            .Item("Robust_Logging") = My.Settings.Robust_Logging
        End With
        dt.Rows.Add(l_Data_Row)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The empty row is added and accepted first, and every field is then set on the last row,
    ''' which is that new row. Scheduling_Frequency is left unset, Every n keeps any column default
    ''' the table defines, and the closing AcceptChanges marks the filled row unchanged.
    ''' </summary>
    Private Shared Sub Create_Default_Row2(ByRef dt As DataTable)
        Dim l_Data_Row As DataRow = dt.NewRow
        dt.Rows.Add(l_Data_Row)
        dt.AcceptChanges()
        With dt
            .Rows(.Rows.Count - 1)("This_Item_Name") = "name"
            .Rows(.Rows.Count - 1)("Active") = "false"

            .Rows(.Rows.Count - 1)("Email Username") = "john.doe"
            .Rows(.Rows.Count - 1)("Email Password") = "abc123"
            .Rows(.Rows.Count - 1)("SMTP Server") = "smtp.example.com"
            .Rows(.Rows.Count - 1)("Port") = "25"
            .Rows(.Rows.Count - 1)("Use SSL?") = "false"
            .Rows(.Rows.Count - 1)("Use TLS?") = "false"

            .Rows(.Rows.Count - 1)("From") = "john.doe@example.com"
            .Rows(.Rows.Count - 1)("To") = "jane.doe@example.com;phil.doe@example.com"
            .Rows(.Rows.Count - 1)("CC") = ""
            .Rows(.Rows.Count - 1)("BCC") = ""
            .Rows(.Rows.Count - 1)("Subject") = "Subject"
            .Rows(.Rows.Count - 1)("Email Body") = "body"
            .Rows(.Rows.Count - 1)("Attachments in Body") = "False"

            .Rows(.Rows.Count - 1)("Output Folder") = "Download Path"
            .Rows(.Rows.Count - 1)("Archive Folder") = "Archive Path"

            .Rows(.Rows.Count - 1)("Company") = "My Company"
            .Rows(.Rows.Count - 1)("Account Number") = "account"

            ' The endpoint's last run time is set seven days back as text, with the time after the
            ' eight date digits, so 14:05:09.250 is written as 14.05.09.250.
            .Rows(.Rows.Count - 1)("Last_Run_Date") = Format(Now.AddDays(-7), "yyyyMMdd HH.mm.ss.fff").ToString
        End With
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Renaming the DataSet to Configuration makes the XML root element match the name Read and
    ''' Save give their own DataSet.
    ''' </summary>
    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)
        Dim l_DataSet As New DataSet
        l_DataSet = Create_Connector_Structure()

        Dim l_temp_DataTable As DataTable = l_DataSet.Tables(0)
        Create_Default_Row(l_temp_DataTable)

        l_temp_DataTable = l_DataSet.Tables(1)
        Create_Default_Row2(l_temp_DataTable)

        l_DataSet.DataSetName = "Configuration"
        l_DataSet.AcceptChanges()
        l_DataSet.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Adds, as String columns, any of the four flag columns the file lacks; existing rows then
    ''' hold DBNull there, which Ensure_Structure_Row replaces.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)
        With dt.Columns
            If .Contains("Configured") = False Then .Add("Configured")
            If .Contains("Last_Run_Date") = False Then .Add("Last_Run_Date")
            If .Contains("Call_Service") = False Then .Add("Call_Service")
            If .Contains("Robust_Logging") = False Then .Add("Robust_Logging")
        End With
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Each DBNull flag is replaced on its own, so a partly filled row keeps the values it already
    ''' has.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            If IsDBNull(.Item("Configured")) = True Then .Item("Configured") = My.Settings.Configured
            If IsDBNull(.Item("Last_Run_Date")) = True Then .Item("Last_Run_Date") = Now.AddMinutes(-15)
            If IsDBNull(.Item("Call_Service")) = True Then .Item("Call_Service") = My.Settings.Call_Service
            If IsDBNull(.Item("Robust_Logging")) = True Then .Item("Robust_Logging") = My.Settings.Robust_Logging
        End With
    End Sub

    ''' <summary>
    ''' A Date.MinValue last run date is replaced with 15 minutes ago and saved at once. The result
    ''' and message of that Save are ignored, so Read still returns the repaired value if the write
    ''' fails.
    ''' </summary>
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            Save(l_Configuration)
        End If
    End Sub

    ''' <summary>
    ''' The private constructor stops the class from being instantiated; every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Endpoint_Table is a reference inside a value type, so every copy of a Configuration_Data
    ''' shares the same table object and sees changes made through any copy.
    ''' </summary>
    Public Structure Configuration_Data
        Public Configured As Boolean
        Public Customer_Key As String
        Public Last_Run_Date As Date
        Public Call_Service As Boolean
        Public Robust_Logging As Boolean
        Public Endpoint_Table As DataTable
        ''' <summary>
        ''' Builds an unnamed table with the same columns, types and Every n default as
        ''' Create_Connector_Structure, giving Save every column it copies by name, and starts with
        ''' all flags off and a last run time 15 minutes ago; the parameterless default leaves
        ''' Endpoint_Table Nothing.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)

            Me.Configured = False
            Me.Customer_Key = l_Customer_Key
            Me.Last_Run_Date = Now.AddMinutes(-15)
            Me.Call_Service = False
            Me.Robust_Logging = False
            Me.Endpoint_Table = New DataTable
            With Me.Endpoint_Table

                .Columns.Add("This_Item_Name", Type.GetType("System.String"))
                .Columns.Add("Active", Type.GetType("System.String"))

                .Columns.Add("Email Username", Type.GetType("System.String"))
                .Columns.Add("Email Password", Type.GetType("System.String"))
                .Columns.Add("SMTP Server", Type.GetType("System.String"))
                .Columns.Add("Port", Type.GetType("System.String"))
                .Columns.Add("Use SSL?", Type.GetType("System.String"))
                .Columns.Add("Use TLS?", Type.GetType("System.String"))

                .Columns.Add("Scheduling_Frequency", Type.GetType("System.String"))
                .Columns.Add("Every n", Type.GetType("System.String"))
                .Columns("Every n").DefaultValue = "1"

                .Columns.Add("From", Type.GetType("System.String"))
                .Columns.Add("To", Type.GetType("System.String"))
                .Columns.Add("CC", Type.GetType("System.String"))
                .Columns.Add("BCC", Type.GetType("System.String"))
                .Columns.Add("Subject", Type.GetType("System.String"))
                .Columns.Add("Email Body", Type.GetType("System.String"))
                .Columns.Add("Attachments in Body", Type.GetType("System.String"))

                .Columns.Add("Output Folder", Type.GetType("System.String"))
                .Columns.Add("Archive Folder", Type.GetType("System.String"))

                .Columns.Add("Company", Type.GetType("System.String"))
                .Columns.Add("Account Number", Type.GetType("System.String"))

                .Columns.Add("Last_Run_Date", GetType(System.String))
            End With
        End Sub

    End Structure
End Class
