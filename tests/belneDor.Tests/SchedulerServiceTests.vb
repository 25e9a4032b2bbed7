Imports System.IO
Imports belneDor_Core
Imports belneDor_Core.Scheduler

Public Class SchedulerServiceTests

    <Fact>
    Public Sub Tick_Runs_A_Due_Connector_And_Updates_The_Queue()
        ' Removes the saved settings file first, so this test does not start from settings saved
        ' earlier.
        File.Delete(Utility.Configuration.Settings.File_Path_And_Name())
        Dim Folder As String = ScriptRunnerTests.Test_Folder("Service")
        Dim Script As String = Path.Combine(Folder, "mark.sh")
        ' The script writes into mark.txt in the test folder, and that file existing later is the
        ' proof that the script ran.
        File.WriteAllText(Script, "echo ran > """ & Folder & "/mark.txt""" & vbLf)
        Dim Config As Connector_Script_Runner.Settings.Configuration_Data = Connector_Script_Runner.Settings.Read()
        Dim dt As DataTable = Config.BAT_Table.Clone()
        ' Clone copies only the columns, so this one active row, with a one-minute interval and an
        ' empty last stamp, is the whole script table.
        dt.Rows.Add("mark", "True", "Minute(s)", "1", "/bin/sh", Script, "", "")
        Config.BAT_Table = dt
        Connector_Script_Runner.Settings.Save(Config)

        Dim ds As DataSet = Queue.Read_As_Data_Set()
        ' Clearing both tables keeps only the rows added below, so Rows(2) is the ScriptRunner
        ' connector: PSRunner is 0 and FTPClient is 1.
        ds.Tables("Connector").Clear()
        ds.Tables("Trigger").Clear()
        ' Two inactive connectors before it, the first with a trigger: their trigger rows are dropped.
        Queue.Add_Table_Row_From_Connector(ds.Tables("Connector"), New Queue.Connector_Data("PSRunner", "PSRunner", "", "", True, False, Now.AddHours(-1), "OK", 0))
        Queue.Add_Table_Row_From_Connector(ds.Tables("Connector"), New Queue.Connector_Data("FTPClient", "FTPClient", "", "", True, False, Now.AddHours(-1), "OK", 0))
        Queue.Add_Table_Row_From_Trigger(ds.Tables("Trigger"), New Queue.Trigger_Data("PSRunner", "Every 5 Minutes", Queue.Trigger_Types.Periodic_Minutes, "5"))
        Queue.Add_Table_Row_From_Connector(ds.Tables("Connector"), New Queue.Connector_Data("ScriptRunner", "ScriptRunner", "", "", True, True, Now.AddHours(-1), "OK", 0))
        Queue.Add_Table_Row_From_Trigger(ds.Tables("Trigger"), New Queue.Trigger_Data("ScriptRunner", "Every 5 Minutes", Queue.Trigger_Types.Periodic_Minutes, "5"))
        ' A blank last run date on the active connector counts as a month ago, so it is due.
        ds.Tables("Connector").Rows(2)("Last_Run_Date") = ""
        ' The save must return an empty string before the tick runs.
        Assert.Equal("", Queue.Save_From_Data_Set(ds))

        Dim Service As New belneDor_Scheduler_Service.Scheduler_Service
        Service.Tick(Now)

        ' Reads the queue back from storage, so the checks see what the tick saved rather than the
        ' local data set.
        Dim Row As DataRow = Queue.Read_As_Data_Set().Tables("Connector").Rows(2)
        Assert.Equal("OK", Row("Last_Status_Message").ToString)
        Assert.True(File.Exists(Path.Combine(Folder, "mark.txt")))
        Assert.True(Now.Subtract(CDate(Row("Last_Run_Date"))).TotalMinutes < 1)
        Assert.Equal("1", Row("Last_Records_Returned").ToString)
        ' The new Last_Run_Date counts: the next tick finds nothing due.
        File.Delete(Path.Combine(Folder, "mark.txt"))
        ' One minute after the run is under the five-minute period of the ScriptRunner trigger, so
        ' the script must not run again.
        Service.Tick(Now.AddMinutes(1))
        Assert.False(File.Exists(Path.Combine(Folder, "mark.txt")))
    End Sub

End Class
