' Runs scheduled housekeeping on folders. Each row of the settings' Log_Table is one item, and
' Execute checks whether that item's interval has passed since its last run. For each due, active
' item it stamps and saves the new run time. It then deletes, zips, or zips and moves files older
' than a day threshold under the item's root folder, and removes any subfolders left empty. During
' a run the settings and the returned Execution_Command live in two shared fields that the logging
' and error helpers read, so Execute must create both before those helpers touch them. The shared
' properties and dialog and log wrappers expose the connector's identity and its log file to the
' scheduler.
Imports System
Imports System.Data
Imports System.IO
Imports System.Linq
Imports System.Windows.Forms

Imports belneDor_Core.Utility
Imports belneDor_Core.Data

''' <summary>
''' Every member is Shared and all run state sits in the two shared fields, so overlapping calls to
''' Execute would overwrite each other's settings and command.
''' </summary>
Public Class Connector

#Region "Declarations"
    '****************************************************************************************
    'Global Declarations
    '****************************************************************************************
    Private Shared m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Created anew at the start of each Execute and returned at its end. Append_Error_Message and
    ''' Write_Settings write into it, so they rely on Execute having set it first.
    ''' </summary>
    Private Shared m_Execution_Command As belneDor_Core.Process.Execution.Execution_Command
#End Region
#Region "Static Methods"
    '****************************************************************************************
    'This class cannot be instantiated
    '****************************************************************************************
    Private Sub New()

    End Sub

#Region "Connector Definition - Only change content of the return value."
    '****************************************************************************************
    ' Primary Key
    ' It is allowable for different versions of the connector with the same name to exist concurrently
    ' Therefore, include the version number. This is unique from all other versions previously or currently in existence.
    ' Once created this should never be changed, assure that the version numbering is adequate to ensure uniqueness.
    ' If this value is changed:
    '       Change all Return "Name - Version"
    '       Create New Settings
    '          Default Connector Event data
    '          Default Connector collections ie (items to process)  
    '
    '****************************************************************************************
    Public Shared ReadOnly Property Key() As String
        Get
            ' Read from the project resources, so the key, name, description and access type
            ' change only through the resource file, not code.
            Return (My.Resources.Connector_Key)
        End Get
    End Property

    '****************************************************************************************
    ' Text Name
    ' This is the name that will be shown in the scheduler. It is free text, can be changed 
    ' at any time, and does not need to be unique.
    '****************************************************************************************
    Public Shared ReadOnly Property Name() As String
        Get
            Return (My.Resources.Connector_Name)
        End Get
    End Property

    '****************************************************************************************
    ' Text Description
    ' This is a long description of the entire connector. It is free text, can be changed 
    ' at any time, and does not need to be unique.
    '****************************************************************************************
    Public Shared ReadOnly Property Description() As String
        Get
            Return (My.Resources.Connector_Description)
        End Get
    End Property

    '****************************************************************************************
    ' Access Type
    ' AdHoc and Scheduled
    '****************************************************************************************
    Public Shared ReadOnly Property Access_Type() As String
        Get
            Return (My.Resources.Connector_Access_Type)
        End Get
    End Property

    '****************************************************************************************
    ' Connector Data
    '****************************************************************************************
    Public Shared ReadOnly Property Connector_Data() As belneDor_Core.Scheduler.Queue.Connector_Data
        Get
            ' Each read builds a new record from the four resource-backed properties, with the
            ' remaining arguments fixed at False, False, Date.MinValue, "OK" and 0.
            Return (New belneDor_Core.Scheduler.Queue.Connector_Data(
                                Key,
                                Name,
                                Description,
                                Access_Type,
                                False,
                                False,
                                Date.MinValue,
                                "OK",
                                0)
                           )
        End Get
    End Property

    Public Shared Function Display_Configuration_Dialog() As DialogResult
        ' Starts as None, so a dialog closed without setting a result passes None through
        ' unchanged.
        Dim x As DialogResult = Windows.Forms.DialogResult.None
        Try
            ' Using disposes the modal form once ShowDialog returns, whatever result the user
            ' chose.
            Using frm As New Configuration
                x = frm.ShowDialog
            End Using
        Catch ex As Exception
            ' Any failure creating or showing the form is reported to the caller as Abort instead
            ' of propagating.
            x = DialogResult.Abort
        End Try
        Display_Configuration_Dialog = x
    End Function

    Public Shared Function Clear_Log() As Boolean
        ' Success is judged only by Logging.Clear returning something other than Nothing for this
        ' connector's log file, which is located by Key.
        If Not IsNothing(belneDor_Core.Data.Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) Then
            Clear_Log = True
        Else
            Clear_Log = False
        End If
    End Function

    Public Shared Function View_Log() As DataTable
        ' Reads the same Key-based log file that Log_Message and Log_Message_Robust write to.
        View_Log = belneDor_Core.Data.Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
    End Function
