Imports System.IO

''' <summary>
''' Runs the scripts of the BAT_Table rows, each on its own schedule: the row's Executable is
''' started with its Script File and Arguments.
''' </summary>
Public Class Connector

#Region "Declarations"
    ''' <summary>
    ''' Filled at the start of Execute and reset in its Finally. Log_Message_Robust reads
    ''' Robust_Logging from it, so it holds meaningful values only while Execute runs.
    ''' </summary>
    Private Shared m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Replaced by each Execute. Run_Script and Append_Error_Message add to it, and Execute returns
    ''' it.
    ''' </summary>
    Private Shared m_Execution_Command As belneDor_Core.Process.Execution.Execution_Command
#End Region

    ''' <summary>
    ''' All members are Shared, so no instance is needed.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Connector Definition"
    Public Shared ReadOnly Property Key() As String
        Get
            Return (My.Resources.Connector_Key)
        End Get
    End Property

    Public Shared ReadOnly Property Name() As String
        Get
            Return (My.Resources.Connector_Name)
        End Get
    End Property

    Public Shared ReadOnly Property Description() As String
        Get
            Return (My.Resources.Connector_Description)
        End Get
    End Property

    Public Shared ReadOnly Property Access_Type() As String
        Get
            Return (My.Resources.Connector_Access_Type)
        End Get
    End Property

    Public Shared ReadOnly Property Connector_Data() As belneDor_Core.Scheduler.Queue.Connector_Data
        Get
            Return (New belneDor_Core.Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, Date.MinValue, "OK", 0))
        End Get
    End Property

    ''' <summary>
    ''' Any exception while creating or showing the form is returned as Abort. Otherwise the result
    ''' is the dialog's own.
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog() As DialogResult
        Dim x As DialogResult = Windows.Forms.DialogResult.None
        Try
            Dim frm As New Configuration
            x = frm.ShowDialog
        Catch ex As Exception
            x = DialogResult.Abort
        End Try
        Display_Configuration_Dialog = x
    End Function

    ''' <summary>
    ''' Returns True when Logging.Clear returns anything other than Nothing.
    ''' </summary>
    Public Shared Function Clear_Log() As Boolean
        Return Not IsNothing(belneDor_Core.Data.Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key)))
    End Function

    Public Shared Function View_Log() As DataTable
        Return belneDor_Core.Data.Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
    End Function
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' For each active row whose interval since its Last_Run_Date has passed: stamps and saves the
    ''' row, then runs its script and logs the outcome. A failing row does not stop the others.
    ''' </summary>
    Public Shared Function Execute(ByVal Return_Data_As As belneDor_Core.Process.Execution.Execution_Return_Type) As belneDor_Core.Process.Execution.Execution_Command
        Try
            m_Execution_Command = New belneDor_Core.Process.Execution.Execution_Command(Return_Data_As, True)
            Dim Read_Message As String = ""
            ' Rereading on each run means changes saved through the configuration dialog take
            ' effect on the next pass.
            m_Configuration = Settings.Read(Read_Message)
            Log_Message_Robust("Execute", "Connector Execution begins.", belneDor_Core.Data.Logging.Log_Entry_Type.Information_Informative, "Return_Data_As :: " & Return_Data_As.ToString)
            ' Set once before the rows loop, so it marks the start of the whole pass rather than
            ' any one script.
            m_Execution_Command.This_Run_Date = Now

            Dim dt As DataTable = m_Configuration.BAT_Table
            For Each Setting As DataRow In dt.Rows
                Dim Last_Run_Date As DateTime = Date.MinValue
                ' A value of "0" or empty means the row never ran. Last_Run_Date then stays
                ' MinValue, so the row is due at once.
                If Setting("Last_Run_Date").ToString <> "0" AndAlso Setting("Last_Run_Date").ToString <> "" Then
                    ' Uses the same format that the stamping below writes. Text in any other
                    ' format throws into the outer Catch, which ends the pass for the remaining
                    ' rows.
                    Last_Run_Date = Date.ParseExact(Setting("Last_Run_Date").ToString, "yyyyMMdd HH.mm.ss.fff", Nothing)
                End If
                ' Val reads only a leading number. For example, "15" gives 15 and "abc" gives 0,
                ' and a 0 makes the row due on every pass.
                Dim Every_n As Integer = CInt(Val(Setting("Every n").ToString))
                Dim Scheduled_Service_Date As DateTime
                ' An unmatched frequency leaves Scheduled_Service_Date at its default MinValue,
                ' which is before Now, so such a row runs on every pass.
                Select Case Setting("Scheduling_Frequency").ToString
                    Case "Minute(s)"
                        Scheduled_Service_Date = Last_Run_Date.AddMinutes(Every_n)
                    Case "Hour(s)"
                        Scheduled_Service_Date = Last_Run_Date.AddHours(Every_n)
                    Case "Day(s)"
                        Scheduled_Service_Date = Last_Run_Date.AddDays(Every_n)
                    Case "Week(s)"
                        ' For example, an Every_n of 2 adds 14 days.
                        Scheduled_Service_Date = Last_Run_Date.AddDays(7 * Every_n)
                    Case "Month(s)"
                        ' AddMonths keeps the date valid. For example, Jan 31 plus one month gives
                        ' the last day of February.
                        Scheduled_Service_Date = Last_Run_Date.AddMonths(Every_n)
                End Select

                ' Active must read exactly "True". Any other text, including an empty value, keeps
                ' the row idle.
                If (Scheduled_Service_Date < Now()) AndAlso (Setting("Active").ToString = "True") Then
                    ' The row is stamped and saved before the script starts, so a crash or hang is
                    ' not retried at once. The next due time counts from this start time.
                    Setting("Last_Run_Date") = Format(Now(), "yyyyMMdd HH.mm.ss.fff").ToString
                    ' Setting is a row of dt, so the change is already in the table. Saving writes
                    ' the whole table once for each due row.
                    m_Configuration.BAT_Table = dt
                    Settings.Save(m_Configuration)
                    ' Scripts run one after another, and each must exit before the next row is
                    ' checked.
                    Run_Script(Setting("This_Item_Name").ToString, Setting("Executable").ToString, Setting("Script File").ToString, Setting("Arguments").ToString)
                End If
            Next Setting

            Log_Message_Robust("Execute", "Connector Execution ends.", belneDor_Core.Data.Logging.Log_Entry_Type.Information_Informative, "Completed at :: " & Now.ToString)
        Catch ex As Exception
            ' An exception here, such as a failed settings read or a bad date, ends the loop. It
            ' is always logged and added to the returned Error_Message.
            Log_Message_Error_Operational("Execute", ex)
        Finally
            ' Cleared on success and on failure alike. The returned command still holds the
            ' outcome.
            m_Configuration = Nothing
        End Try
        Return (m_Execution_Command)
    End Function
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Starts the executable with the quoted script file and the arguments, waits for it and logs
    ''' its exit code; a start failure is logged as an error of this row.
    ''' </summary>
    Private Shared Sub Run_Script(ByVal Item_Name As String, ByVal Executable As String, ByVal Script_File As String, ByVal Arguments As String)
        Try
            ' The script path is quoted so spaces in it survive. Trim drops the trailing space
            ' when Arguments is empty; for example, the result is "C:\a b\x.cmd" with its quotes.
            Dim Start_Info As New ProcessStartInfo(Executable, ("""" & Script_File & """ " & Arguments).Trim)
            Start_Info.UseShellExecute = False
            ' Relative paths inside the script resolve against the script's own folder.
            Start_Info.WorkingDirectory = Path.GetDirectoryName(Script_File)
            Using Script As System.Diagnostics.Process = System.Diagnostics.Process.Start(Start_Info)
                ' Waits with no time limit, so a script that never exits holds up the whole pass.
                Script.WaitForExit()
                ' Counts scripts that ran to exit, whatever their exit code.
                m_Execution_Command.Records_Returned += 1
                Log_Message_Robust("Run_Script", Item_Name & " ran.", belneDor_Core.Data.Logging.Log_Entry_Type.Outcome_Success, "Exit code :: " & Script.ExitCode.ToString)
            End Using
        Catch ex As Exception
            ' A start failure, such as a missing executable, is caught here, so the remaining rows
            ' still run.
            Log_Message_Error_Operational("Run_Script " & Item_Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Always logged, whatever the Robust_Logging setting. The stack trace goes in as additional
    ''' data.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
        Append_Error_Message(Source_Sub, ex.Message)
        Log_Message(Source_Sub, ex.Message, belneDor_Core.Data.Logging.Log_Entry_Type.Error_Operational, ex.StackTrace)
    End Sub

    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = 0, Optional ByVal Additional_Data As String = "")
        ' Depends on m_Configuration being filled, which Execute does before its first call.
        If m_Configuration.Robust_Logging = True Then
            belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key),
                                    New belneDor_Core.Data.Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
        End If
    End Sub

    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As belneDor_Core.Data.Logging.Log_Entry_Type = 0, Optional ByVal Additional_Data As String = "")
        belneDor_Core.Data.Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key),
                                New belneDor_Core.Data.Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, True, Message, Additional_Data))
    End Sub

    ''' <summary>
    ''' Messages are joined by CRLF. For example, "Execute :: a" followed by a second error becomes
    ''' two lines in Error_Message.
    ''' </summary>
    Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)
        With m_Execution_Command
            If .Error_Message.Length > 0 Then .Error_Message &= vbCrLf
            .Error_Message &= Error_Source & " :: " & Error_Message
        End With
    End Sub
#End Region
End Class
