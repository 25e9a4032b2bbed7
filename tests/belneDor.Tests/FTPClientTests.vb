Imports System.IO
Imports belneDor_Core
Imports Connector_FTP_Client

' Needs the FTP server that hosts/start runs on 127.0.0.1:2121 (user belnedor), serving /tmp/belneDor_ftp.
Public Class FTPClientTests

    ''' <summary>
    ''' Folder the FTP server serves. Tests put files here and read it directly to see what was
    ''' uploaded, downloaded or deleted.
    ''' </summary>
    Private Const Server_Root As String = "/tmp/belneDor_ftp"

    ''' <summary>
    ''' Replaces the endpoint table with one site row: downloads go to Folder/down with the "*.xml"
    ''' pattern, and uploads come from Folder/up. The values are positional, since Clone copies only
    ''' the columns.
    ''' </summary>
    Private Shared Function Run_Site(ByVal Folder As String, ByVal Password As String) As Process.Execution.Execution_Command
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Dim dt As DataTable = Config.Endpoint_Table.Clone()
        dt.Rows.Add("site", True, "ftp://127.0.0.1:2121", "belnedor", Password, "Minute(s)", "1", Path.Combine(Folder, "down"), "*.xml", Path.Combine(Folder, "up"), "", "", "", True)
        Config.Endpoint_Table = dt
        Config.Call_Service = True
        Settings.Save(Config)
        ' Clearing the log first leaves only this run's entries for the error assertions.
        Connector.Clear_Log()
        Return Connector.Execute(Process.Execution.Execution_Return_Type.None)
    End Function

    <Fact>
    Public Sub Uploads_The_Folder_And_Downloads_Then_Deletes_Files_Of_The_Extension()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("FTPClient")
        ' Clears only the files at the top of the server root, so leftovers from other tests are
        ' not downloaded.
        For Each f As String In Directory.GetFiles(Server_Root) : File.Delete(f) : Next
        Directory.CreateDirectory(Path.Combine(Folder, "up"))
        File.WriteAllText(Path.Combine(Folder, "up", "one.csv"), "1")
        File.WriteAllText(Path.Combine(Folder, "up", "two.csv"), "2")
        ' Files that are not UTF-8 text travel byte for byte both ways.
        Dim Latin_1 As Byte() = {&H63, &H61, &H66, &HE9, &HD, &HA}
        ' The same byte array is uploaded and also placed on the server as a.xml, so both
        ' directions are compared byte for byte against it.
        File.WriteAllBytes(Path.Combine(Folder, "up", "three.csv"), Latin_1)
        File.WriteAllBytes(Path.Combine(Server_Root, "a.xml"), Latin_1)
        File.WriteAllText(Path.Combine(Server_Root, "b.txt"), "b")

        Dim Command As Process.Execution.Execution_Command = Run_Site(Folder, "belnedor")

        Assert.Equal("", Command.Error_Message)
        Assert.Equal("1", File.ReadAllText(Path.Combine(Server_Root, "one.csv")))
        Assert.Equal(Latin_1, File.ReadAllBytes(Path.Combine(Server_Root, "three.csv")))
        Assert.True(File.Exists(Path.Combine(Server_Root, "two.csv")))
        ' All three local files end up in the UPLOADED subfolder of the upload folder once they
        ' are sent.
        Assert.Equal(3, Directory.GetFiles(Path.Combine(Folder, "up", "UPLOADED")).Length)
        ' Only a.xml matches "*.xml". The file b.txt is neither downloaded nor deleted.
        Assert.Equal({"a.xml"}, Directory.GetFiles(Path.Combine(Folder, "down")).Select(Function(f) Path.GetFileName(f)))
        Assert.Equal(Latin_1, File.ReadAllBytes(Path.Combine(Folder, "down", "a.xml")))
        ' A downloaded file is removed from the server.
        Assert.False(File.Exists(Path.Combine(Server_Root, "a.xml")))
        Assert.True(File.Exists(Path.Combine(Server_Root, "b.txt")))
    End Sub

    <Fact>
    Public Sub A_Wrong_Password_Ends_In_The_Logged_Error()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("FTPClient")
        Directory.CreateDirectory(Path.Combine(Folder, "up"))
        File.WriteAllText(Path.Combine(Folder, "up", "one.csv"), "1")

        Dim Command As Process.Execution.Execution_Command = Run_Site(Folder, "wrong")

        ' The failed login is reported from the upload step, which has a local file to send.
        Assert.Contains("FTP_CLIENT_FTP_Upload", Command.Error_Message)
        ' The file is not moved to UPLOADED when the transfer fails.
        Assert.True(File.Exists(Path.Combine(Folder, "up", "one.csv")))
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString = "FTP_CLIENT_FTP_Upload")
    End Sub

    <Fact>
    Public Sub A_Failed_Download_Counts_No_Records_And_Keeps_The_Remote_File()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("FTPClient")
        For Each f As String In Directory.GetFiles(Server_Root) : File.Delete(f) : Next
        Directory.CreateDirectory(Path.Combine(Folder, "up"))
        File.WriteAllText(Path.Combine(Server_Root, "a.xml"), "<a/>")
        ' A folder of the same name in the way makes the local write fail.
        Directory.CreateDirectory(Path.Combine(Folder, "down", "a.xml"))

        Dim Command As Process.Execution.Execution_Command = Run_Site(Folder, "belnedor")

        Assert.Contains("FTP_CLIENT_FTP_Download", Command.Error_Message)
        ' The failed download counts no records, and the remote a.xml is not deleted.
        Assert.Equal(0, Command.Records_Returned)
        Assert.True(File.Exists(Path.Combine(Server_Root, "a.xml")))
    End Sub

End Class
