Imports System.IO
Imports belneDor_Core
Imports Connector_PS_Runner

Public Class PSRunnerTests

    <Fact>
    Public Sub Due_Rows_Run_Their_PowerShell_Scripts_And_A_Missing_Script_Is_Logged()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("PSRunner")
        Dim Script As String = Path.Combine(Folder, "write.ps1")
        ' The script writes its Text argument to out_<Name>.txt beside itself. Each row's
        ' arguments, such as "one first", therefore decide which file appears and what it holds.
        File.WriteAllText(Script, "param($Name, $Text)" & vbLf & "Set-Content -Path (Join-Path $PSScriptRoot ""out_$Name.txt"") -Value $Text" & vbLf)
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Dim dt As DataTable = Config.BAT_Table.Clone()
        dt.Rows.Add("one", "True", "Minute(s)", "1", Script, "one first", "")
        dt.Rows.Add("missing", "True", "Minute(s)", "1", Path.Combine(Folder, "none.ps1"), "", "")
        ' This Hour(s) row also runs in the single Execute, just like the minute row.
        dt.Rows.Add("two", "True", "Hour(s)", "1", Script, "two second", "")
        Config.BAT_Table = dt
        Assert.True(Settings.Save(Config))
        Connector.Clear_Log()

        Dim Command As Process.Execution.Execution_Command = Connector.Execute(Process.Execution.Execution_Return_Type.None)

        ' Trim drops the line end that Set-Content adds.
        Assert.Equal("first", File.ReadAllText(Path.Combine(Folder, "out_one.txt")).Trim)
        Assert.Equal("second", File.ReadAllText(Path.Combine(Folder, "out_two.txt")).Trim)
        ' The row whose script file is missing is named in the error message, while the other rows
        ' still run.
        Assert.Contains("Run_Script missing", Command.Error_Message)
    End Sub

End Class
