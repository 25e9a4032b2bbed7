Public Class Settings
    Public Structure Configuration_Data
        Public Configured As Boolean
        Public Customer_Key As String
        Public Last_Run_Date As Date
        Public Call_Service As Boolean
        Public Robust_Logging As Boolean
        Public Endpoint_Table As DataTable

        ''' <summary>
        ''' This builds an endpoint table where every column is a string, so Active and Delete After
        ''' Download hold text here.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)
            Configured = False
            Customer_Key = l_Customer_Key
            Last_Run_Date = Now.AddMinutes(-15)
            Call_Service = False
            Robust_Logging = False

            ' Create a sample endpoint Table
            Endpoint_Table = New DataTable

            With Endpoint_Table
                .Columns.Add("This_Item_Name", Type.GetType("System.String"))
                .Columns.Add("Active", Type.GetType("System.String"))
                .Columns.Add("FTP Site", Type.GetType("System.String"))
                .Columns.Add("FTP Site Username", Type.GetType("System.String"))
                .Columns.Add("FTP Site Password", Type.GetType("System.String"))
                .Columns.Add("Scheduling_Frequency", Type.GetType("System.String"))
                .Columns.Add("Every n", Type.GetType("System.String"))
                ' New rows get "1" when no interval is given.
                .Columns.Item("Every n").DefaultValue = "1"
                .Columns.Add("Output Folder", Type.GetType("System.String"))
                .Columns.Add("Download Extensions", GetType(String))
                .Columns.Add("Upload Folder", Type.GetType("System.String"))
                .Columns.Add("Company", Type.GetType("System.String"))
                .Columns.Add("Account Number", Type.GetType("System.String"))
                .Columns.Add("Last_Run_Date", GetType(String))
                .Columns.Add("Delete After Download", GetType(String))
            End With
        End Sub
    End Structure

    ''' <summary>
    ''' Error_Message is only set on failure, so an empty string means success. The data is returned
    ''' in both cases.
    ''' </summary>
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data
        ' This uses the structure's parameterless form, so the custom constructor never runs. On
        ' failure the caller gets Endpoint_Table as Nothing, every flag False and Last_Run_Date as
        ' Date.MinValue.
        Dim l_Configuration_Data As New Configuration_Data
        Try
            Dim l_Configuration_Path_And_File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            ' Check to see if the configuration file exists
            If Not My.Computer.FileSystem.FileExists(l_Configuration_Path_And_File_Name) Then
                ' Create a new configuration file
                Create(l_Configuration_Path_And_File_Name)
            End If

            ' Load the configuration dataset
            Dim l_DataSet As New DataSet("Configuration")
            l_DataSet.ReadXml(l_Configuration_Path_And_File_Name)

            ' Get a pointer to the connector configuration table
            Dim l_ConnectorTable As DataTable = l_DataSet.Tables("Connector")
            ' If the file has no Endpoint_Table, this is Nothing. The row count check below then
            ' throws and is reported through Error_Message.
            Dim l_EndpointsTable As DataTable = l_DataSet.Tables("Endpoint_Table")

            ' Ensure that the connector configuration table has the correct structure
            Ensure_Structure_Table(l_ConnectorTable)

            ' Does the table have any rows
            If l_ConnectorTable.Rows.Count = 0 Then
                ' These defaults are only added in memory. The file is unchanged until Save runs.
                Create_Default_Row(l_ConnectorTable)
            End If

            ' Does the table have any rows
            If l_EndpointsTable.Rows.Count = 0 Then
                ' The placeholder endpoint is also only in memory, and it is returned to the
                ' caller as a real row.
                Create_Default_Row2(l_EndpointsTable)
            End If

            ' Get a pointer to the first row
            Dim l_ConnectorRow As DataRow = l_ConnectorTable.Rows(0)

            ' Ensure that the connector configuration row has the correct structure
            Ensure_Structure_Row(l_ConnectorRow)

            ' The Connector columns hold text, so CBool turns "True" or "False" back into a
            ' Boolean.
            l_Configuration_Data.Configured = CBool(l_ConnectorRow("Configured"))
            l_Configuration_Data.Last_Run_Date = CDate(l_ConnectorRow("Last_Run_Date"))
            l_Configuration_Data.Call_Service = CBool(l_ConnectorRow("Call_Service"))
            l_Configuration_Data.Robust_Logging = CBool(l_ConnectorRow("Robust_Logging"))
            l_Configuration_Data.Endpoint_Table = l_EndpointsTable
            ' Dispose of objects
            l_ConnectorRow = Nothing
            l_ConnectorTable = Nothing
            ' End of cleanup
            ' Ensure l_Configuration_Data.Last_Run_Date Is not Nothing
            Ensure_Last_Run_Date(l_Configuration_Data)

        Catch ex As Exception
            Error_Message = "Settings.Read() == " & ex.Message
        End Try
        Return l_Configuration_Data
    End Function

    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean
        Dim l_Success As Boolean = True
        Try
            ' Get the path\file name of the configuration file
            Dim l_Configuration_Path_And_File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)
            ' The dataset will hold the configuration data for the connector
            Dim l_DataSet As New DataSet("Configuration")
            ' Save never creates the file. If Read has not run first, the missing file throws and
            ' Save returns False.
            l_DataSet.ReadXml(l_Configuration_Path_And_File_Name)

            ' Get a pointer to the connector configuration table
            Dim l_ConnectorTable As DataTable = l_DataSet.Tables("Connector")
            Dim l_EndpointsTable As DataTable = l_DataSet.Tables("Endpoint_Table")
            ' Ensure that the connector configuration table has the correct structure
            Ensure_Structure_Table(l_ConnectorTable)

            ' Does the table have any rows
            If l_ConnectorTable.Rows.Count = 0 Then
                Create_Default_Row(l_ConnectorTable)
            End If

            ' Get a pointer to the first row
            Dim l_ConnectorRow As DataRow = l_ConnectorTable.Rows(0)

            ' Ensure that the connector configuration row has the correct structure
            Ensure_Structure_Row(l_ConnectorRow)

            ' Save the data to the connector configuration table
            Protect_Configuration(m_Configuration)

            l_ConnectorRow("Configured") = m_Configuration.Configured

            ' The date is stored as text in the resource's format, not as a Date.
            l_ConnectorRow("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)
            l_ConnectorRow("Call_Service") = m_Configuration.Call_Service
            l_ConnectorRow("Robust_Logging") = m_Configuration.Robust_Logging
            l_ConnectorRow.AcceptChanges()
            ' The file's endpoint rows are replaced as a whole by the caller's rows, not merged
            ' with them.
            l_EndpointsTable.Clear()
            For Each item In m_Configuration.Endpoint_Table.Rows
                Dim tmpRow As DataRow = l_EndpointsTable.NewRow
                For Each col As DataColumn In l_EndpointsTable.Columns
                    ' Each file column is looked up by name in the caller's table. If the caller's
                    ' table lacks any of those columns, the lookup throws and Save returns False.
                    tmpRow.Item(col.ColumnName) = item(col.ColumnName)
                Next
                ' A blank or DBNull item name gives an empty string here, so unnamed rows are
                ' never written to the file.
                If tmpRow("This_Item_Name").ToString <> "" Then
                    l_EndpointsTable.Rows.Add(tmpRow)
                End If
            Next
            Dim kk As Integer = 0
            Do Until kk >= (l_EndpointsTable.Rows.Count - 1)
                If l_EndpointsTable.Rows.Item(kk).Item("This_Item_Name").ToString = "" Then
                    l_EndpointsTable.Rows.Remove(l_EndpointsTable.Rows.Item(kk))
                Else
                    kk += 1
                End If
            Loop

            l_EndpointsTable.AcceptChanges()
            ' A table that still belongs to a DataSet cannot be added again, so it is removed
            ' first. Re-adding it makes it the last table, so it is written after Connector.
            l_DataSet.Tables.Remove("Endpoint_Table")
            l_DataSet.Tables.Add(l_EndpointsTable)
            ' Accept the changes in the dataset
            l_DataSet.AcceptChanges()

            ' Save the dataset to the xml file
            l_DataSet.WriteXml(l_Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)


            ' Dispose of objects
            l_ConnectorRow = Nothing
            l_ConnectorTable = Nothing
            l_EndpointsTable = Nothing
            ' End of cleanup
            l_DataSet = Nothing

        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            l_Success = False
        End Try
        Return l_Success
    End Function

    ''' <summary>
    ''' The Connector columns have no type, so they hold strings, for example "True" for a Boolean.
    ''' WriteSchema stores the endpoint Boolean columns as Boolean, and ReadXml restores them that
    ''' way.
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataSet
        Dim l_Return_DataSet As New DataSet

        ' Create a datatable named "Connector"
        Dim l_ServicesTable As New DataTable("Connector")
        With l_ServicesTable.Columns
            .Add("Configured")
            .Add("Last_Run_Date")
            .Add("Call_Service")
            .Add("Robust_Logging")
        End With
        l_ServicesTable.AcceptChanges()
        l_Return_DataSet.Tables.Add(l_ServicesTable)

        ' Create a datatable named "Endpoint_Table"
        Dim l_EndpointTable As New DataTable("Endpoint_Table")
        With l_EndpointTable
            .Columns.Add("This_Item_Name", GetType(String))
            .Columns.Add("Active", GetType(Boolean))
            .Columns.Add("FTP Site", GetType(String))
            .Columns.Add("FTP Site Username", GetType(String))
            .Columns.Add("FTP Site Password", GetType(String))
            .Columns.Add("Scheduling_Frequency", GetType(String))
            .Columns.Add("Every n", GetType(String))
            .Columns("Every n").DefaultValue = "1"
            .Columns.Add("Output Folder", GetType(String))
            .Columns.Add("Download Extensions", GetType(String))
            .Columns.Add("Upload Folder", GetType(String))
            .Columns.Add("Company", GetType(String))
            .Columns.Add("Account Number", GetType(String))
            .Columns.Add("Last_Run_Date", GetType(String))
            .Columns.Add("Delete After Download", GetType(Boolean))
            l_EndpointTable.AcceptChanges()
            l_Return_DataSet.Tables.Add(l_EndpointTable)
        End With

        Return l_Return_DataSet
    End Function

    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)

    End Sub

    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        ' Create a data row
        Dim l_Row As DataRow = dt.NewRow
        ' Populate the row with default data
        l_Row("Configured") = My.Settings.Configured
        l_Row("Last_Run_Date") = Now.AddMinutes(-15)
        l_Row("Call_Service") = My.Settings.Call_Service
        l_Row("Robust_Logging") = My.Settings.Robust_Logging
        ' Add the row to the table
        dt.Rows.Add(l_Row)
        ' Accept any changes in the dataset
        dt.AcceptChanges()
    End Sub

    Private Shared Sub Create_Default_Row2(ByRef dt As DataTable)
        ' Create a data row
        Dim l_Row As DataRow = dt.NewRow
        ' Populate the row with default data

        dt.Rows.Add(l_Row)
        ' Accept any changes in the dataset
        dt.AcceptChanges()
        With dt
            ' The row is added before its fields are set, so AcceptChanges runs again below to
            ' leave it Unchanged.
            .Rows(.Rows.Count - 1)("This_Item_Name") = "name"
            .Rows(dt.Rows.Count - 1)("Active") = False
            .Rows(dt.Rows.Count - 1)("FTP Site") = "ftp://sitename/folder"
            .Rows(dt.Rows.Count - 1)("FTP Site Username") = "username"
            .Rows(dt.Rows.Count - 1)("FTP Site Password") = "password"
            .Rows(dt.Rows.Count - 1)("Output Folder") = "Download Path"
            .Rows(dt.Rows.Count - 1)("Download Extensions") = "Download Extensions"
            .Rows(dt.Rows.Count - 1)("Upload Folder") = "Upload Path"
            .Rows(dt.Rows.Count - 1)("Company") = "My Company"
            .Rows(dt.Rows.Count - 1)("Account Number") = "account"
            ' This is set to seven days before now, in a format other than the one used for the
            ' connector date.
            .Rows(dt.Rows.Count - 1)("Last_Run_Date") = Format(Now.AddDays(-7), "yyyyMMdd HH.mm.ss.fff").ToString
            .Rows(dt.Rows.Count - 1)("Delete After Download") = True
        End With
        dt.AcceptChanges()
    End Sub

    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)
        ' The dataset will hold the configuration data for the connector
        Dim l_DataSet As New DataSet

        ' Create a default structure for the connector configuration dataset
        l_DataSet = Create_Connector_Structure()

        ' Get a pointer to the services table
        Dim l_ConnectorTable As DataTable = l_DataSet.Tables(0)

        ' Create a default row in the services table
        Create_Default_Row(l_ConnectorTable)

        ' Index 1 is Endpoint_Table because Create_Connector_Structure adds it second.
        l_ConnectorTable = l_DataSet.Tables(1)

        Create_Default_Row2(l_ConnectorTable)

        ' Rename the dataset
        l_DataSet.DataSetName = "Configuration"
        ' Accept any pending changes to the dataset
        l_DataSet.AcceptChanges()

        ' Save the dataset to the xml file
        l_DataSet.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Missing columns are added without a type, so they hold strings, like those from
    ''' Create_Connector_Structure.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)
        With dt.Columns
            If Not .Contains("Configured") Then .Add("Configured")
            If Not .Contains("Last_Run_Date") Then .Add("Last_Run_Date")
            If Not .Contains("Call_Service") Then .Add("Call_Service")
            If Not .Contains("Robust_Logging") Then .Add("Robust_Logging")
        End With
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Only DBNull fields are filled in; values already present are kept.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            If IsDBNull(.Item("Configured")) Then .Item("Configured") = My.Settings.Configured
            If IsDBNull(.Item("Last_Run_Date")) Then .Item("Last_Run_Date") = Now.AddMinutes(-15)
            If IsDBNull(.Item("Call_Service")) Then .Item("Call_Service") = My.Settings.Call_Service
            If IsDBNull(.Item("Robust_Logging")) Then .Item("Robust_Logging") = My.Settings.Robust_Logging
        End With
    End Sub

    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            Settings.Save(l_Configuration)
        End If
    End Sub

    ''' <summary>
    ''' Every member is Shared, so no instance can be created.
    ''' </summary>
    Private Sub New()
    End Sub
End Class
