''' <summary>
''' A settings form that loads the connector's configuration record into its text boxes and check
''' boxes, tracks edits, and writes the values back through Settings.Save. On load, Configure sets
''' the captions, fills the controls through Read and only then attaches the change handlers. Every
''' later edit sets one shared dirty flag and refreshes the status label. A successful save clears
''' the flag. Closing asks before discarding pending changes, and the dialog result reports whether
''' any save succeeded.
''' </summary>
Public Class Configuration
    ''' <summary>
    ''' Record filled by Read and changed in place by Save, so any member the form never touches is
    ''' passed back to Settings.Save as it was read.
    ''' </summary>
    Private m_Configuration As Settings.Configuration_Data
    Private m_Configuration_Changed As Boolean = False
    Private m_Configuration_Changes_Saved As Boolean = False

    Private Sub This_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Configure()
    End Sub

    Private Sub Configuration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a dirty form prompts, and answering No cancels the close.
        If m_Configuration_Changed Then
            If MsgBox(My.Resources.Message_Discard_Changes, _
                      vbYesNo Or vbQuestion Or vbCritical, _
                      My.Resources.Title_Discard_Changes) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
        ' OK means a save succeeded at some point in this session, not that the latest edits were
        ' saved. For example, save, edit again, then discard: the caller still gets OK.
        If m_Configuration_Changes_Saved Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub Toolbar_Save_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles Toolbar_Save.Click
        ' Save returns False on failure, so the form stays dirty and the label stays red.
        m_Configuration_Changed = Not Save()
        Update_Change_State()
    End Sub

    Private Sub Toolbar_Close_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_Browse_Output_Folder_Click(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) Handles btn_Browse_Output_Folder.Click
        ' If the dialog is cancelled, the current path is kept unchanged.
        data_Output_Folder.Text = Browse_For_Folder(data_Output_Folder.Text)
    End Sub

    ''' <summary>
    ''' Shared handler that Add_Handlers attaches to every text and check box change.
    ''' </summary>
    Private Sub Configuration_Changed(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Field_List_CellValueChanged(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Configure()
        Try
            Toolbar_Save.Text = My.Resources.UI_Button_Save
            Toolbar_Close.Text = My.Resources.UI_Button_Close
            lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending

            lbl_Unit_Service_URI.Text = My.Resources.UI_Service_URI
            lbl_Username.Text = My.Resources.UI_Username
            lbl_Password.Text = My.Resources.UI_Password
            lbl_Output_Folder.Text = My.Resources.UI_Output_Folder

            ' Read overwrites this box with the record's own value a few lines later.
            chk_Robust_Logging.Checked = My.Settings.Robust_Logging

            ' A failed read leaves the form marked dirty from the start.
            m_Configuration_Changed = Not Read()

            ' Handlers are attached after Read, so filling the controls does not count as an edit.
            Add_Handlers()

            Update_Change_State()
        Catch ex As Exception
            ' An exception before Add_Handlers leaves the form without change tracking.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Add_Handlers()
        AddHandler Unit_Service_URI.TextChanged, AddressOf Configuration_Changed
        AddHandler Unit_Interval_Service_URI.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Password.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Username.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Output_Folder.TextChanged, AddressOf Configuration_Changed
        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed
        AddHandler tb_Company.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Account_Number.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Authentication_URI.TextChanged, AddressOf Configuration_Changed
        AddHandler chk_Interval_Enabled.CheckedChanged, AddressOf Configuration_Changed
        AddHandler chk_Unit_Enabled.CheckedChanged, AddressOf Configuration_Changed
    End Sub

    Private Function Browse_For_Folder(ByVal orig_Path As String) As String
        With Folder_Browser_Dialog
            .SelectedPath = orig_Path
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Return .SelectedPath
            Else
                Return orig_Path
            End If
        End With
    End Function

    Private Function Read() As Boolean
        m_Configuration = Settings.Read("")

        ' Read starts as True and only the Catch sets it to False. Controls filled before the
        ' failure keep their new values.
        Read = True
        With m_Configuration
            Try
                Unit_Service_URI.Text = .Service_Unit_URI
                Unit_Interval_Service_URI.Text = .Service_Unit_Interval_URI
                data_Username.Text = .Username
                data_Password.Text = .Password
                data_Output_Folder.Text = .Output_Folder
                chk_Robust_Logging.Checked = .Robust_Logging

                tb_Company.Text = .Company
                tb_Authentication_URI.Text = .Authentication_URI
                tb_Account_Number.Text = .Account_Number

                chk_Unit_Enabled.Checked = .unit_Enabled
                chk_Interval_Enabled.Checked = .interval_Enabled

            Catch ex As Exception
                MsgBox(ex.Message)
                Read = False
            End Try
        End With
    End Function

    Private Function Save() As Boolean
        Save = True
        With m_Configuration
            Try
                ' Setting Configured clears the not-configured warning in Update_Change_State, and
                ' Call_Service is always switched on by any save.
                .Configured = True
                ' The URIs, output folder and company are trimmed. The username, password, account
                ' number and authentication URI are stored exactly as typed.
                .Service_Unit_URI = Unit_Service_URI.Text.Trim
                .Service_Unit_Interval_URI = Unit_Interval_Service_URI.Text.Trim
                .Username = data_Username.Text
                .Password = data_Password.Text
                .Output_Folder = data_Output_Folder.Text.Trim
                .Call_Service = True

                .Robust_Logging = chk_Robust_Logging.Checked

                .Company = tb_Company.Text.Trim
                .Account_Number = tb_Account_Number.Text
                .Authentication_URI = tb_Authentication_URI.Text

                .unit_Enabled = chk_Unit_Enabled.Checked
                .interval_Enabled = chk_Interval_Enabled.Checked

                Dim Error_Message As String = ""
                ' A False result from Settings.Save is turned into an exception, so that one Catch
                ' shows the message, returns False and leaves m_Configuration_Changes_Saved
                ' unchanged.
                If Not Settings.Save(m_Configuration, Error_Message) Then Throw New Exception(Error_Message)
                m_Configuration_Changes_Saved = True

            Catch ex As Exception
                MsgBox(ex.Message)
                Save = False
            End Try
        End With
    End Function

    Private Sub Update_Change_State()
        Dim message As String

        message = My.Resources.Message_Connector_Not_Configured
        ' An empty message means the record is configured, and the dirty flag alone then decides
        ' the label.
        If m_Configuration.Configured Then
            message = ""
        End If

        With lbl_Change_State
            ' An unconfigured record forces the dirty state even with no edits. A fresh record
            ' with Configured False sets the flag, shows the pending text plus the warning in red,
            ' and makes closing ask to discard.
            If m_Configuration_Changed Or message.Length > 0 Then
                m_Configuration_Changed = True
                .Text = My.Resources.UI_Message_Changes_Pending & message
                .ForeColor = Color.Red
            Else
                .Text = My.Resources.UI_Message_No_Changes_Pending
                .ForeColor = Color.Black
            End If
        End With
    End Sub

End Class
