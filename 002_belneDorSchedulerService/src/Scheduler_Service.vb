Imports System.ServiceProcess
Imports belneDor_Core

''' <summary>
''' The Windows service that runs the connectors whose triggers in the Console's queue are due.
''' </summary>
Public Class Scheduler_Service
    Inherits ServiceBase

    ''' <summary>
    ''' Ticks every 30 seconds; a tick that finds a run still going on returns at once.
    ''' </summary>
    Private WithEvents Tick_Timer As New Timers.Timer(30000)
    Private ReadOnly Run_Lock As New Object
    Private ds_Queue As DataSet = Nothing
    Private Notify_Scheduler_Refresh_Date As String = ""

    Public Shared Sub Main()
        ServiceBase.Run(New Scheduler_Service)
    End Sub

    Public Sub New()
        ServiceName = belneDor_Core.My.Resources.Scheduler_Service_Name
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        ds_Queue = Scheduler.Queue.Read_Queue()
        Notify_Scheduler_Refresh_Date = Read_Notify_Scheduler_Refresh_Date()
        Tick_Timer.Start()
    End Sub

    Protected Overrides Sub OnStop()
        Tick_Timer.Stop()
        ' Waits for a connector that is running to finish.
        SyncLock Run_Lock
        End SyncLock
    End Sub

    Private Sub Tick_Timer_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles Tick_Timer.Elapsed
        If Not Threading.Monitor.TryEnter(Run_Lock) Then Return
        Try
            Tick(Now)
        Finally
            Threading.Monitor.Exit(Run_Lock)
        End Try
    End Sub

    ''' <summary>
    ''' Rereads the queue when the Console saved it, then runs each due connector and stamps the
    ''' queue with the outcome, while the licence or the trial allows it.
    ''' </summary>
    Public Sub Tick(ByVal Current_Date As DateTime)
        Dim Refresh_Date As String = Read_Notify_Scheduler_Refresh_Date()
        If Refresh_Date <> Notify_Scheduler_Refresh_Date Then
            Notify_Scheduler_Refresh_Date = Refresh_Date
            ds_Queue = Scheduler.Queue.Read_Queue()
        End If
        Dim State As Common.Licensing.Licensed_State = Common.Licensing.Check()
        If (State = Common.Licensing.Licensed_State.License_OK Or State = Common.Licensing.Licensed_State.Trial_Mode) AndAlso ds_Queue IsNot Nothing Then
            For Each Connector_Key As String In Scheduler.Queue.Run_Connectors(Current_Date, ds_Queue)
                Dim Command As Process.Execution.Execution_Command = Utility.Connector.Execute(Connector_Key, Process.Execution.Execution_Return_Type.None)
                Scheduler.Queue.Update_Queue(Connector_Key, Command.This_Run_Date, Command.Error_Message, Command.Records_Returned)
                ds_Queue = Scheduler.Queue.Read_Queue()
            Next
        End If
    End Sub

    Private Shared Function Read_Notify_Scheduler_Refresh_Date() As String
        Try
            Dim ds As New DataSet(Scheduler.Queue.Data_Set_Name_Scheduler_Configuration)
            ds.ReadXml(Scheduler.Queue.File_Path_And_Name_For_Scheduler)
            Return ds.Tables(Scheduler.Queue.Data_Set_Table_Name_Scheduler).Rows(0)("Notify_Scheduler_Refresh_Date").ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
