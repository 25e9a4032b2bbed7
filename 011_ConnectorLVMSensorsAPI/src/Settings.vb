' Loads and stores one connector's configuration as a single-row XML DataSet file, whose path is
' derived from the connector name. Read creates the file with defaults when it is absent, adds any
' missing columns and fills null cells from application settings, then copies the row into a
' Configuration_Data value. Save rereads the same file, applies the same repairs, overwrites the
' row and writes the file back with its schema. Both methods catch exceptions and report them
' through an optional ByRef message. Read calls Save itself when the stored last-run date comes
' out as Date.MinValue.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class Settings
    ''' <summary>
    ''' A value is always returned. If an exception occurs, fields copied before it keep their
    ''' values and the rest keep structure defaults (Nothing, False, Date.MinValue). Error_Message
    ''' is only written on failure.
    ''' </summary>
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data
        Dim l_Configuration_Data As New Configuration_Data

        Try

            Dim Configuration_Path_And_File_Name As String _
            = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            ' The file is created only when absent; an existing file is repaired in memory by the
            ' steps below.
            If Not My.Computer.FileSystem.FileExists(Configuration_Path_And_File_Name) Then Create(Configuration_Path_And_File_Name)

            Dim ds_Configuration As New DataSet("Configuration")
            ds_Configuration.ReadXml(Configuration_Path_And_File_Name)

            ' If the file has no Connector table this is Nothing, and the next call throws into
            ' the Catch.
            Dim dt_Configuration As DataTable = ds_Configuration.Tables("Connector")
            ' Older files may lack columns; adding them first keeps the by-name .Item lookups
            ' below from throwing.
            Ensure_Structure_Table(dt_Configuration)

            ' Only the first row is ever used; any further rows are left untouched.
            If dt_Configuration.Rows.Count() = 0 Then Create_Default_Row(dt_Configuration)

            With dt_Configuration.Rows(0)

                ' Newly added columns and empty cells are DBNull, so this must run before the
                ' conversions below.
                Ensure_Structure_Row(dt_Configuration.Rows(0))

                ' Columns hold text, so these assignments rely on VB's implicit conversion: "True"
                ' becomes True, while text that is not a Boolean throws and ends in the Catch.
                l_Configuration_Data.Configured = .Item("Configured")
                l_Configuration_Data.Service_Unit_URI = .Item("Service_Unit_URI").ToString()
                l_Configuration_Data.Service_Unit_Interval_URI = .Item("Service_Unit_Interval_URI").ToString()
                ' An empty URI falls back to the application setting. A whitespace-only URI is
                ' kept here, unlike Protect_Configuration, which replaces it.
                If l_Configuration_Data.Service_Unit_URI.Length() = 0 Then l_Configuration_Data.Service_Unit_URI = My.Settings.Web_Service_Unit_URI
                If l_Configuration_Data.Service_Unit_Interval_URI.Length() = 0 Then l_Configuration_Data.Service_Unit_Interval_URI = My.Settings.Web_Service_Unit_Interval_URI
                l_Configuration_Data.Username = .Item("Username").ToString()
                l_Configuration_Data.Password = .Item("Password").ToString()
                ' Stored text is parsed into a Date using the current culture.
                l_Configuration_Data.Last_Run_Date = .Item("Last_Run_Date")
                l_Configuration_Data.Call_Service = .Item("Call_Service")
                l_Configuration_Data.Robust_Logging = .Item("Robust_Logging")
                l_Configuration_Data.Output_Folder = .Item("Output_Folder").ToString()
                l_Configuration_Data.Account_Number = .Item("Account_Number").ToString()
                l_Configuration_Data.Company = .Item("Company").ToString()
                l_Configuration_Data.Authentication_URI = .Item("Authentication_URI").ToString()
                l_Configuration_Data.unit_Enabled = .Item("unit_Enabled")
                l_Configuration_Data.interval_Enabled = .Item("interval_Enabled")
            End With

            ' Runs only after the row has been copied in full. It writes the file again only for a
            ' Date.MinValue result.
            Ensure_Last_Run_Date(l_Configuration_Data)

        Catch ex As Exception
            Error_Message = "Settings.Read() == " & ex.Message
        End Try

        Return l_Configuration_Data

    End Function

    ''' <summary>
    ''' Returns False and sets Error_Message on any failure. The file must already exist, because it
    ''' is reread rather than created, so a missing file makes ReadXml throw.
    ''' </summary>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean
        Dim l_Flag_Success As Boolean = True

        Try
            Dim Configuration_Path_And_File_Name As String _
            = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            Dim ds_Configuration As New DataSet("Configuration")
            ds_Configuration.ReadXml(Configuration_Path_And_File_Name)


            Dim dt_Configuration As DataTable = ds_Configuration.Tables("Connector")
            Ensure_Structure_Table(dt_Configuration)

            If dt_Configuration.Rows.Count() = 0 Then Create_Default_Row(dt_Configuration)

            With dt_Configuration.Rows(0)

                Ensure_Structure_Row(dt_Configuration.Rows(0))

                ' Save receives m_Configuration ByVal, so these replacements change only Save's
                ' copy, never the caller's structure.
                Protect_Configuration(m_Configuration)

                .Item("Configured") = m_Configuration.Configured
                .Item("Service_Unit_URI") = m_Configuration.Service_Unit_URI
                .Item("Service_Unit_Interval_URI") = m_Configuration.Service_Unit_Interval_URI
                .Item("Username") = m_Configuration.Username
                .Item("Password") = m_Configuration.Password
                ' Stored with the resource date format so Read can parse the text back into a
                ' Date.
                .Item("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)
                .Item("Call_Service") = m_Configuration.Call_Service
                .Item("Robust_Logging") = m_Configuration.Robust_Logging
                .Item("Output_Folder") = m_Configuration.Output_Folder
                .Item("Account_Number") = m_Configuration.Account_Number
                .Item("Company") = m_Configuration.Company
                .Item("Authentication_URI") = m_Configuration.Authentication_URI
                .Item("unit_Enabled") = m_Configuration.unit_Enabled
                .Item("interval_Enabled") = m_Configuration.interval_Enabled

                .AcceptChanges()

            End With

            ds_Configuration.AcceptChanges()
            ' WriteSchema keeps the column definitions in the file, so a later ReadXml rebuilds
            ' the same table even if the row is empty.
            ds_Configuration.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)
        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            l_Flag_Success = False
        End Try

        Return l_Flag_Success
    End Function

#Region "DataSet.Structure"
    ''' <summary>
    ''' Builds the Connector table with fourteen columns given by name only, which makes every
    ''' column a String column. This list must stay in step with Ensure_Structure_Table,
    ''' Ensure_Structure_Row, Create_Default_Row, Read and Save.
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataSet
        Dim ds As New DataSet()
        Dim dt As New DataTable("Connector")
        With dt.Columns
            .Add("Configured")
            .Add("Service_Unit_URI")
            .Add("Service_Unit_Interval_URI")
            .Add("Username")
            .Add("Password")
            .Add("Last_Run_Date")
            .Add("Call_Service")
            .Add("Robust_Logging")
            .Add("Output_Folder")
            .Add("Account_Number")
            .Add("Company")
            .Add("Authentication_URI")
            .Add("unit_Enabled")
            .Add("interval_Enabled")
        End With
        dt.AcceptChanges()
        ds.Tables.Add(dt)
        Create_Connector_Structure = ds
    End Function

    ''' <summary>
    ''' Replaces null or whitespace-only URIs and an empty output folder before they are written, so
    ''' the file never stores blanks for these.
    ''' </summary>
    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)
        If String.IsNullOrWhiteSpace(m_Configuration.Service_Unit_URI) Then m_Configuration.Service_Unit_URI = My.Settings.Web_Service_Unit_URI
        If String.IsNullOrWhiteSpace(m_Configuration.Service_Unit_Interval_URI) Then m_Configuration.Service_Unit_Interval_URI = My.Settings.Web_Service_Unit_Interval_URI
        If String.IsNullOrWhiteSpace(m_Configuration.Output_Folder) Then m_Configuration.Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop()
    End Sub

    ''' <summary>
    ''' Appends the first row of defaults and commits it. Username and Password start blank here,
    ''' whereas Ensure_Structure_Row fills null cells from the application settings.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        Dim dr As DataRow = dt.NewRow()
        With dr
            .Item("Configured") = My.Settings.Configured
            .Item("Service_Unit_URI") = My.Settings.Web_Service_Unit_URI
            .Item("Service_Unit_Interval_URI") = My.Settings.Web_Service_Unit_Interval_URI
            .Item("Username") = ""
            .Item("Password") = ""
            ' The Date is converted to text by the String column, not with the resource format
            ' Save uses. The start point is 15 minutes before now.
            .Item("Last_Run_Date") = Now.AddMinutes(-15)
            .Item("Call_Service") = My.Settings.Call_Service
            .Item("Robust_Logging") = My.Settings.Robust_Logging
            .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop()
            .Item("Account_Number") = My.Settings.Account_Number
            .Item("Company") = My.Settings.Company
            .Item("Authentication_URI") = My.Settings.Authentication_URI
            .Item("unit_Enabled") = True
            .Item("interval_Enabled") = True
            dt.Rows.Add(dr)
            dt.AcceptChanges()
        End With
    End Sub

    ''' <summary>
    ''' Called only when the file is absent; writes a one-row file with schema that Read then loads.
    ''' </summary>
    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)
        Dim ds_Configuration As New DataSet()
        ds_Configuration = Create_Connector_Structure()

        Dim dt_Configuration As DataTable = ds_Configuration.Tables(0)

        Create_Default_Row(dt_Configuration)

        ' The DataSet name becomes the XML root element, matching the "Configuration" name Read
        ' and Save give their DataSets.
        ds_Configuration.DataSetName = "Configuration"
        ds_Configuration.AcceptChanges()
        ds_Configuration.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Any column that is added gets DBNull in existing rows, which Ensure_Structure_Row then
    ''' fills, so the two calls run as a pair.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)
        With dt.Columns
            If Not .Contains("Configured") Then .Add("Configured")
            If Not .Contains("Service_Unit_URI") Then .Add("Service_Unit_URI")
            If Not .Contains("Service_Unit_Interval_URI") Then .Add("Service_Unit_Interval_URI")
            If Not .Contains("Username") Then .Add("Username")
            If Not .Contains("Password") Then .Add("Password")
            If Not .Contains("Last_Run_Date") Then .Add("Last_Run_Date")
            If Not .Contains("Call_Service") Then .Add("Call_Service")
            If Not .Contains("Robust_Logging") Then .Add("Robust_Logging")
            If Not .Contains("Output_Folder") Then .Add("Output_Folder")
            If Not .Contains("Account_Number") Then .Add("Account_Number")
            If Not .Contains("Company") Then .Add("Company")
            If Not .Contains("Authentication_URI") Then .Add("Authentication_URI")
            If Not .Contains("unit_Enabled") Then .Add("unit_Enabled")
            If Not .Contains("interval_Enabled") Then .Add("interval_Enabled")
            dt.AcceptChanges()
        End With
    End Sub

    ''' <summary>
    ''' Only DBNull cells are replaced; empty strings are kept as they are.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            If IsDBNull(.Item("Configured")) Then .Item("Configured") = My.Settings.Configured
            If IsDBNull(.Item("Service_Unit_URI")) Then .Item("Service_Unit_URI") = My.Settings.Web_Service_Unit_URI
            If IsDBNull(.Item("Service_Unit_Interval_URI")) Then .Item("Service_Unit_Interval_URI") = My.Settings.Web_Service_Unit_Interval_URI
            If IsDBNull(.Item("Username")) Then .Item("Username") = My.Settings.Username
            If IsDBNull(.Item("Password")) Then .Item("Password") = My.Settings.Password
            If IsDBNull(.Item("Last_Run_Date")) Then .Item("Last_Run_Date") = Now.AddMinutes(-15)
            If IsDBNull(.Item("Call_Service")) Then .Item("Call_Service") = My.Settings.Call_Service
            If IsDBNull(.Item("Robust_Logging")) Then .Item("Robust_Logging") = My.Settings.Robust_Logging
            If IsDBNull(.Item("Output_Folder")) Then .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop()
            If IsDBNull(.Item("Account_Number")) Then .Item("Account_Number") = My.Settings.Account_Number
            If IsDBNull(.Item("Company")) Then .Item("Company") = My.Settings.Company
            If IsDBNull(.Item("Authentication_URI")) Then .Item("Authentication_URI") = My.Settings.Authentication_URI
            If IsDBNull(.Item("unit_Enabled")) Then .Item("unit_Enabled") = True
            If IsDBNull(.Item("interval_Enabled")) Then .Item("interval_Enabled") = True
        End With
    End Sub

    ''' <summary>
    ''' ByRef, so the corrected date reaches the value Read returns even if the save fails.
    ''' </summary>
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            ' Save's result and message are discarded here, so a failed write is not reported
            ' through Read's Error_Message.
            Settings.Save(l_Configuration)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A value type, so each assignment or ByVal pass copies every field.
    ''' </summary>
    Structure Configuration_Data
        Public Active As Boolean
        Public Configured As Boolean
        Public Service_Unit_URI As String
        Public Service_Unit_Interval_URI As String
        Public Customer_Key As String
        Public Username As String
        Public Password As String
        Public Last_Run_Date As Date
        Public Call_Service As Boolean
        Public Robust_Logging As Boolean
        Public Output_Folder As String
        Public Account_Number As String
        Public Company As String
        Public Authentication_URI As String
        Public unit_Enabled As Boolean
        Public interval_Enabled As Boolean
        ''' <summary>
        ''' Gives defaults from application settings with Configured, Call_Service and
        ''' Robust_Logging off and Last_Run_Date 15 minutes back.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)
            ' Fields not set here keep their defaults, so unit_Enabled and interval_Enabled stay
            ' False here, unlike the True defaults of a new file row.
            Me.Configured = False
            Me.Service_Unit_URI = My.Settings.Web_Service_Unit_URI
            Me.Service_Unit_Interval_URI = My.Settings.Web_Service_Unit_Interval_URI
            Me.Customer_Key = l_Customer_Key
            Me.Username = My.Settings.Username
            Me.Password = My.Settings.Password
            Me.Last_Run_Date = Now.AddMinutes(-15)
            Me.Call_Service = False
            Me.Robust_Logging = False
            Me.Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop()
            Me.Account_Number = ""
            Me.Company = ""
            Me.Authentication_URI = My.Settings.Authentication_URI
        End Sub
    End Structure

    ''' <summary>
    ''' The private constructor prevents instances; every method here is Shared.
    ''' </summary>
    Private Sub New()

    End Sub

End Class
