Imports System.IO
Imports belneDor_Core
Imports Connector_Cyvitix

' Needs hosts/start: the Cyvitix stand-in (stubs/Cyvitix.vb) on 127.0.0.1:8081, user belnedor.
Public Class CyvitixTests

    ''' <summary>
    ''' Eleven import names; each serves both as a folder name and as the SOAP event for that
    ''' folder.
    ''' </summary>
    Private Const Imports_List As String = "ResourceImport,ResourceServiceImport,EventImport,JobActualImport,JobImport,LocationImport,OrderActualImport,OrderImport,PlaceImport,ResourceAllocationImport,ResourceCheckImport"
    Private Const Received As String = "/tmp/belneDor_stubs/cyvitix"

    ''' <summary>
    ''' Builds the folder list and the event list from the same names, so they have the same count
    ''' and order. Every folder is created, even those with no files.
    ''' </summary>
    Private Shared Function Run_Folders(ByVal Folder As String, ByVal Password As String) As Process.Execution.Execution_Command
        Dim Folders As String() = Imports_List.Split(","c).Select(Function(i) Path.Combine(Folder, i)).ToArray
        For Each f As String In Folders : Directory.CreateDirectory(f) : Next
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Service_URI = "http://127.0.0.1:8081/"
        Config.Username = "belnedor"
        Config.Password = Password
        Config.Folders_To_Process_List = String.Join(",", Folders)
        Config.SoapEvents_For_Folders = Imports_List
        Config.Call_Service = True
        Settings.Save(Config)
        Connector.Clear_Log()
        Return Connector.Execute(Process.Execution.Execution_Return_Type.None)
    End Function

    <Fact>
    Public Sub Files_Of_Each_Folder_Reach_Their_Import_And_A_Rejected_File_Goes_To_ERRORS()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("Cyvitix")
        ' Clearing what earlier runs left here makes the counts below cover only this run.
        If Directory.Exists(Received) Then Directory.Delete(Received, True)
        ' The folders must exist before the files are written, and that happens before Run_Folders
        ' creates them.
        Directory.CreateDirectory(Path.Combine(Folder, "EventImport"))
        Directory.CreateDirectory(Path.Combine(Folder, "ResourceCheckImport"))
        File.WriteAllText(Path.Combine(Folder, "EventImport", "e1.xml"), "<Event><Id>1</Id></Event>")
        File.WriteAllText(Path.Combine(Folder, "EventImport", "e2.xml"), "<Event><Id>2</Id></Event>")
        File.WriteAllText(Path.Combine(Folder, "EventImport", "e3.xml"), "<Event><Id>3</Id></Event>")
        File.WriteAllText(Path.Combine(Folder, "ResourceCheckImport", "c1.xml"), "<Check><Id>9</Id></Check>")
        File.WriteAllText(Path.Combine(Folder, "ResourceCheckImport", "empty.xml"), "")

        Dim Command As Process.Execution.Execution_Command = Run_Folders(Folder, "belnedor")

        ' A rejected file doesn't fail the run: the error message stays empty.
        Assert.Equal("", Command.Error_Message)
        Assert.Equal(3, Directory.GetFiles(Path.Combine(Received, "EventImport")).Length)
        ' empty.xml is rejected, so c1.xml is the only file received for ResourceCheckImport.
        Assert.Contains("<Id>9</Id>", File.ReadAllText(Directory.GetFiles(Path.Combine(Received, "ResourceCheckImport")).Single))
        ' The three uploaded sources leave six files here, two per source.
        Assert.Equal(6, Directory.GetFiles(Path.Combine(Folder, "EventImport", "UPLOADED")).Length)
        Assert.Contains(Directory.GetFiles(Path.Combine(Folder, "ResourceCheckImport", "UPLOADED")), Function(f) Path.GetFileName(f).StartsWith("SourceFile-c1-out-"))
        ' The rejected empty file lands in ERRORS under a name built from its own name.
        Assert.Contains(Directory.GetFiles(Path.Combine(Folder, "ResourceCheckImport", "ERRORS")), Function(f) Path.GetFileName(f).StartsWith("ERROR-UploadAttempt-empty-out-"))
    End Sub

    <Fact>
    Public Sub A_Wrong_Password_Ends_In_The_Logged_Error()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("Cyvitix")
        Directory.CreateDirectory(Path.Combine(Folder, "EventImport"))
        File.WriteAllText(Path.Combine(Folder, "EventImport", "e1.xml"), "<Event><Id>1</Id></Event>")

        Dim Command As Process.Execution.Execution_Command = Run_Folders(Folder, "wrong")

        ' The failed login is reported from Execute.
        Assert.Contains("Execute ::", Command.Error_Message)
        ' With a failed login, the source file stays where it was.
        Assert.True(File.Exists(Path.Combine(Folder, "EventImport", "e1.xml")))
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString = "Execute")
    End Sub

End Class
