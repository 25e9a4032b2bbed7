Imports System.IO
Imports belneDor_Core
Imports Connector_SMTP_Client

' Needs hosts/start: aiosmtpd on 127.0.0.1:2525 delivering into /tmp/belneDor_mail/belnedor.
Public Class SMTPClientTests

    ''' <summary>
    ''' Replaces the endpoint table with one job "Daily", which mails every file in Folder/out to
    ''' the mailbox user and archives it into Folder/archive. The subject and body are templates
    ''' filled from {Job Name} and {System Time}. Port selects either the listening server or a port
    ''' with nothing on it.
    ''' </summary>
    Private Shared Sub Run_Job(ByVal Folder As String, ByVal Port As String)
        Directory.CreateDirectory(Path.Combine(Folder, "archive"))
        Dim Config As Settings.Configuration_Data = Settings.Read()
        Dim dt As DataTable = Config.Endpoint_Table.Clone()
        dt.Rows.Add("Daily", "True", "", "", "127.0.0.1", Port, "False", "False", "Minute(s)", "1", "job@example.com", "belnedor@localhost", "", "", "{Job Name} at {System Time}", "Files of {Job Name}", "False", Path.Combine(Folder, "out"), Path.Combine(Folder, "archive"), "", "", "")
        Config.Endpoint_Table = dt
        Config.Call_Service = True
        Settings.Save(Config)
        ' The log is cleared so the error test finds only this run's entries.
        Connector.Clear_Log()
        Connector.Execute(Process.Execution.Execution_Return_Type.None)
    End Sub

    ''' <summary>
    ''' Polls Done every 200 ms, up to 100 times (about 20 seconds), and returns False on timeout.
    ''' Mails and log entries may appear only after Execute returns.
    ''' </summary>
    Private Shared Function Wait_For(ByVal Done As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 100
            If Done() Then Return True
            Threading.Thread.Sleep(200)
        Next
        Return False
    End Function

    <Fact>
    Public Sub Each_File_Is_Mailed_As_Attachment_Body_Or_Override_Then_Archived()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("SMTPClient")
        ' This test shares the mailbox folder with EmailReaderTests, so the mailbox is emptied
        ' first.
        EmailReaderTests.Empty_Mailbox()
        Directory.CreateDirectory(Path.Combine(Folder, "out"))
        File.WriteAllText(Path.Combine(Folder, "out", "data.csv"), "a,b")
        File.WriteAllText(Path.Combine(Folder, "out", "page.htm"), "<p>Page</p>")
        ' A file that starts with the config block sets To, CC, BCC and Subject for its own mail,
        ' and the text after the block becomes the body.
        File.WriteAllText(Path.Combine(Folder, "out", "override.txt"), "<iT-SUITE-SMTP_CONFIG><To>boss@localhost</To><CC></CC><BCC></BCC><Subject>Override for {Job Name}</Subject></iT-SUITE-SMTP_CONFIG>Override text")
        ' This override leaves To empty and sets only CC.
        File.WriteAllText(Path.Combine(Folder, "out", "override_cc.txt"), "<iT-SUITE-SMTP_CONFIG><To></To><CC>boss2@localhost</CC><BCC></BCC><Subject>CC for {Job Name}</Subject></iT-SUITE-SMTP_CONFIG>CC text")

        Run_Job(Folder, "2525")

        ' Four files mean four mails and four archived files.
        Assert.True(Wait_For(Function() EmailReaderTests.Mails_In_Mailbox() = 4 AndAlso Directory.GetFiles(Path.Combine(Folder, "archive")).Length = 4))
        Assert.Empty(Directory.GetFiles(Path.Combine(Folder, "out")))
        ' Only the new folder is read.
        Dim Mails As List(Of MimeKit.MimeMessage) = Directory.GetFiles("/tmp/belneDor_mail/belnedor/new").Select(Function(f) MimeKit.MimeMessage.Load(f)).ToList
        ' The .csv goes out as an attachment with its file name kept, while the .htm becomes the
        ' HTML body.
        Dim Csv As MimeKit.MimeMessage = Mails.Single(Function(m) m.Attachments.Any())
        Assert.Equal("data.csv", Csv.Attachments.Single.ContentDisposition.FileName)
        Assert.StartsWith("Daily at ", Csv.Subject)
        Assert.Equal("Files of Daily", Csv.TextBody.Trim)
        Dim Override As MimeKit.MimeMessage = Mails.Single(Function(m) m.Subject = "Override for Daily")
        Dim Htm As MimeKit.MimeMessage = Mails.Single(Function(m) m.HtmlBody IsNot Nothing)
        Assert.Contains("<p>Page</p>", Htm.HtmlBody)
        ' Each file goes out with the row's own To, CC and Subject unless it is an override itself,
        ' whatever the order: the two overrides change different fields.
        Assert.All(Mails.Where(Function(m) m IsNot Override), Sub(m) Assert.Equal("belnedor@localhost", m.To.Mailboxes.Single.Address))
        Assert.StartsWith("Daily at ", Htm.Subject)
        ' With an empty To in its block, the CC override still goes to the row's To.
        Assert.Equal("boss2@localhost", Mails.Single(Function(m) m.Subject = "CC for Daily").Cc.Mailboxes.Single.Address)
        Assert.Equal("boss@localhost", Override.To.Mailboxes.Single.Address)
        ' The override's empty CC stays empty.
        Assert.Empty(Override.Cc)
        Assert.Equal("Override text", Override.TextBody.Trim)
    End Sub

    <Fact>
    Public Sub An_Unreachable_Server_Ends_In_The_Logged_Error()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("SMTPClient")
        Directory.CreateDirectory(Path.Combine(Folder, "out"))
        File.WriteAllText(Path.Combine(Folder, "out", "data.csv"), "a,b")

        ' Nothing listens on this port, so sending fails.
        Run_Job(Folder, "2599")

        Assert.True(Wait_For(Function() Connector.View_Log().Rows.Cast(Of DataRow).Any(Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString = "Send_Email_Move_Files")))
        ' A file that failed to send stays in the out folder instead of being archived.
        Assert.True(File.Exists(Path.Combine(Folder, "out", "data.csv")))
    End Sub

End Class
