Imports System.IO
Imports belneDor_Core
Imports Connector_Script_Runner

Public Class ScriptRunnerTests

    <Fact>
    Public Sub Due_Rows_Run_Their_Scripts_And_A_Failing_Row_Does_Not_Stop_The_Others()
        Dim Folder As String = Test_Folder("ScriptRunner")
        Dim Script As String = Path.Combine(Folder, "write.sh")
        ' The script echoes all its arguments into out_<first argument>.txt, so the row arguments
        ' "one a" give out_one.txt holding "one a".
        File.WriteAllText(Script, "echo ""$@"" > """ & Folder & "/out_$1.txt""" & vbLf)
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Dim dt As DataTable = Config.BAT_Table.Clone()
        dt.Rows.Add("one", "True", "Minute(s)", "1", "/bin/sh", Script, "one a", "0")
        ' A shell path that does not exist makes this row fail, and the row after it must still
        ' run.
        dt.Rows.Add("missing", "True", "Minute(s)", "1", "/no/such/shell", Script, "missing", "")
        dt.Rows.Add("two", "True", "Minute(s)", "1", "/bin/sh", Script, "two b", "")
        ' Stamped now with a one-day interval, so it is not yet due; the stamp uses the yyyyMMdd
        ' HH.mm.ss.fff form.
        dt.Rows.Add("later", "True", "Day(s)", "1", "/bin/sh", Script, "later", Format(Now, "yyyyMMdd HH.mm.ss.fff"))
        dt.Rows.Add("inactive", "False", "Minute(s)", "1", "/bin/sh", Script, "inactive", "")
        Config.BAT_Table = dt
        Assert.True(Settings.Save(Config))
        ' Clears the log so the View_Log check below sees only this run's entries.
        Connector.Clear_Log()

        Dim Command As Process.Execution.Execution_Command = Connector.Execute(Process.Execution.Execution_Return_Type.None)

        Assert.Equal("one a", File.ReadAllText(Path.Combine(Folder, "out_one.txt")).Trim)
        Assert.Equal("two b", File.ReadAllText(Path.Combine(Folder, "out_two.txt")).Trim)
        Assert.False(File.Exists(Path.Combine(Folder, "out_later.txt")))
        Assert.False(File.Exists(Path.Combine(Folder, "out_inactive.txt")))
        Assert.Contains("Run_Script missing", Command.Error_Message)
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString = "Run_Script missing")
        ' The stamped rows wait their interval.
        File.Delete(Path.Combine(Folder, "out_one.txt"))
        ' Runs again at once: row one was stamped by the first run and its one-minute interval has
        ' not passed.
        Connector.Execute(Process.Execution.Execution_Return_Type.None)
        Assert.False(File.Exists(Path.Combine(Folder, "out_one.txt")))
    End Sub

    ''' <summary>
    ''' Gives each test its own empty folder under the temp path, deleting any folder left from a
    ''' previous run; the other test classes share it.
    ''' </summary>
    Friend Shared Function Test_Folder(ByVal Name As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "belneDor_Tests", Name)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

End Class
