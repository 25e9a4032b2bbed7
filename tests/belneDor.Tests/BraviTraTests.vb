Imports System.IO
Imports belneDor_Core
Imports Connector_BraviTra

' Needs hosts/start: the OTS stand-in (stubs/OTS.vb) on 127.0.0.1:8085, user belnedor; the client
' endpoint comes from the scheduler service's App.config, which this test project uses too.
Public Class BraviTraTests

    Private Const Queue_File As String = "/tmp/belneDor_stubs/ots/REF1.xml"

    ''' <summary>
    ''' A T.2.12.0 transaction whose ID attribute, driver and equipment carry the id. The id is also
    ''' the last digit of the event minute, so the timestamp stays well formed only for ids 0 to 9.
    ''' </summary>
    Private Shared Function Tran_2_12(ByVal Id As Integer) As String
        Return "<tran ID=""" & Id & """><T.2.12.0><EventTS>2026-12-15T10:0" & Id & ":00</EventTS><driverID>D" & Id & "</driverID><speed>55</speed>" &
            "<equipment ID=""TRK" & Id & """><equipType>tractor</equipType></equipment><position><lat>45.1</lat><lon>-75.2</lon><posTS>2026-12-15T10:00:00</posTS></position></T.2.12.0></tran>"
    End Function

    ''' <summary>
    ''' A T.2.06.0 transaction whose city holds an escaped ampersand; the test checks that the
    ''' written file keeps it escaped.
    ''' </summary>
    Private Shared Function Tran_2_06(ByVal Id As Integer) As String
        Return "<tran ID=""" & Id & """><T.2.06.0><EventTS>2026-12-15T11:00:00</EventTS><driverID>D" & Id & "</driverID>" &
            "<equipment ID=""TRK" & Id & """><equipType>tractor</equipType></equipment><position><lat>45.4</lat><lon>-75.7</lon><posTS>2026-12-15T11:00:00</posTS></position><proximity><city>Ottawa &amp; Hull</city><distance>2</distance></proximity></T.2.06.0></tran>"
    End Function

    ''' <summary>
    ''' Passing Nothing for Last_Transaction_ID keeps the saved value, so the second run resumes
    ''' where the first stopped.
    ''' </summary>
    Private Shared Function Run(ByVal Folder As String, ByVal Password As String, Optional ByVal Last_Transaction_ID As String = Nothing) As Process.Execution.Execution_Command
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Config.Username = "belnedor"
        Config.Password = Password
        Config.Company = "C1"
        Config.User_Reference_ID = "REF1"
        If Last_Transaction_ID IsNot Nothing Then Config.Last_Transaction_ID = Last_Transaction_ID
        Config.Output_Folder = Folder
        Config.Call_Service = True
        Settings.Save(Config)
        Connector.Clear_Log()
        Return Connector.Execute(Process.Execution.Execution_Return_Type.None)
    End Function

    Private Shared Function Written(ByVal Folder As String, ByVal Message_Type As String) As List(Of String)
        Dim Type_Folder As String = Path.Combine(Folder, Message_Type)
        ' Waits up to about ten seconds (100 tries of 100 ms) for the message type's folder to
        ' hold a file. Deleting the folder afterwards leaves later calls only the newer files.
        For i As Integer = 1 To 100
            If Directory.Exists(Type_Folder) AndAlso Directory.GetFiles(Type_Folder).Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim Result As List(Of String) = Directory.GetFiles(Type_Folder).Select(Function(f) File.ReadAllText(f)).ToList
        Directory.Delete(Type_Folder, True)
        Return Result
    End Function

    <Fact>
    Public Sub Transactions_Are_Written_Per_Message_Type_And_The_Next_Run_Brings_Only_Newer_Ones()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("BraviTra")
        Directory.CreateDirectory(Path.GetDirectoryName(Queue_File))
        File.WriteAllText(Queue_File, "<tranBlock>" & Tran_2_12(1) & Tran_2_06(2) & "</tranBlock>")

        Dim Command As Process.Execution.Execution_Command = Run(Folder, "belnedor", "0")

        Assert.Equal("", Command.Error_Message)
        Assert.Contains("<driverID>D1</driverID>", Written(Folder, "T.2.12.0").Single)
        Assert.Contains("<city>Ottawa &amp; Hull</city>", Written(Folder, "T.2.06.0").Single)
        ' The saved last transaction id becomes the highest ID received.
        Assert.Equal("2", Settings.Read().Last_Transaction_ID)

        File.WriteAllText(Queue_File, "<tranBlock>" & Tran_2_12(1) & Tran_2_06(2) & Tran_2_12(3) & "</tranBlock>")
        Run(Folder, "belnedor")

        Dim Newer As String = Written(Folder, "T.2.12.0").Single
        Assert.Contains("<driverID>D3</driverID>", Newer)
        Assert.DoesNotContain("<driverID>D1</driverID>", Newer)
        ' Written deleted this folder after the first run, and no new T.2.06.0 transaction came,
        ' so the folder isn't made again.
        Assert.False(Directory.Exists(Path.Combine(Folder, "T.2.06.0")))
        Assert.Equal("3", Settings.Read().Last_Transaction_ID)
    End Sub

    <Fact>
    Public Sub A_Wrong_Password_Ends_In_The_Null_Data_Message()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("BraviTra")

        Dim Command As Process.Execution.Execution_Command = Run(Folder, "wrong")

        Assert.Contains("The web service returned NULL data.", Command.Error_Message)
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Message").ToString = "The web service returned NULL data.")
    End Sub

End Class
