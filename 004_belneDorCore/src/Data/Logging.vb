Namespace Data

''' <summary>
''' Keeps a log as a DataTable saved to an XML file. Every write appends one row and rewrites the
''' whole file.
''' </summary>
Public NotInheritable Class Logging

#Region " Structures "

    ''' <summary>
    ''' Date_And_Time is set when the item is built, but Create_Row stamps the row with its own
    ''' current time and never reads this field.
    ''' </summary>
    Public Structure Log_Entry_Item
        Public Date_And_Time As Date
        Public Source As String
        Public Source_Sub As String
        Public Entry_Type As Log_Entry_Type
        Public Is_Error As Boolean
        Public Message As String
        Public Additional_Data As String

        Public Sub New(ByVal l_Source As String, _
                       Optional ByVal l_Source_Sub As String = "", _
                       Optional ByVal l_Entry_Type As Log_Entry_Type = Log_Entry_Type.Unspecified, _
                       Optional ByVal l_Is_Error As Boolean = False, _
                       Optional ByVal l_Message As String = "", _
                       Optional ByVal l_Additional_Data As String = "")

            Date_And_Time = Now
            Source = l_Source
            Source_Sub = l_Source_Sub
            Entry_Type = l_Entry_Type
            Is_Error = l_Is_Error
            Message = l_Message
            Additional_Data = l_Additional_Data

        End Sub

    End Structure

#End Region

