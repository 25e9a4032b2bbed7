''' <summary>
''' Shows the connector's stored settings in three controls, keeps track of unsaved edits and writes
''' them back through Settings.Save. On load, Configure fills the controls from Settings.Read and
''' only then attaches the change handlers, so filling them in does not count as an edit. Edits and
''' saves both end in Update_Change_State, which sets the pending-changes label and keeps the
''' changed flag on while the stored settings are not marked configured. Closing the form asks
''' before discarding pending changes and returns OK when any save succeeded during the session.
''' </summary>
Public Class Configuration

    Private m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' True while the form holds edits that have not been saved; Update_Change_State also forces it
    ''' on while the settings are not marked configured.
    ''' </summary>
    Dim m_Configuration_Changed As Boolean = False
    ''' <summary>
    ''' Set by the first successful save and never cleared, so the dialog result can be OK even when
    ''' later edits are discarded.
    ''' </summary>
    Dim m_Configuration_Changes_Saved As Boolean = False
    Private Sub This_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Configure()
    End Sub

    Private Sub Configuration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If m_Configuration_Changed Then
            ' Answering No cancels the close and keeps the form open with its edits.
            If MsgBox(My.Resources.Message_Discard_Changes, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, My.Resources.Title_Discard_Changes) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If

        ' The result reports whether any save succeeded, not whether the latest edits were saved.
        If m_Configuration_Changes_Saved Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub Toolbar_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolbar_Save.Click
        ' Save returns True only after the settings were written, so a failed save leaves the form
        ' marked as changed.
        m_Configuration_Changed = Not Save()
        Update_Change_State()
    End Sub

    Private Sub Toolbar_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub

    Private Sub Configuration_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Field_List_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Configure()
        Try
            Toolbar_Save.Text = My.Resources.UI_Button_Save
            Toolbar_Close.Text = My.Resources.UI_Button_Close
            lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending
            ' Read sets this checkbox again from the loaded settings, and neither value marks the
            ' form changed because no handlers are attached yet.
            chk_Robust_Logging.Checked = My.Settings.Robust_Logging
            ' A failed read starts the form as changed; if Settings.Read itself throws, the catch
            ' below is reached and no handlers are attached.
            m_Configuration_Changed = Not Read()

            Add_Handlers()
            Update_Change_State()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Add_Handlers()
        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed
        AddHandler chk_Call_Service.CheckedChanged, AddressOf Configuration_Changed
        AddHandler tb_Upload_Folder.TextChanged, AddressOf Configuration_Changed
    End Sub

    Private Function Browse_For_Folder(ByVal orig_Path As String) As String

        With Me.Folder_Browser_Dialog
            .SelectedPath = orig_Path
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Browse_For_Folder = .SelectedPath
            Else
                Browse_For_Folder = orig_Path
            End If
        End With

    End Function

    Private Function Read() As Boolean

        m_Configuration = Settings.Read("")
        Dim success As Boolean = True

        Try
            With m_Configuration
                chk_Call_Service.Checked = .Call_Service
                chk_Robust_Logging.Checked = .Robust_Logging
                tb_Upload_Folder.Text = .Source_Folder
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            success = False
        End Try

        Return success

    End Function

    Private Function Save() As Boolean

        Save = True
        Try
            With m_Configuration
                .Configured = True
                .Call_Service = chk_Call_Service.Checked
                .Source_Folder = tb_Upload_Folder.Text
                .Robust_Logging = chk_Robust_Logging.Checked
            End With
            Dim Error_Message As String = ""
            ' Turns the failure flag and its message into an exception so that the one catch block
            ' shows the message and makes Save return False.
            If Not Settings.Save(m_Configuration, Error_Message) Then Throw New Exception(Error_Message)

            ' Set flag to indicate configuration changes have been saved.
            m_Configuration_Changes_Saved = True
        Catch ex As Exception
            MsgBox(ex.Message)
            Save = False
        End Try

    End Function

    Private Sub Update_Change_State()
        Dim configuration_problem As String = ""

        ' Example: freshly created settings with Configured False show the pending-changes text
        ' followed by the not-configured message in red, even before any edit.
        If Not m_Configuration.Configured Then
            configuration_problem = My.Resources.Message_Connector_Not_Configured
        End If

        With Me.lbl_Change_State
            If m_Configuration_Changed Or configuration_problem.Length > 0 Then
                ' Forcing the flag on makes closing ask about discarding changes until a save has
                ' marked the settings as configured.
                m_Configuration_Changed = True
                .Text = My.Resources.UI_Message_Changes_Pending & configuration_problem
                .ForeColor = System.Drawing.Color.Red
            Else
                .Text = My.Resources.UI_Message_No_Changes_Pending
                .ForeColor = System.Drawing.Color.Black
            End If
        End With

    End Sub

    Private Sub btn_Browse_UploadFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse_UploadFolder.Click
        ' A chosen folder changes the text box, and its TextChanged handler marks the form as
        ' changed; cancelling the dialog puts back the original path.
        tb_Upload_Folder.Text = Browse_For_Folder(tb_Upload_Folder.Text)
    End Sub

End Class
