''' <summary>
''' Reads and writes one connector's configuration, stored as the first row of a "Connector" table
''' in an XML file whose path comes from the core configuration utility. Read creates the file with
''' defaults when it is missing; both Read and Save then add any absent columns and fill empty cells
''' from application settings before using the row. Read copies the row into a Configuration_Data
''' value, while Save overwrites the row from one and writes the whole file back with its schema.
''' The class cannot be instantiated, and both public methods report failure through an optional
''' ByRef error string instead of throwing.
''' </summary>
Public Class Settings
#Region " Properties "

    ''' <summary>
    ''' A value type, so each method works on its own copy; the parameterless form leaves strings as
    ''' Nothing and Last_Run_Date as Date.MinValue, and neither Read nor Save touches Active.
    ''' </summary>
    Public Structure Configuration_Data

        Dim Active As Boolean
        Dim Configured As Boolean
        Dim Service_URI As String
        Dim Customer_Key As String
        Dim Username As String
        Dim Password As String
        Dim Last_Run_Date As DateTime
        Dim Call_Service As Boolean
        Dim Robust_Logging As Boolean
        Dim Output_Folder As String
        Dim Upload_Folder As String
        Dim Account_Number As String
        Dim Company As String
        Dim Last_Transaction_ID As String
        Dim User_Reference_ID As String

        ''' <summary>
        ''' Last_Transaction_ID receives the integer 0 and holds it as the text "0";
        ''' User_Reference_ID and Active keep their defaults.
        ''' </summary>
        Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)
            Configured = False
            Service_URI = l_Service_URI
            Customer_Key = l_Customer_Key
            Username = ""
            Password = ""
            Last_Run_Date = DateAdd(DateInterval.Minute, -15, Now)
            Call_Service = False
            Robust_Logging = False
            Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop
            Upload_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop
            Account_Number = ""
            Company = ""
            Last_Transaction_ID = 0
        End Sub

    End Structure

#End Region

    ''' <summary>
    ''' Private so the class is used only through its shared members.
    ''' </summary>
    Private Sub New()
    End Sub

