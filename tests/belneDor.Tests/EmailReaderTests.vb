Imports System.IO
Imports System.Net.Mail
Imports belneDor_Core
Imports Connector_Email_Reader

' Needs hosts/start: aiosmtpd on 127.0.0.1:2525 delivering into dovecot's mailbox of user belnedor
' (IMAP 1143, POP3 1110, password belnedor).
Public Class EmailReaderTests

    ''' <summary>
    ''' Maildir-style folder of the test mailbox user. Empty_Mailbox and Mails_In_Mailbox look only
    ''' at its new and cur subfolders, so a file in any other subfolder is neither deleted nor
    ''' counted.
    ''' </summary>
    Private Const Mail_Folder As String = "/tmp/belneDor_mail/belnedor"

    ''' <summary>
    ''' Deletes every message file from new and cur so a test starts from an empty server mailbox. A
    ''' subfolder that does not exist yet is skipped instead of failing. SMTPClientTests calls it
    ''' too.
    ''' </summary>
    Friend Shared Sub Empty_Mailbox()
        For Each Sub_Folder As String In {"new", "cur"}
            If Directory.Exists(Path.Combine(Mail_Folder, Sub_Folder)) Then
                For Each f As String In Directory.GetFiles(Path.Combine(Mail_Folder, Sub_Folder)) : File.Delete(f) : Next
            End If
        Next
    End Sub

    Friend Shared Function Mails_In_Mailbox() As Integer
        ' Adds up the file counts of new and cur and counts a missing subfolder as zero, so a
        ' mailbox that never received mail reports 0.
        Return {"new", "cur"}.Sum(Function(s) If(Directory.Exists(Path.Combine(Mail_Folder, s)), Directory.GetFiles(Path.Combine(Mail_Folder, s)).Length, 0))
    End Function

    ''' <summary>
    ''' Sends one message to the mailbox user through the local SMTP listener. The body is always
    ''' "Body of " plus the subject, which the IMAP test looks for in the saved body file.
    ''' </summary>
    Private Shared Sub Send(ByVal From As String, ByVal Subject As String, Optional ByVal Attachment As String = Nothing)
        Using Message As New MailMessage(From, "belnedor@localhost", Subject, "Body of " & Subject)
            If Attachment IsNot Nothing Then Message.Attachments.Add(New Attachment(Attachment))
            Using Client As New SmtpClient("127.0.0.1", 2525)
                Client.Send(Message)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Replaces the whole endpoint table with a single mailbox row and runs the connector once.
    ''' Delete defaults to "True", so taken mails are removed from the server unless a test passes
    ''' "False".
    ''' </summary>
    Private Shared Function Run_Mailbox(ByVal Folder As String, ByVal Protocol As String, ByVal Port As String, ByVal Password As String, ByVal Filter_Subject As String, Optional ByVal Delete As String = "True") As Process.Execution.Execution_Command
        Dim Config As Settings.Configuration_Data = Settings.Read()
        ' Clone copies only the columns, so the values added below are positional and must follow
        ' the column order of the endpoint table.
        Dim dt As DataTable = Config.Endpoint_Table.Clone()
        dt.Rows.Add("box", "True", "belnedor@localhost", "belnedor", Password, Protocol, "127.0.0.1", Port, "False", "False", "Minute(s)", "0", "", Filter_Subject, "True", "True", Delete, Folder, "", "", "")
        Config.Endpoint_Table = dt
        Config.Call_Service = True
        Settings.Save(Config)
        ' Clearing the log before Execute leaves only this run's entries for the log assertions.
        Connector.Clear_Log()
        Return Connector.Execute(Process.Execution.Execution_Return_Type.None)
    End Function

    <Fact>
    Public Sub IMAP_Saves_Bodies_And_Attachments_Of_Matching_Mails_And_Deletes_Them()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("EmailReader")
        Empty_Mailbox()
        File.WriteAllText(Path.Combine(Folder, "report.csv"), "a,b")
        Send("one@example.com", "Report one", Path.Combine(Folder, "report.csv"))
        Send("two@example.com", "Report two")
        Send("three@example.com", "Other")

        ' The subject filter "Report" matches "Report one" and "Report two" but not "Other". That
        ' is why two bodies are expected and one mail stays on the server.
        Dim Command As Process.Execution.Execution_Command = Run_Mailbox(Folder, "IMAP", "1143", "belnedor", "Report")

        Assert.Equal("", Command.Error_Message)
        Dim Bodies As String() = Directory.GetFiles(Path.Combine(Folder, "box", "body"))
        Assert.Equal(2, Bodies.Length)
        ' Body file names start with the sender address, with "@" written as "_at_".
        Assert.Contains(Bodies, Function(f) Path.GetFileName(f).StartsWith("two_at_example.com_") AndAlso File.ReadAllText(f).Contains("Body of Report two"))
        Assert.Equal("a,b", File.ReadAllText(Path.Combine(Folder, "box", "attachments", "report.csv")))
        ' Only the mail that did not match stays on the server.
        Assert.Equal(1, Mails_In_Mailbox())
    End Sub

    <Fact>
    Public Sub POP3_Takes_Each_Mail_Once_And_A_Wrong_Password_Is_Logged()
        Dim Folder As String = ScriptRunnerTests.Test_Folder("EmailReader")
        Empty_Mailbox()
        ' Removes the file of kept POP3 UIDs so that mails seen by earlier runs do not hide the
        ' two sent here. The Replace turns the returned name ending in ".hshst.xml" into the one
        ' ending in ".hshst".
        File.Delete(Utility.Configuration.Connectors.File_Path_And_Name("prevUID.hshst").Replace(".hshst.xml", ".hshst"))
        Send("one@example.com", "First")
        Send("two@example.com", "Second")

        ' An empty subject filter takes every mail, and Delete is "False", so both mails remain on
        ' the server.
        Run_Mailbox(Folder, "POP3", "1110", "belnedor", "", "False")
        Assert.Equal(2, Directory.GetFiles(Path.Combine(Folder, "box", "body")).Length)
        ' The mails stay on the server; the kept UIDs stop a second run from taking them again.
        Directory.Delete(Path.Combine(Folder, "box"), True)
        Run_Mailbox(Folder, "POP3", "1110", "belnedor", "", "False")
        ' With no new UIDs, the second run writes nothing, so the box folder deleted above is not
        ' created again.
        Assert.False(Directory.Exists(Path.Combine(Folder, "box")))
        Assert.Equal(2, Mails_In_Mailbox())

        ' The wrong password goes over IMAP. The failure shows up under Process_DataRow, both in
        ' the command's error message and in the log, with no records returned.
        Dim Command As Process.Execution.Execution_Command = Run_Mailbox(Folder, "IMAP", "1143", "wrong", "")
        Assert.Contains("Process_DataRow", Command.Error_Message)
        Assert.Equal(0, Command.Records_Returned)
        Assert.Contains(Connector.View_Log().Rows.Cast(Of DataRow), Function(r) CBool(r("Is_Error")) AndAlso r("Source_Sub").ToString.StartsWith("Process_DataRow"))
    End Sub

End Class
