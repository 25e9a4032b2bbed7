Imports System.IO
Imports belneDor_Core
Imports Connector_ZalneLin

Public Class ZalneLinTests

    ' Mono's WCF has no message security, so the driver service's binding fails at the call: the
    ' run logs that error and leaves the ERROR markers.
    <Fact>
    Public Sub A_Failed_Driver_Service_Call_Is_Logged_And_Leaves_ERROR_Markers()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("ZalneLin")
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Service_URI = "https://127.0.0.1:8443/Driver.asmx"
        Config.Username = "belnedor"
        Config.Password = "belnedor"
        Config.Company = "C1"
        Config.Output_Folder = Folder
        Config.Call_Service = True
        Settings.Save(Config)
        Connector.Clear_Log()

        Connector.Execute(Process.Execution.Execution_Return_Type.None)

        Assert.NotEmpty(Directory.GetFiles(Path.Combine(Folder, "ERRORS")))
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Message").ToString.StartsWith("ZalneLin::Connector::Data_From_Driver_Export_Clock"))
    End Sub

End Class
