Imports System.IO
Imports belneDor_Core
Imports Connector_LORDATIX_Get

' Needs hosts/start: the LORDATIX stand-in (stubs/LORDATIX.vb) on 127.0.0.1:8083, user belnedor.
Public Class LORDATIXGetTests

    ''' <summary>
    ''' Writes the user, password, upload and output folders and a single portlet row "east", then
    ''' runs once. Every n is "0", and the caller's Last_Run_Date is stored in the row as given.
    ''' </summary>
    Private Shared Function Run(ByVal Folder As String, ByVal Password As String, ByVal Last_Run_Date As String) As Process.Execution.Execution_Command
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Username = "belnedor"
        Config.Password = Password
        Config.Upload_Folder = Path.Combine(Folder, "up")
        Config.Output_Folder = Folder
        Config.Call_Service = True
        Dim dt As DataTable = Config.Portlet_Details_Table.Clone()
        Dim Row As DataRow = dt.NewRow
        Row("This_Item_Name") = "east"
        Row("Active") = "True"
        Row("Portlet_Name(.xml)") = "Orders"
        Row("Scheduling_Frequency") = "Minute(s)"
        Row("Every n") = "0"
        Row("Output Folder") = Path.Combine(Folder, "east")
        Row("Last_Run_Date") = Last_Run_Date
        ' Param10 "{Match}" with Value10 "East" is why only the East orders come back: ids 1 and
        ' 3, not 2.
        Row("Param10") = "{Match}"
        Row("Value10") = "East"
        dt.Rows.Add(Row)
        Config.Portlet_Details_Table = dt
        Settings.Save(Config)
        Connector.Clear_Log()
        Return Connector.Execute(Process.Execution.Execution_Return_Type.None)
    End Function

    ''' <summary>
    ''' Reads the single east-out output and returns its Id values sorted as strings. It then
    ''' deletes the file so the next call finds only newer output. Single throws if there is no such
    ''' file or more than one.
    ''' </summary>
    Private Shared Function Ids(ByVal Folder As String) As IEnumerable(Of String)
        Dim Latest As String = Directory.GetFiles(Path.Combine(Folder, "east"), "east-out-*.xml").Single
        Dim Result As List(Of String) = XDocument.Load(Latest).Descendants("Id").Select(Function(e) e.Value).OrderBy(Function(v) v).ToList
        File.Delete(Latest)
        Return Result
    End Function

    <Fact>
    Public Sub Uploads_Reach_The_Service_And_A_Due_Portlet_Gets_Only_The_Records_Of_Its_Window()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("LORDATIXGet")
        ' Clears the service's record store so only this test's uploads can be returned.
        File.Delete("/tmp/belneDor_stubs/lordatix/records.txt")
        Directory.CreateDirectory(Path.Combine(Folder, "up"))
        Directory.CreateDirectory(Path.Combine(Folder, "east"))
        File.WriteAllText(Path.Combine(Folder, "up", "a.xml"), "<Orders><Order><Id>1</Id><Region>East</Region></Order></Orders>")
        File.WriteAllText(Path.Combine(Folder, "up", "b.xml"), "<Orders><Order><Id>2</Id><Region>West</Region></Order><Order><Id>3</Id><Region>East</Region></Order></Orders>")
        ' Malformed XML: this file goes to ERRORS under a name starting
        ' "ERROR-UploadAttempt-c-out-", while the two valid files go to UPLOADED.
        File.WriteAllText(Path.Combine(Folder, "up", "c.xml"), "<Orders><Order>")

        Run(Folder, "belnedor", "0")

        Assert.Equal(2, Directory.GetFiles(Path.Combine(Folder, "up", "UPLOADED")).Length)
        Assert.Contains(Directory.GetFiles(Path.Combine(Folder, "up", "ERRORS")), Function(f) Path.GetFileName(f).StartsWith("ERROR-UploadAttempt-c-out-"))
        Assert.Equal({"1", "3"}, Ids(Folder))

        File.WriteAllText(Path.Combine(Folder, "up", "d.xml"), "<Orders><Order><Id>4</Id><Region>East</Region></Order></Orders>")
        ' Execute is called directly because Run would store "0" as Last_Run_Date again. This way
        ' the row stays as the first run left it, and only the newly uploaded id 4 comes back.
        Connector.Execute(Process.Execution.Execution_Return_Type.None)
        Assert.Equal({"4"}, Ids(Folder))
    End Sub

    <Fact>
    Public Sub A_Wrong_Password_Ends_In_The_Logged_Error()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("LORDATIXGet")
        Directory.CreateDirectory(Path.Combine(Folder, "east"))

        Dim Command As Process.Execution.Execution_Command = Run(Folder, "wrong", "0")

        ' The failed call is logged from Execute, and an ERROR-east-out file is written in place
        ' of the normal output.
        Assert.Contains("Execute ::", Command.Error_Message)
        Assert.Single(Directory.GetFiles(Path.Combine(Folder, "east"), "ERROR-east-out-*.xml"))
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString = "Execute")
    End Sub

End Class