#Region " Public "

    ''' <summary>
    ''' On any exception the message is set and the partly filled value is returned, with fields
    ''' assigned before the failure kept and the rest at their defaults; on success Error_Message is
    ''' left as passed.
    ''' </summary>
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data

        Dim l_Configuration As New Configuration_Data
        Try
            Dim l_File_Path_And_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)
            ' The file is created only when absent, so an existing file's values are never reset
            ' here.
            If Not My.Computer.FileSystem.FileExists(l_File_Path_And_Name) Then Create(l_File_Path_And_Name)
            Dim l_Dataset As New DataSet("Configuration")

            l_Dataset.ReadXml(l_File_Path_And_Name)

            ' If the file holds no Connector table this is Nothing and the next call throws into
            ' the Catch.
            Dim l_Datatable As DataTable = l_Dataset.Tables("Connector")
            Ensure_Structure_Table(l_Datatable)

            If l_Datatable.Rows.Count = 0 Then
                Create_Default_Row(l_Datatable)
            End If

            ' Only the first row is used; any further rows are ignored.
            Dim l_DataRow As DataRow = l_Datatable.Rows(0)
            ' Cells filled here change only the in-memory row; Read itself does not write them
            ' back.
            Ensure_Structure_Row(l_DataRow)

            ' Every column is text, so values such as "True" or a stored date string are converted
            ' on assignment; text that does not convert throws into the Catch.
            l_Configuration.Configured = l_DataRow.Item("Configured")
            l_Configuration.Service_URI = l_DataRow.Item("Service_URI").ToString

            'Ensure URI is populated
            If l_Configuration.Service_URI.Length = 0 Then
                ' An empty stored URI falls back to the application setting without changing the
                ' file.
                l_Configuration.Service_URI = My.Settings.Service_URI
            End If

            l_Configuration.Username = l_DataRow.Item("Username").ToString
            l_Configuration.Password = l_DataRow.Item("Password").ToString
            l_Configuration.Last_Run_Date = l_DataRow.Item("Last_Run_Date")
            l_Configuration.Call_Service = l_DataRow.Item("Call_Service")
            l_Configuration.Robust_Logging = l_DataRow.Item("Robust_Logging")
            l_Configuration.Output_Folder = l_DataRow.Item("Output_Folder").ToString
            l_Configuration.Upload_Folder = l_DataRow.Item("Upload_Folder").ToString
            l_Configuration.Account_Number = l_DataRow.Item("Account_Number").ToString
            l_Configuration.Company = l_DataRow.Item("Company").ToString
            l_Configuration.Last_Transaction_ID = l_DataRow.Item("Last_Transaction_ID").ToString
            l_Configuration.User_Reference_ID = l_DataRow.Item("User_Reference_ID").ToString
            'Cleanup

            l_DataRow = Nothing
            l_Datatable = Nothing
            l_Dataset = Nothing
            ' Runs last, on the fully loaded value, because it may call Save, which rewrites the
            ' file from that value.
            Ensure_Last_Run_Date(l_Configuration)
        Catch ex As Exception
            Error_Message = "Settings.Read() == " & ex.Message
        End Try

        Return l_Configuration

    End Function

    ''' <summary>
    ''' Does not create a missing file: ReadXml then throws and Save returns False. The whole file
    ''' is read first so the rewrite keeps any other content of the data set.
    ''' </summary>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean

        Dim l_return As Boolean = True
        Try
            Dim l_File_Path_And_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            Dim l_Dataset As New DataSet("Configuration")
            l_Dataset.ReadXml(l_File_Path_And_Name)

            Dim l_Datatable As DataTable = l_Dataset.Tables("Connector")
            Ensure_Structure_Table(l_Datatable)

            If l_Datatable.Rows.Count = 0 Then
                Create_Default_Row(l_Datatable)
            End If

            Dim l_DataRow As DataRow = l_Datatable.Rows(0)
            Ensure_Structure_Row(l_DataRow)

            ' Applied to Save's own copy, so the fallback values reach the file but not the
            ' caller's variable.
            Protect_Configuration(m_Configuration)
            l_DataRow.Item("Configured") = m_Configuration.Configured
            l_DataRow.Item("Service_URI") = m_Configuration.Service_URI
            l_DataRow.Item("Username") = m_Configuration.Username
            l_DataRow.Item("Password") = m_Configuration.Password
            ' Stored as formatted text; Read converts it back implicitly, so the format resource
            ' must stay one that this conversion can parse.
            l_DataRow.Item("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)
            l_DataRow.Item("Call_Service") = m_Configuration.Call_Service
            l_DataRow.Item("Robust_Logging") = m_Configuration.Robust_Logging
            l_DataRow.Item("Output_Folder") = m_Configuration.Output_Folder
            l_DataRow.Item("Upload_Folder") = m_Configuration.Upload_Folder
            l_DataRow.Item("Account_Number") = m_Configuration.Account_Number
            l_DataRow.Item("Company") = m_Configuration.Company
            l_DataRow.Item("Last_Transaction_ID") = m_Configuration.Last_Transaction_ID
            l_DataRow.Item("User_Reference_ID") = m_Configuration.User_Reference_ID
            l_DataRow.AcceptChanges()

            l_Dataset.AcceptChanges()
            ' Overwrites the file, embedding the schema together with the data.
            l_Dataset.WriteXml(l_File_Path_And_Name, XmlWriteMode.WriteSchema)

            'Cleanup
            l_DataRow = Nothing
            l_Datatable = Nothing
            l_Dataset = Nothing
        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            ' Any failure, including a missing file or a value that fails to convert, returns
            ' False with the message set.
            l_return = False
        End Try
        Return l_return
    End Function

#End Region

#Region " Private "

    ''' <summary>
    ''' Columns are added by name only, so every one holds text; the table name must match the
    ''' "Connector" lookup in Read and Save.
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataSet

        Dim l_DataSet As New DataSet

        Dim l_DataTable As New DataTable("Connector")
        With l_DataTable.Columns
            .Add("Configured")
            .Add("Service_URI")
            .Add("Username")
            .Add("Password")
            .Add("Last_Run_Date")
            .Add("Call_Service")
            .Add("Robust_Logging")
            .Add("Output_Folder")
            .Add("Upload_Folder")
            .Add("Account_Number")
            .Add("Company")
            .Add("Last_Transaction_ID")
            .Add("User_Reference_ID")
        End With

        l_DataTable.AcceptChanges()
        l_DataSet.Tables.Add(l_DataTable)


        Return l_DataSet

    End Function

    ''' <summary>
    ''' Trim makes blank or whitespace-only values count as empty, so "  " for Output_Folder becomes
    ''' the desktop path; no other field is checked.
    ''' </summary>
    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)

        'Service_URI
        If Trim(m_Configuration.Service_URI).Length = 0 Then m_Configuration.Service_URI = My.Settings.Service_URI
        If Trim(m_Configuration.Output_Folder).Length = 0 Then m_Configuration.Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop

    End Sub

    ''' <summary>
    ''' Username and Password start blank here, unlike Ensure_Structure_Row, which fills them from
    ''' settings; Last_Run_Date starts 15 minutes before now.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        Dim dr As DataRow = dt.NewRow
        With dr
            .Item("Configured") = My.Settings.Configured
            .Item("Service_URI") = My.Settings.Service_URI
            .Item("Username") = ""
            .Item("Password") = ""
            .Item("Last_Run_Date") = Date.Now.AddMinutes(-15)
            .Item("Call_Service") = My.Settings.Call_Service
            .Item("Robust_Logging") = My.Settings.Robust_Logging
            .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            .Item("Upload_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            .Item("Account_Number") = My.Settings.Account_Number
            .Item("Company") = My.Settings.Company
            .Item("Last_Transaction_ID") = My.Settings.Last_Transaction_ID
            .Item("User_Reference_ID") = My.Settings.User_Reference_ID
        End With

        dt.Rows.Add(dr)
        ' Commits the new row so the data set carries no pending changes.
        dt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Callers run this only when the file is missing; it builds the table, adds one default row
    ''' and writes it with the schema.
    ''' </summary>
    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)
        'Create XML dataset
        Dim l_DataSet As New DataSet
        l_DataSet = Create_Connector_Structure()

        'Create datarow
        Create_Default_Row(l_DataSet.Tables(0))

        'Write DB
        l_DataSet.DataSetName = "Configuration"
        l_DataSet.AcceptChanges()
        l_DataSet.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)

        'Cleanup
        l_DataSet = Nothing

    End Sub

    ''' <summary>
    ''' Adds each expected column the loaded table lacks, as a text column whose cells start as
    ''' DBNull; it must run before the row is read, because asking a row for a missing column
    ''' throws.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)

        With dt.Columns
            If .Contains("Configured") = False Then .Add("Configured")
            If .Contains("Service_URI") = False Then .Add("Service_URI")
            If .Contains("Username") = False Then .Add("Username")
            If .Contains("Password") = False Then .Add("Password")
            If .Contains("Last_Run_Date") = False Then .Add("Last_Run_Date")
            If .Contains("Call_Service") = False Then .Add("Call_Service")
            If .Contains("Robust_Logging") = False Then .Add("Robust_Logging")
            If .Contains("Output_Folder") = False Then .Add("Output_Folder")
            If .Contains("Upload_Folder") = False Then .Add("Upload_Folder")
            If .Contains("Account_Number") = False Then .Add("Account_Number")
            If .Contains("Company") = False Then .Add("Company")
            If .Contains("Last_Transaction_ID") = False Then .Add("Last_Transaction_ID")
            If .Contains("User_Reference_ID") = False Then .Add("User_Reference_ID")
        End With
        dt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Only DBNull cells are replaced; an empty string is kept as is, which is why Read still
    ''' checks Service_URI for zero length.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            If IsDBNull(.Item("Configured")) Then .Item("Configured") = My.Settings.Configured
            If IsDBNull(.Item("Service_URI")) Then .Item("Service_URI") = My.Settings.Service_URI
            If IsDBNull(.Item("Username")) Then .Item("Username") = My.Settings.Username
            If IsDBNull(.Item("Password")) Then .Item("Password") = My.Settings.Password
            If IsDBNull(.Item("Last_Run_Date")) Then .Item("Last_Run_Date") = Date.Now.AddMinutes(-15)
            If IsDBNull(.Item("Call_Service")) Then .Item("Call_Service") = My.Settings.Call_Service
            If IsDBNull(.Item("Robust_Logging")) Then .Item("Robust_Logging") = My.Settings.Robust_Logging
            If IsDBNull(.Item("Output_Folder")) Then .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            If IsDBNull(.Item("Upload_Folder")) Then .Item("Upload_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            If IsDBNull(.Item("Account_Number")) Then .Item("Account_Number") = My.Settings.Account_Number
            If IsDBNull(.Item("Company")) Then .Item("Company") = My.Settings.Company
            If IsDBNull(.Item("Last_Transaction_ID")) Then .Item("Last_Transaction_ID") = My.Settings.Last_Transaction_ID
            If IsDBNull(.Item("User_Reference_ID")) Then .Item("User_Reference_ID") = My.Settings.User_Reference_ID
        End With

    End Sub

    ''' <summary>
    ''' A date equal to Date.MinValue becomes now minus 15 minutes, for example 10:00 becomes 09:45,
    ''' and is saved at once; Save's result and message are discarded here.
    ''' </summary>
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = DateAdd(DateInterval.Minute, -15, Date.Now)
            Save(l_Configuration)
        End If
    End Sub

#End Region

End Class
