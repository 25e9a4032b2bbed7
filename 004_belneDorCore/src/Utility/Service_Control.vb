Imports System.ServiceProcess

Namespace Utility
Public NotInheritable Class Service_Control

    Private Sub New()
    End Sub

    Public Shared Function Service_Exists(ByVal Service_Name As String, Optional ByRef Error_Message As String = "") As Boolean
        Dim Does_Service_Exist As Boolean = False
        Try
            ' The match is on ServiceName with exact, case-sensitive comparison. A display name
            ' does not match.
            For Each svc As ServiceController In ServiceController.GetServices
                If (svc.ServiceName = Service_Name) Then
                    Does_Service_Exist = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            Error_Message = ex.Message
            Does_Service_Exist = False
        End Try

        Return Does_Service_Exist
    End Function

#Region "Windows Service control"

    ''' <summary>
    ''' Issue a STOP to the named Service. NOTE: The CURRENT Windows account MUST have permissions to issue a
    ''' STOP to the named service otherwise false is returned and "Access Denied" is the provided error text.
    ''' </summary>
    ''' <param name="Service_Name"></param>
    ''' <param name="Error_Message"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Do_Stop(ByVal Service_Name As String, Optional ByRef Error_Message As String = "") As Boolean
        Dim Return_Status As Boolean = True
        Try
            ' ToArray(0) throws when no service has this name. The catch turns that into a False
            ' return with the message.
            Dim svc As ServiceController = (From s In ServiceController.GetServices Where s.ServiceName = Service_Name).ToArray(0)
            ' Returns True without acting when the service is not Running or cannot be stopped.
            If (svc.Status = ServiceProcess.ServiceControllerStatus.Running) Then
                If (svc.CanStop) Then
                    svc.Stop()
                    'occasionally there is an orphaned application process that doesn't shut down, hold the sleep for an AN EPICALLY long period
                    'of time rather than stay to true and drive on to the next 
                    svc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, (New TimeSpan(0, 1, 30)))
                    'did service status get StuckOnStopping?
                    If (svc.Status <> ServiceControllerStatus.Stopped) Then Return_Status = False
                End If
            End If
        Catch ex As Exception
            Error_Message = ex.Message
            Return_Status = False
        End Try
        Return Return_Status
    End Function

    Public Shared Function Do_Start(ByVal Service_Name As String, Optional ByRef Error_Message As String = "") As Boolean
        Dim Return_Status As Boolean = True
        Try
            ' An unknown name, a start failure or a 90-second timeout throws. The catch turns that
            ' into a False return with the message.
            Dim svc As ServiceController = (From s In ServiceController.GetServices Where s.ServiceName = Service_Name).ToArray(0)
            If (svc.Status = ServiceProcess.ServiceControllerStatus.Stopped) Then
                svc.Start()
                svc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, (New TimeSpan(0, 1, 30)))
                If (svc.Status <> ServiceControllerStatus.Running) Then Return_Status = False
            End If
        Catch ex As Exception
            Error_Message = ex.Message
            Return_Status = False
        End Try
        Return Return_Status
    End Function

    Public Shared Function Is_Running(ByVal Service_Name As String, Optional ByRef Error_Message As String = "") As Boolean
        Dim Return_Status As Boolean = True
        Try
            Dim svc As ServiceController = (From s In ServiceController.GetServices Where s.ServiceName = Service_Name).ToArray(0)
            ' Any state other than Running counts as not running, including StartPending.
            If svc.Status <> ServiceProcess.ServiceControllerStatus.Running Then Return_Status = False
            svc.Dispose()
        Catch ex As Exception
            Error_Message = ex.Message
            Return_Status = False
        End Try
        Return Return_Status
    End Function

#End Region

End Class
End Namespace
