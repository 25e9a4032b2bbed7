''' <summary>
''' Loads and stores one connector configuration record, kept as the first row of a "Connector"
''' table in an XML file whose path comes from the connector name resource. Read creates the file if
''' it is missing. Read and Save then both repair the loaded table: they add missing columns, add a
''' default row when the table is empty, and fill null fields with defaults taken from My.Settings,
''' the current time minus 15 minutes, or the desktop folder. Read copies the row into a
''' Configuration_Data and writes it back through Save if its date is still Date.MinValue. Failures
''' are not thrown; they are returned through the ByRef Error_Message.
''' </summary>
Public Class Settings

    ''' <summary>
    ''' Value type, so callers get a copy and must pass it to Save for changes to persist.
    ''' </summary>
    Public Structure Configuration_Data

        Public Configured As Boolean
        Public Customer_Key As String

        Public Last_Run_Date As DateTime

        Public Call_Service As Boolean
        Public Robust_Logging As Boolean

        Public Source_Folder As String
        Public Dest_Folder As String

        ''' <summary>
        ''' Sets the starting state: not configured, both flags off, empty folder strings.
        ''' l_Service_URI is not stored.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, _
                       ByVal l_Customer_Key As String)

            Configured = False
            Customer_Key = l_Customer_Key

            ' Starts 15 minutes back, so a record built at 10:30 gets 10:15.
            Last_Run_Date = Now.AddMinutes(-15)

            Call_Service = False
            Robust_Logging = False
            Source_Folder = ""
            Dest_Folder = ""

        End Sub

    End Structure

    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data

        ' The parameterless form leaves every field at its default, with Last_Run_Date at
        ' Date.MinValue and folders Nothing, and that is what a call failing at once returns.
        Dim l_Configuration As New Configuration_Data

        Try

            Dim l_Configuration_Path_And_File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            ' An existing file is never recreated; gaps in it are repaired in memory below.
            If Not My.Computer.FileSystem.FileExists(l_Configuration_Path_And_File_Name) Then
                Create(l_Configuration_Path_And_File_Name)
            End If

            Dim l_DS As New DataSet("Configuration")

            l_DS.ReadXml(l_Configuration_Path_And_File_Name)

            ' If the file has no Connector table this is Nothing, and the next call throws into
            ' the Catch.
            Dim l_DT As DataTable = l_DS.Tables("Connector")

            Ensure_Structure_Table(l_DT)

            If l_DT.Rows.Count = 0 Then
                Create_Default_Row(l_DT)
            End If

            ' Only row 0 is read; any further rows are ignored.
            Dim l_DR As DataRow = l_DT.Rows(0)

            Ensure_Structure_Row(l_DR)

            ' The columns hold text, so CBool and CDate parse values such as "True" or a formatted
            ' date.
            l_Configuration.Configured = CBool(l_DR("Configured"))

            l_Configuration.Last_Run_Date = CDate(l_DR("Last_Run_Date"))

            l_Configuration.Call_Service = CBool(l_DR("Call_Service"))
            l_Configuration.Robust_Logging = CBool(l_DR("Robust_Logging"))

            l_Configuration.Source_Folder = CStr(l_DR("Source_Folder"))
            l_Configuration.Dest_Folder = CStr(l_DR("Dest_Folder"))

            l_DR = Nothing
            l_DT = Nothing

            ' The date can only be MinValue here if the file stored that value, because null dates
            ' were already filled.
            Ensure_Last_Run_Date(l_Configuration)

        Catch ex As Exception
            ' The partly filled record is still returned, so callers must check Error_Message.
            Error_Message = "Settings.Read() == " & ex.Message
        End Try

        Return l_Configuration

    End Function

    ''' <summary>
    ''' Unlike Read, this does not create the file, so a missing file makes ReadXml throw and the
    ''' method returns False.
    ''' </summary>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, _
                                Optional ByRef Error_Message As String = "") As Boolean

        Dim l_Success As Boolean = True

        Try

            Dim l_Configuration_Path_And_File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            Dim l_DS As New DataSet("Configuration")

            l_DS.ReadXml(l_Configuration_Path_And_File_Name)

            Dim l_DT As DataTable = l_DS.Tables("Connector")

            Ensure_Structure_Table(l_DT)

            If l_DT.Rows.Count = 0 Then
                Create_Default_Row(l_DT)
            End If

            Dim l_DR As DataRow = l_DT.Rows(0)

            Ensure_Structure_Row(l_DR)

            Protect_Configuration(m_Configuration)

            l_DR("Configured") = m_Configuration.Configured
            ' Written as text with the resource format pattern; Read's CDate must be able to parse
            ' it back.
            l_DR("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)

            l_DR("Call_Service") = m_Configuration.Call_Service
            l_DR("Robust_Logging") = m_Configuration.Robust_Logging

            l_DR("Source_Folder") = m_Configuration.Source_Folder
            l_DR("Dest_Folder") = m_Configuration.Dest_Folder

            l_DR.AcceptChanges()
            l_DS.AcceptChanges()

            ' Writing the schema keeps the column definitions, so later reads see the same columns
            ' even when the row is empty.
            l_DS.WriteXml(l_Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)

            l_DR = Nothing
            l_DT = Nothing

        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            l_Success = False
        End Try

        Return l_Success

    End Function

    Private Shared Function Create_Connector_Structure() As DataSet

        ' Columns added by name only are String columns, so every setting is stored as text.
        Dim ds As New DataSet
        Dim dt As New DataTable("Connector")

        With dt.Columns
            .Add("Configured")
            .Add("Last_Run_Date")
            .Add("Call_Service")
            .Add("Robust_Logging")
            .Add("Source_Folder")
            .Add("Dest_Folder")
        End With

        dt.AcceptChanges()

        ds.Tables.Add(dt)

        Return ds

    End Function

    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)
    End Sub

    ''' <summary>
    ''' Same default rules as Ensure_Structure_Row, applied to a fresh row.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)

        Dim l_DR As DataRow = dt.NewRow

        With l_DR
            .Item("Configured") = CBool(My.Settings.Configured)
            .Item("Last_Run_Date") = Now.AddMinutes(-15)
            .Item("Call_Service") = CBool(My.Settings.Call_Service)
            .Item("Robust_Logging") = CBool(My.Settings.Robust_Logging)
            .Item("Source_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop.ToString
            .Item("Dest_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop.ToString
        End With

        dt.Rows.Add(l_DR)

        ' Marks the new row as unchanged, so the DataSet holds no pending edits before it is
        ' written.
        dt.AcceptChanges()

    End Sub

    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)

        Dim ds As New DataSet
        ds = Create_Connector_Structure()

        Dim dt As DataTable = ds.Tables(0)

        Create_Default_Row(dt)

        ' The root name matches the DataSet name used when Read and Save load the file.
        ds.DataSetName = "Configuration"
        ds.AcceptChanges()
        ds.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)

    End Sub

    ''' <summary>
    ''' Adds only missing columns, so files written with fewer fields still load; existing columns
    ''' and their data are kept.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)

        With dt.Columns

            If Not (.Contains("Configured")) Then
                .Add("Configured")
            End If

            If Not (.Contains("Last_Run_Date")) Then
                .Add("Last_Run_Date")
            End If

            If Not (.Contains("Call_Service")) Then
                .Add("Call_Service")
            End If

            If Not (.Contains("Robust_Logging")) Then
                .Add("Robust_Logging")
            End If

            If Not (.Contains("Source_Folder")) Then
                .Add("Source_Folder")
            End If

            If Not (.Contains("Dest_Folder")) Then
                .Add("Dest_Folder")
            End If

        End With

        dt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Replaces only DBNull values; empty strings stay as they are.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)

        With dr

            If IsDBNull(.Item("Configured")) Then
                .Item("Configured") = CBool(My.Settings.Configured)
            End If

            If IsDBNull(.Item("Last_Run_Date")) Then
                ' Same 15-minute offset as the constructor and the default row.
                .Item("Last_Run_Date") = Now.AddMinutes(-15)
            End If

            If IsDBNull(.Item("Call_Service")) Then
                .Item("Call_Service") = CBool(My.Settings.Call_Service)
            End If

            If IsDBNull(.Item("Robust_Logging")) Then
                .Item("Robust_Logging") = CBool(My.Settings.Robust_Logging)
            End If

            If IsDBNull(.Item("Source_Folder")) Then
                .Item("Source_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop.ToString
            End If

            If IsDBNull(.Item("Dest_Folder")) Then
                .Item("Dest_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop.ToString
            End If

        End With

    End Sub

    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)

        ' Save does not call back into this method, so the nested write cannot loop.
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            ' Save's result and error text are dropped; Read still returns the corrected date even
            ' if this write fails.
            Save(l_Configuration, "")
        End If

    End Sub

    ''' <summary>
    ''' Every member is Shared, and this private constructor stops instances from being created.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