#Region " Enumerations "

    ''' <summary>
    ''' Values are Byte, grouped from 0, 20, 50 and 100, with each unassigned name one above the
    ''' previous. For example, Information_Warning = 21 and Error_Other = 54. Aliases share a
    ''' number, so once stored in the Entry_Type column they cannot be told apart.
    ''' </summary>
    Public Enum Log_Entry_Type As Byte
        Unspecified
        Outcome_Success
        Outcome_Failure
        Information_Informative = 20
        Information_Warning
        Information_Other
        Error_General = 50
        Error_Connective
        Error_Preparatory
        Error_Operational
        Error_Other
        ' Names the connectors use: equivalents take the existing value, the rest are their own.
        Information = Information_Informative
        Informational_Message = Information_Informative
        [Error] = Error_General
        ERR = Error_General
        Operational_Error = Error_Operational
        Process_Warning = Information_Warning
        Unknown = Unspecified
        Undefined = Unspecified
        None = Unspecified
        ''' <summary>
        ''' Starts a new block at 100 that runs to Process = 122. Any name added must stay within
        ''' Byte range, at most 255.
        ''' </summary>
        Execute = 100
        Execution
        Summary
        Priority
        Critical
        Debug
        Debug_Data
        Exception
        Important
        Operational_Information
        Error_Critical
        Error_Support
        Event_Record
        Web_Service_Outbound_Processing
        Unknown_situation
        Connector_Logged_Event
        Error_Querying_Web_Service
        Error_Login_Operational
        Process_Error
        Process_Message
        Unexpected_Error
        Error_Configuration
        Process
    End Enum

#End Region

#Region " Public Methods "

    ' One writer at a time: a thread reading a log that another is saving would start it afresh.
    Private Shared ReadOnly Write_Lock As New Object

    ''' <summary>
    ''' Appends the entry to the caller's table and saves that table over the file, so the file ends
    ''' up matching the table. A blank path returns False and adds nothing. The results of
    ''' Create_Row and Save are not used in the return value.
    ''' </summary>
    Public Shared Function Write(ByVal Log_File As String, _
                                 ByVal Log_Data As DataTable, _
                                 ByVal Log_Entry As Log_Entry_Item) As Boolean

        Dim rv As Boolean = True
        Try

            ' Assume 'Data_Table' structure is already in place in passed Table
            ' Use Create_Log_Entry method to access structure.

            SyncLock Write_Lock
                If Log_File.Trim.Length > 0 Then
                    Create_Row(Log_Data, Log_Entry)
                    Save(Log_File, Log_Data)
                    rv = True
                Else
                    rv = False
                End If
            End SyncLock

        Catch ex As Exception
            rv = False
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Loads the file, appends one row and saves, returning Save's result. A missing or unreadable
    ''' file is first replaced by New_Log. The first write to a new path therefore leaves two rows:
    ''' the "Log Cleared or Restarted" row and this entry.
    ''' </summary>
    Public Shared Function Write(ByVal Log_File As String, _
                                 ByVal Log_Entry As Log_Entry_Item) As Boolean

        Dim rv As Boolean = True
        Try

            SyncLock Write_Lock
                If Log_File.Trim.Length > 0 Then
                    Dim dt As DataTable = Read(Log_File)
                    Create_Row(dt, Log_Entry)
                    rv = Save(Log_File, dt)
                Else
                    rv = False
                End If
            End SyncLock

        Catch ex As Exception
            rv = False
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Loads the first table of the XML file and adds any missing log columns. Any failure while
    ''' loading, such as a file with no table, leaves rv as Nothing.
    ''' </summary>
    Public Shared Function Read(ByVal Log_File As String, Optional ByVal Create_New_Log_If_Missing As Boolean = True) As DataTable

        Dim rv As DataTable = Nothing

        Try
            If My.Computer.FileSystem.FileExists(Log_File) Then
                Dim ds As New DataSet
                ds.ReadXml(Log_File)
                If Not IsNothing(ds) Then rv = ds.Tables(0)
                Ensure_Structure(rv)
            End If
        Catch ex As Exception
            rv = Nothing
        End Try

        ' With the default True, a missing or unreadable file is overwritten by a fresh log. With
        ' False the caller gets Nothing instead.
        If Create_New_Log_If_Missing And IsNothing(rv) Then
            rv = New_Log(Log_File)
        End If

        Return rv

    End Function

    ''' <summary>
    ''' WriteXml replaces the whole file. Any exception becomes False.
    ''' </summary>
    Public Shared Function Save(ByVal Log_File As String, _
                                ByVal Log_Data As DataTable) As Boolean

        Dim rv As Boolean = True

        Try
            Log_Data.WriteXml(Log_File)
            rv = True
        Catch ex As Exception
            rv = False
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Deletes the file and starts a new log. If the delete fails, for example because the file
    ''' does not exist, the result is Nothing and no new log is written.
    ''' </summary>
    Public Shared Function Clear(ByVal Log_File As String) As DataTable

        Dim rv As New DataTable

        Try
            ' The one-argument form is the same call (no dialog, deleted permanently); Mono's
            ' three-argument form looks for a folder instead.
            My.Computer.FileSystem.DeleteFile(Log_File)
            rv = New_Log(Log_File)
        Catch ex As Exception
            rv = Nothing
        End Try

        Return rv

    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Sets columns by name, so the table must already have the log structure. A missing column
    ''' throws, and that is reported as False.
    ''' </summary>
    Private Shared Function Create_Row(ByVal Log_Table As DataTable, _
                                       ByVal Log_Entry As Log_Entry_Item) As Boolean

        Dim rv As Boolean

        Try

            Dim dr As DataRow = Log_Table.NewRow
            With dr
                dr("Date_And_Time") = Now.ToString(My.Resources.DateTime_Format_yyyy_MM_dd_HH_mm_ss_fff)
                dr("Source") = Log_Entry.Source
                dr("Source_Sub") = Log_Entry.Source_Sub
                ' Stores the enum's numeric value, for example 21 for Information_Warning.
                dr("Entry_Type") = CByte(Log_Entry.Entry_Type)
                dr("Is_Error") = Log_Entry.Is_Error
                dr("Message") = Log_Entry.Message
                dr("Additional_Data") = Log_Entry.Additional_Data
            End With
            Log_Table.Rows.Add(dr)

            rv = True

        Catch ex As Exception
            rv = False
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Builds an empty table named "Log" in namespace "Application_Log" and adds one marker row
    ''' recording the file path in Additional_Data. It then saves, and returns the table even if the
    ''' save fails.
    ''' </summary>
    Private Shared Function New_Log(ByVal Log_File As String) As DataTable

        Dim rv As New DataTable("Log", "Application_Log")

        Try

            Ensure_Structure(rv)
            Create_Row(rv, New Log_Entry_Item("Logging", "New_Log", Log_Entry_Type.Information_Informative, False, "Log Cleared or Restarted", Log_File))
            Save(Log_File, rv)

        Catch ex As Exception
            rv = Nothing
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Adds only columns that are absent, so existing columns keep their type and data. Each added
    ''' column has a default, so rows created later start with "", 0 or False rather than DBNull.
    ''' AcceptChanges then marks all rows unchanged.
    ''' </summary>
    Private Shared Sub Ensure_Structure(ByRef dt As DataTable)

        ' Create initial Data Table structure if not exists
        With dt
            With .Columns
                If Not .Contains("Date_And_Time") Then .Add(New_Data_Column_With_Default("Date_And_Time", System.Type.GetType("System.String"), ""))
                If Not .Contains("Source") Then .Add(New_Data_Column_With_Default("Source", System.Type.GetType("System.String"), ""))
                If Not .Contains("Source_Sub") Then .Add(New_Data_Column_With_Default("Source_Sub", System.Type.GetType("System.String"), ""))
                If Not .Contains("Entry_Type") Then .Add(New_Data_Column_With_Default("Entry_Type", System.Type.GetType("System.Byte"), Log_Entry_Type.Unspecified))
                If Not .Contains("Is_Error") Then .Add(New_Data_Column_With_Default("Is_Error", System.Type.GetType("System.Boolean"), False))
                If Not .Contains("Message") Then .Add(New_Data_Column_With_Default("Message", System.Type.GetType("System.String"), ""))
                If Not .Contains("Additional_Data") Then .Add(New_Data_Column_With_Default("Additional_Data", System.Type.GetType("System.String"), ""))
            End With
            .AcceptChanges()
        End With

    End Sub

    ''' <summary>
    ''' With no default given, DefaultValue is left unset and new rows hold DBNull in that column.
    ''' </summary>
    Private Shared Function New_Data_Column_With_Default(ByVal Name As String, _
                                                         ByVal Column_Type As Type, _
                                                         Optional ByVal Default_Value As Object = Nothing) As DataColumn

        Dim rv As New DataColumn(Name, Column_Type)

        If Not IsNothing(Default_Value) Then
            rv.DefaultValue = Default_Value
        End If

        Return rv

    End Function

#End Region

#Region " Constructor "

    Private Sub New()
    End Sub

#End Region

End Class

End Namespace
