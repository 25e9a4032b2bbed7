''' <summary>
''' Shows the licence fields from the settings file and stores them only when Licensing accepts the key.
''' </summary>
Public Class License

    Private Sub License_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Form_Name_License
        lbl_Client_Name.Text = My.Resources.UI_License_Client_Name
        lbl_Contact_Email.Text = My.Resources.UI_License_Contact_Email
        lbl_Key_Code.Text = My.Resources.UI_License_Key_Code
        btn_Save.Text = My.Resources.UI_Button_Save
        btn_Close.Text = My.Resources.UI_Button_Close
        ' Read is called without an error message argument, so a failed read shows whatever fields
        ' the returned settings hold.
        Dim Settings As Utility.Configuration.Settings.Configuration_Data = Utility.Configuration.Settings.Read()
        txt_Client_Name.Text = Settings.Key_Code_Client_Name
        txt_Contact_Email.Text = Settings.Key_Code_Client_Contact_Email
        txt_Key_Code.Text = Settings.Key_Code_Client
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        ' An empty field is refused like a wrong key; nothing is stored unless the key is valid.
        If txt_Client_Name.Text.Trim.Length = 0 OrElse txt_Contact_Email.Text.Trim.Length = 0 OrElse txt_Key_Code.Text.Trim.Length = 0 _
            OrElse Common.Licensing.Check_Validity(txt_Key_Code.Text.Trim, txt_Client_Name.Text.Trim, txt_Contact_Email.Text.Trim) <> Common.Licensing.Licensed_State.License_OK Then
            ' Return leaves the form open so the user can correct the fields.
            MsgBox(My.Resources.Message_License_Invalid, MsgBoxStyle.Exclamation, My.Resources.Title_License_Invalid)
            Return
        End If
        ' Settings are reread so that every other stored value is kept and only the three licence
        ' fields change.
        Dim Settings As Utility.Configuration.Settings.Configuration_Data = Utility.Configuration.Settings.Read()
        ' The stored values are trimmed the same way as the checked ones, so storage matches what
        ' Check_Validity accepted.
        Settings.Key_Code_Client = txt_Key_Code.Text.Trim
        Settings.Key_Code_Client_Name = txt_Client_Name.Text.Trim
        Settings.Key_Code_Client_Contact_Email = txt_Contact_Email.Text.Trim
        Dim Message As String = ""
        If Utility.Configuration.Settings.Save(Settings, Message) Then
            ' OK tells the caller that a valid licence was stored.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            ' On a failed save the form stays open and shows the reason from Save.
            MsgBox(Message, MsgBoxStyle.Exclamation, My.Resources.Title_License_Invalid)
        End If
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
