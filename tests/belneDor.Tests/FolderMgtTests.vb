Imports System.IO
Imports belneDor_Core
Imports Connector_Folder_Mgt

Public Class FolderMgtTests

    ''' <summary>
    ''' Builds Folder/Name with old.log and sub/old_sub.log backdated ten days, plus a fresh
    ''' new.log, and returns that root. With 5 in the rows' days column, the two old files are past
    ''' the limit and new.log is not.
    ''' </summary>
    Private Shared Function Tree(ByVal Folder As String, ByVal Name As String) As String
        Dim Root As String = Path.Combine(Folder, Name)
        Directory.CreateDirectory(Path.Combine(Root, "sub"))
        For Each Old_File As String In {Path.Combine(Root, "old.log"), Path.Combine(Root, "sub", "old_sub.log")}
            File.WriteAllText(Old_File, "old")
            File.SetLastWriteTime(Old_File, Now.AddDays(-10))
        Next
        File.WriteAllText(Path.Combine(Root, "new.log"), "new")
        Return Root
    End Function

    <Fact>
    Public Sub Delete_Compress_And_Move_Handle_Only_Files_Older_Than_n_Days()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("FolderMgt")
        Dim Delete_Root As String = Tree(Folder, "del")
        Dim Zip_Root As String = Tree(Folder, "zip")
        Dim Move_Root As String = Tree(Folder, "move")
        Dim Destination As String = Path.Combine(Folder, "dest")
        Directory.CreateDirectory(Destination)
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Dim dt As DataTable = Config.Log_Table.Clone()
        ' A row whose root does not exist. It must be logged without stopping the other rows from
        ' being handled.
        dt.Rows.Add("missing", "True", "Minute(s)", "1", Path.Combine(Folder, "none"), "Delete", "5", "", "")
        dt.Rows.Add("del", "True", "Minute(s)", "1", Delete_Root, "Delete", "5", "", "")
        dt.Rows.Add("zip", "True", "Minute(s)", "1", Zip_Root, "Compress", "5", "", "")
        ' Only the move row names a destination folder.
        dt.Rows.Add("move", "True", "Minute(s)", "1", Move_Root, "Compress And Move", "5", Destination, "")
        Config.Log_Table = dt
        Assert.True(Settings.Save(Config))
        Connector.Clear_Log()

        Connector.Execute(Process.Execution.Execution_Return_Type.None)

        Assert.Equal({"new.log"}, Directory.GetFiles(Delete_Root).Select(Function(f) Path.GetFileName(f)))
        ' Once its only file is deleted, the sub folder is removed as well.
        Assert.False(Directory.Exists(Path.Combine(Delete_Root, "sub")))
        ' Exactly one archive whose name starts with the row name is left in the root. It holds
        ' both old files, including the one from sub.
        Dim Zip As String = Directory.GetFiles(Zip_Root, "zip*.zip").Single
        Using Archive As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(Zip)
            Assert.Equal(2, Archive.Count)
        End Using
        Assert.False(File.Exists(Path.Combine(Zip_Root, "old.log")))
        Assert.True(File.Exists(Path.Combine(Zip_Root, "new.log")))
        ' For Compress And Move, the archive ends up in the destination and none remains in the
        ' root.
        Assert.Single(Directory.GetFiles(Destination, "move*.zip"))
        Assert.Empty(Directory.GetFiles(Move_Root, "*.zip"))
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) r("Message").ToString = "No Root specified or specified root not present.")
    End Sub

End Class
