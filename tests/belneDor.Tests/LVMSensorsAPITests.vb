Imports System.IO
Imports belneDor_Core
Imports Connector_LVMSensorsAPI

' Needs hosts/start: the LVM stand-in (stubs/LVM.vb) on 127.0.0.1:8082, user belnedor.
Public Class LVMSensorsAPITests

    ''' <summary>
    ''' Folder the service reads from, with one JSON object per line: units.jsonl for the unit
    ''' reports and readings.jsonl for the interval readings.
    ''' </summary>
    Private Const Data As String = "/tmp/belneDor_stubs/lvm"

    ''' <summary>
    ''' Builds one JSON line. Sensors is a raw fragment placed inside the sensors object, so
    ''' Reading(1, t, """temp"":""21""") gives sensors {"temp":"21"}. The name contains apostrophes,
    ''' and the timestamp uses yyyy-MM-dd HH:mm:ss.
    ''' </summary>
    Private Shared Function Reading(ByVal Id As Integer, ByVal Stamp As Date, ByVal Sensors As String) As String
        Return "{""id"":" & Id & ",""name"":""O'Neil's truck " & Id & """,""speed"":50,""uniqueId"":""U" & Id & """,""timestamp"":""" & Stamp.ToString("yyyy-MM-dd HH:mm:ss") & """,""sensors"":{" & Sensors & "}}"
    End Function

    ''' <summary>
    ''' Enables both the unit call and the interval call, then runs once. A Last_Run_Date left at
    ''' Nothing (Date.MinValue) is not written, so the value stored by the previous run stays in the
    ''' settings.
    ''' </summary>
    Private Shared Function Run(ByVal Folder As String, ByVal Password As String, Optional ByVal Last_Run_Date As Date = Nothing) As Process.Execution.Execution_Command
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Username = "belnedor"
        Config.Password = Password
        Config.Output_Folder = Folder
        Config.Call_Service = True
        Config.unit_Enabled = True
        Config.interval_Enabled = True
        If Last_Run_Date <> Nothing Then Config.Last_Run_Date = Last_Run_Date
        Settings.Save(Config)
        Connector.Clear_Log()
        Return Connector.Execute(Process.Execution.Execution_Return_Type.None)
    End Function

    Private Shared Function Output(ByVal Folder As String, ByVal Prefix As String) As XDocument
        ' Takes the last matching file in name order, loads it and deletes it, so the next call
        ' reads only output written after it.
        Dim Latest As String = Directory.GetFiles(Folder, Prefix & "*.xml").OrderBy(Function(f) f).Last
        Dim Result As XDocument = XDocument.Load(Latest)
        File.Delete(Latest)
        Return Result
    End Function

    <Fact>
    Public Sub Units_And_Interval_Readings_Become_XML_And_A_Second_Run_Brings_Only_Newer_Readings()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("LVMSensorsAPI")
        Directory.CreateDirectory(Data)
        File.WriteAllLines(Path.Combine(Data, "units.jsonl"), {Reading(1, Now.AddMinutes(-10), """temp"":""21"""), Reading(2, Now.AddMinutes(-5), """temp"":""19""")})
        File.WriteAllLines(Path.Combine(Data, "readings.jsonl"), {Reading(1, Now.AddMinutes(-10), """temp"":""21"",""fuel"":""1,5"""), Reading(2, Now.AddMinutes(-5), """temp"":""19"",""fuel"":""80""")})

        ' A last run 15 minutes ago puts both readings, at 10 and 5 minutes ago, inside the
        ' window.
        Run(Folder, "belnedor", Now.AddMinutes(-15))

        Dim Units As XDocument = Output(Folder, "LVM_V2_Unit_Last_Report-")
        Assert.Equal({"1", "2"}, Units.Descendants("id").Select(Function(e) e.Value))
        ' An apostrophe in a value is kept.
        Assert.Equal("O'Neil's truck 1", Units.Descendants("name").First.Value)
        Dim Interval As XDocument = Output(Folder, "LVM_V2_Unit_Interval-")
        ' Two readings with two sensors each give four interval rows, one per sensor.
        Assert.Equal(4, Interval.Descendants("LVM_V2_Unit_Interval_Out").Count)
        ' The comma in "1,5" survives as text instead of being read as a number.
        Assert.Contains(Interval.Descendants("LVM_V2_Unit_Interval_Out"), Function(e) e.Element("SensorName").Value = "fuel" AndAlso e.Element("SensorValue").Value = "1,5")

        ' Only this reading, stamped now, is newer than the first run.
        File.AppendAllLines(Path.Combine(Data, "readings.jsonl"), {Reading(2, Now, """temp"":""25"",""fuel"":""79""")})
        ' The window is sent with slashes also where the machine's date separator is a dot.
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Run(Folder, "belnedor")
        Finally
            ' Restored in Finally so that a failing run does not leave the thread in de-DE for
            ' later tests.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try

        Interval = Output(Folder, "LVM_V2_Unit_Interval-")
        ' The two sensor values of the new reading, in the order they appear in its JSON.
        Assert.Equal({"25", "79"}, Interval.Descendants("SensorValue").Select(Function(e) e.Value))
    End Sub

    <Fact>
    Public Sub An_Empty_Unit_List_Still_Writes_The_Interval_File_And_A_Wrong_Password_Is_Logged()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("LVMSensorsAPI")
        Directory.CreateDirectory(Data)
        ' An empty units file gives no unit rows, yet the interval file is still written with its
        ' single row.
        File.WriteAllText(Path.Combine(Data, "units.jsonl"), "")
        File.WriteAllLines(Path.Combine(Data, "readings.jsonl"), {Reading(1, Now.AddMinutes(-10), """temp"":""21""")})

        Dim Command As Process.Execution.Execution_Command = Run(Folder, "belnedor", Now.AddMinutes(-15))

        Assert.Equal("", Command.Error_Message)
        Assert.Single(Output(Folder, "LVM_V2_Unit_Interval-").Descendants("LVM_V2_Unit_Interval_Out"))

        ' No date is passed, so the stored Last_Run_Date is kept. The wrong password shows up as
        ' an Execute error.
        Command = Run(Folder, "wrong")
        Assert.Contains("Execute ::", Command.Error_Message)
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString = "Execute")
    End Sub

End Class