#End Region
#End Region
#Region "Public Methods"
    '****************************************************************************************
    'Execute - the business logic of the program
    '****************************************************************************************
    Public Shared Function Execute(ByVal Return_Data_As As belneDor_Core.Process.Execution.Execution_Return_Type) As belneDor_Core.Process.Execution.Execution_Command
        ' Declared outside the Try and passed into Settings.Read, then reused inside the loop to
        ' hold each row's frequency text.
        Dim Run_Frequency_Unit = ""
        Try

            ' Goes through the robust path, so this entry is written only when the settings in
            ' m_Configuration have Robust_Logging set.
            Log_Message_Robust("Execute", "Connector Execution begins.", belneDor_Core.Data.Logging.Log_Entry_Type.Operational_Information, "Return_Data_As :: " & Return_Data_As.ToString)
            '****************************************************************************************
            '   set initial conditions prior to executing the logic 
            '****************************************************************************************
            'Initialize local variables
            Dim Next_Run_Date As DateTime = Date.MinValue
            ' Not reset per row: a row whose Scheduling_Frequency matches none of the Select cases
            ' keeps the previous row's value. On the first row it keeps the DateTime default,
            ' which is earlier than Now.
            Dim Scheduled_Service_Date As DateTime

            'Initialize Execution_Command object
            m_Execution_Command = New belneDor_Core.Process.Execution.Execution_Command(Return_Data_As, True)
            '****************************************************************************************
            '   Read the settings
            '****************************************************************************************
            m_Configuration = Settings.Read(Run_Frequency_Unit)

            '****************************************************************************************
            '   Set the appropriate run date
            '****************************************************************************************
            m_Execution_Command.This_Run_Date = Now

            '****************************************************************************************
            'Read the Connector_Config file items 
            '****************************************************************************************
            Dim dt As DataTable = m_Configuration.Log_Table
            Dim this_Item_Name As String

            Dim this_Item_Start_Date As DateTime
            Dim This_Item_Frequency As String
            Dim This_Item_Directory As String

            ' Each row is one housekeeping item with its own schedule, root, action, age limit and
            ' destination.
            For Each Setting As DataRow In dt.Rows
                ' A "0" or empty Last_Run_Date means never run, and Date.MinValue makes any
                ' interval added to it fall in the past, so the item runs on this pass.
                If Setting("Last_Run_Date").ToString = "0" OrElse Setting("Last_Run_Date").ToString = "" Then
                    Next_Run_Date = Date.MinValue
                Else
                    ' Must match the "yyyyMMdd HH.mm.ss.fff" format this loop writes back, or
                    ' ParseExact throws and the Catch ends the whole run.
                    Next_Run_Date = Date.ParseExact(Setting("Last_Run_Date").ToString, "yyyyMMdd HH.mm.ss.fff", Nothing)
                End If
                Run_Frequency_Unit = Setting("Scheduling_Frequency").ToString
                ' The due time is last run plus "Every n" units. With Every n = 2 and "Hour(s)",
                ' an item last run three hours ago is due and one run one hour ago is not.
                ' "Week(s)" is handled as 7 × n days.
                Select Case Run_Frequency_Unit
                    Case "Minute(s)"
                        Scheduled_Service_Date = Next_Run_Date.AddMinutes(CInt(Setting("Every n").ToString))
                    Case "Hour(s)"
                        Scheduled_Service_Date = Next_Run_Date.AddHours(CInt(Setting("Every n").ToString))
                    Case "Day(s)"
                        Scheduled_Service_Date = Next_Run_Date.AddDays(CInt(Setting("Every n").ToString))
                    Case "Week(s)"
                        Scheduled_Service_Date = Next_Run_Date.AddDays(7 * CInt(Setting("Every n").ToString))
                    Case "Month(s)"
                        Scheduled_Service_Date = Next_Run_Date.AddMonths(CInt(Setting("Every n").ToString))
                End Select

                this_Item_Name = Setting("This_Item_Name").ToString

                ' Active is compared as the text "True", so any other spelling or an empty cell
                ' leaves the item skipped.
                If (Scheduled_Service_Date < Now()) AndAlso (Setting("Active").ToString = "True") Then

                    ' The new run time is stored and saved before any file work. If that work
                    ' later throws, the item still counts as run, and the Catch skips every
                    ' remaining row.
                    Setting("Last_Run_Date") = Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString
                    m_Configuration.Log_Table = dt
                    Next_Run_Date = m_Configuration.Last_Run_Date
                    Settings.Save(m_Configuration)

                    This_Item_Directory = Setting("Root Directory").ToString
                    ' A missing root is only logged, and the item's already-saved run time stays
                    ' in place.
                    If Directory.Exists(This_Item_Directory) Then
                        ' Collected before any deletion so the full subfolder list is available
                        ' for the empty-folder sweep at the end.
                        Dim allFolders As List(Of String) = getAllFolders(This_Item_Directory).ToList
                        ' The archive sits in the root folder and is named from the item name plus
                        ' a seconds-resolution timestamp. For example, root D:\Data and name Logs
                        ' give D:\Data\Logs followed by the timestamp and .zip.
                        Dim zipFileName As String = Setting("Root Directory").ToString & "\" &
                                                    Setting("This_Item_Name").ToString &
                                                    Format(Now(), "yyyyMMdd HH.mm.ss").ToString & ".zip"

                        'Delete Section BEGIN
                        If Setting("Purge or Zip").ToString = "Delete" Then
                            'First delete contents of subfolder
                            For Each dirPath In allFolders
                                ' Subfolder files go first, then the root's own files. GetFiles
                                ' here does not descend, so each folder is handled exactly once
                                ' from allFolders.
                                For Each FL In New IO.DirectoryInfo(dirPath).GetFiles("*.*")
                                    ' TimeSpan.Days truncates to whole days and the test is
                                    ' strictly greater. With "Older than n Days" = 30, a file aged
                                    ' 30 days 20 hours stays and one aged 31 days goes.
                                    Select Case (Now - FL.CreationTime).Days
                                        Case Is > CDbl(Setting("Older than n Days").ToString)
                                            FL.Delete()
                                    End Select
                                Next
                            Next
                            'Now delete contents of root folder
                            For Each FL In New IO.DirectoryInfo(Setting("Root Directory").ToString).GetFiles("*.*")
                                ' Same age rule as the subfolder pass, applied to files directly
                                ' in the root.
                                Select Case (Now - FL.CreationTime).Days
                                    Case Is > CDbl(Setting("Older than n Days").ToString)
                                        FL.Delete()
                                End Select
                            Next
                        End If
                        'Delete Section END

                        'Compress Section BEGIN
                        If Setting("Purge or Zip").ToString = "Compress" Then
                            ' One archive collects old files from every subfolder and the root.
                            ' Entries keep their full source paths as given to AddFile.
                            Using zipFile As New Ionic.Zip.ZipFile
                                ' Split on "\" takes the last path segment, so the archive's Name
                                ' is the bare file name without its folder.
                                zipFile.Name = Split(zipFileName, "\", -1, CompareMethod.Text).Last.ToString
                                'First compress contents of subfolder
                                For Each dirPath In allFolders
                                    For Each FL In New IO.DirectoryInfo(dirPath).GetFiles("*.*")
                                        Select Case (Now - FL.CreationTime).Days
                                            Case Is > CDbl(Setting("Older than n Days").ToString)
                                                ' Skipping .zip files keeps earlier archives, and
                                                ' the archive being built in this same root, from
                                                ' being added or deleted.
                                                If FL.Extension <> ".zip" Then
                                                    zipFile.AddFile(FL.FullName)
                                                    ' The archive is saved after every addition, so each
                                                    ' source file is already written into the zip on
                                                    ' disk before it is deleted on the next line.
                                                    zipFile.Save(zipFileName)
                                                    ' Deletes the source only after the save above has
                                                    ' completed, so a failed save throws before the file
                                                    ' is removed.
                                                    If FL.Exists Then FL.Delete()
                                                End If
                                        End Select
                                    Next
                                Next

                                'Now compress contents of root folder
                                For Each FL In New IO.DirectoryInfo(Setting("Root Directory").ToString).GetFiles("*.*")
                                    Select Case (Now - FL.CreationTime).Days
                                        Case Is > CDbl(Setting("Older than n Days").ToString)
                                            If FL.Extension <> ".zip" Then
                                                zipFile.AddFile(FL.FullName)
                                                zipFile.Save(zipFileName)
                                                If FL.Exists Then FL.Delete()
                                            End If
                                    End Select
                                Next
                            End Using
                        End If
                        'Compress Section END

                        'Compress And Move Section BEGIN
                        If Setting("Purge or Zip").ToString = "Compress And Move" Then
                            ' Builds the archive exactly as the Compress branch does. The move
                            ' below happens only after the Using block has disposed the zip
                            ' object.
                            Using zipFile As New Ionic.Zip.ZipFile
                                zipFile.Name = Split(zipFileName, "\", -1, CompareMethod.Text).Last.ToString
                                'First compress contents of subfolder
                                For Each dirPath In allFolders
                                    For Each FL In New IO.DirectoryInfo(dirPath).GetFiles("*.*")
                                        Select Case (Now - FL.CreationTime).Days
                                            Case Is > CDbl(Setting("Older than n Days").ToString)
                                                If FL.Extension <> ".zip" Then
                                                    zipFile.AddFile(FL.FullName)
                                                    zipFile.Save(zipFileName)
                                                    If FL.Exists Then FL.Delete()
                                                End If
                                        End Select
                                    Next
                                Next

                                'Now compress contents of root folder
                                For Each FL In New IO.DirectoryInfo(Setting("Root Directory").ToString).GetFiles("*.*")
                                    Select Case (Now - FL.CreationTime).Days
                                        Case Is > CDbl(Setting("Older than n Days").ToString)
                                            If FL.Extension <> ".zip" Then
                                                zipFile.AddFile(FL.FullName)
                                                zipFile.Save(zipFileName)
                                                If FL.Exists Then FL.Delete()
                                            End If
                                    End Select
                                Next
                            End Using
                            'Now Move the Compressed File to destination folder
                            If File.Exists(zipFileName) Then
                                ' Moves the archive into the destination under its own file name.
                                ' File.Move throws if that name already exists there, which sends
                                ' control to the Catch and ends the run.
                                File.Move(zipFileName, Setting("Destination Folder").ToString & "\" & Split(zipFileName, "\", -1, CompareMethod.Text).Last.ToString)
                            End If

                        End If
                        'Compress And Move Section END

                        allFolders.Sort()
                        ' Sorting puts a parent path before its children, and reversing then lists
                        ' deeper folders first. "A\B" is checked before "A", so emptying B can let
                        ' A be removed in the same sweep.
                        allFolders.Reverse()
                        For Each subfolder As String In allFolders
                            ' A folder is removed only when it holds no files and no subfolders,
                            ' so Directory.Delete never needs to recurse.
                            If Directory.GetFiles(subfolder).Count = 0 AndAlso Directory.GetDirectories(subfolder).Count = 0 Then Directory.Delete(subfolder)
                        Next
                    Else
                        Log_Message("EXECUTE", "No Root specified or specified root not present.", belneDor_Core.Data.Logging.Log_Entry_Type.Operational_Information)
                    End If
                End If
            Next Setting

            ' Written only when the loop finishes without an exception.
            Log_Message_Robust("Execute", "Connector Execution ends.", belneDor_Core.Data.Logging.Log_Entry_Type.Operational_Information, "Completed at :: " & Now.ToString)
        Catch ex As Exception
            ' Any failure is both logged and appended to the returned command's Error_Message, and
            ' Execute still returns the command.
            Log_Message_Error_Operational("Execute", ex)
        Finally
            ' Cleared on every exit, so later calls to helpers that read m_Configuration depend on
            ' a new Execute having read settings again.
            m_Configuration = Nothing
        End Try
        '****************************************************************************************
        'the work is complete; return the Execution Command object
        '****************************************************************************************
        Return (m_Execution_Command)

    End Function
#End Region
#Region "Private Methods"
    ''' <summary>
    ''' Returns every folder beneath the given one, depth-first with each folder followed by its
    ''' descendants. The root itself is excluded, and a folder with no subfolders yields an empty
    ''' array.
    ''' </summary>
    Private Shared Function getAllFolders(ByVal directory As String) As String()
        Dim _directory As New DirectoryInfo(directory)
        ' An upper bound of -1 makes a zero-length array, so the ReDim Preserve calls below grow
        ' it one slot at a time from empty.
        Dim _items(-1) As String

        For Each subdirectory As DirectoryInfo In _directory.GetDirectories
            ' Growing to the old Length adds exactly one slot, which the next line fills at index
            ' Length - 1.
            ReDim Preserve _items(_items.Length)
            _items(_items.Length - 1) = subdirectory.FullName

            ' The recursive result for this subfolder is appended right after it, which gives the
            ' parent-before-child order.
            For Each item As String In getAllFolders(subdirectory.FullName)
                ReDim Preserve _items(_items.Length)
                _items(_items.Length - 1) = item
            Next
        Next

        Return _items
    End Function

    ''' <summary>
    ''' Writes a single file into a new archive named after it with ".zip" appended, beside the
    ''' source. Passing "" as the directory places the entry at the archive root rather than under
    ''' its source path.
    ''' </summary>
    Private Shared Sub Zip_Compress(ByVal file As String)
        Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile()
            zip.AddFile(file, "")
            zip.Save(file & ".zip")
        End Using
    End Sub

    ''' <summary>
    ''' Removes the trailing Z from values closing the databaseInsertionTime and dateTime elements
    ''' in XML text, so those values no longer carry a UTC marker. "10:00:00Z&lt;/dateTime&gt;"
    ''' becomes "10:00:00&lt;/dateTime&gt;". ByRef lets the caller's string be replaced.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)
        'Clean Up UCT Date Issue
        SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
        ' Other elements that end in Z are left unchanged.
        SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")
    End Sub

    ''' <summary>
    ''' Reports one exception two ways: as a line in the command's Error_Message and as an
    ''' Error_Operational log entry carrying the stack trace.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
        Append_Error_Message(Source_Sub, ex.Message)
        Log_Message(Source_Sub, ex.Message, belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational, ex.StackTrace)
    End Sub

    ''' <summary>
    ''' Differs from Log_Message only in writing nothing unless Robust_Logging is set, and in
    ''' passing False instead of True as the fourth entry argument.
    ''' </summary>
    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = 0, Optional ByVal Additional_Data As String = "")
        ' Reads m_Configuration directly, so it needs Execute to have loaded settings first.
        If m_Configuration.Robust_Logging = True Then
            belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key),
                                    New belneDor_Core.Data.Logging.Log_Entry_Item(
                                            Name, Source_Sub,
                                            Entry_Type,
                                            False,
                                            Message,
                                            Additional_Data
                                                                   )
                                   )
        End If
    End Sub

    ''' <summary>
    ''' Always writes, whatever the Robust_Logging setting, so it carries messages that must reach
    ''' the log regardless.
    ''' </summary>
    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = 0, Optional ByVal Additional_Data As String = "")
        belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key),
                                New belneDor_Core.Data.Logging.Log_Entry_Item(
                                        Name, Source_Sub,
                                        Entry_Type,
                                        True,
                                        Message,
                                        Additional_Data
                                                               )
                               )
    End Sub

    ''' <summary>
    ''' When Call_Service is set, stamps a new run time on the command, copies it to the settings'
    ''' Last_Run_Date and saves, logging a save failure instead of throwing. Otherwise it only logs
    ''' the flag. The dt argument is not read.
    ''' </summary>
    Private Shared Sub Write_Settings(ByVal dt As DataTable)
        ' Logged before the check, so the flag's value is recorded whether or not the save path
        ' runs.
        Log_Message_Robust("Write_Settings", "Call_Service Value :: ", belneDor_Core.Data.Logging.Log_Entry_Type.Operational_Information, m_Configuration.Call_Service.ToString)

        If m_Configuration.Call_Service = True Then
            'Define the last run date
            m_Execution_Command.This_Run_Date = Now

            'save the last run date
            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
            ' Logs the value just copied from the command, which confirms what will be persisted.
            Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", belneDor_Core.Data.Logging.Log_Entry_Type.Operational_Information, m_Configuration.Last_Run_Date.ToString)
            ' Settings.Save returns False on failure, and that failure is logged and not retried.
            If Not Settings.Save(m_Configuration) Then
                Log_Message("Write_Settings", "Settings Save Failed.", belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a multi-line error record on the shared command, one "source :: message" line per
    ''' call.
    ''' </summary>
    Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)
        With m_Execution_Command
            ' A CRLF is added only when text already exists, so the first entry has no leading
            ' blank line.
            If .Error_Message.Length > 0 Then .Error_Message &= vbCrLf
            .Error_Message &= Error_Source & " :: " & Error_Message
        End With
    End Sub
#End Region
End Class
