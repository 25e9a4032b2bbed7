''' <summary>
''' A settings form that loads a Settings.Configuration_Data record into two checkboxes and two
''' folder text boxes, tracks edits, and writes the record back through Settings.Save. On load,
''' Configure fills the controls via Read and only then attaches the change handlers, so the initial
''' fill does not count as an edit. Each edit sets the shared dirty flag and Update_Change_State
''' repaints the status label, treating an unconfigured connector as pending too. On closing, the
''' user is asked before unsaved edits are discarded, and the dialog result reports whether any save
''' succeeded.
''' </summary>
Public Class Configuration

    Private m_Configuration As Settings.Configuration_Data
    Private m_Configuration_Changed As Boolean = False
    Private m_Configuration_Changes_Saved As Boolean = False

    Private Sub This_Load(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs
            ) Handles MyBase.Load
        Configure()
    End Sub

    Private Sub Configuration_FormClosing(
            sender As System.Object,
            e As System.Windows.Forms.FormClosingEventArgs
            ) Handles MyBase.FormClosing
        ' Answering No cancels the close and keeps the form open with its edits intact.
        If m_Configuration_Changed Then
            If MsgBox(
                    My.Resources.Message_Discard_Changes,
                    MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo,
                    My.Resources.Title_Discard_Changes
                    ) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
        ' The result reflects any successful save during this session, even if later edits were
        ' then discarded.
        If m_Configuration_Changes_Saved Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub Toolbar_Save_Click(sender As System.Object, e As System.EventArgs) Handles Toolbar_Save.Click
        ' Save returns False on failure, so a failed save leaves the form marked as changed.
        m_Configuration_Changed = Not Save()
        Update_Change_State()
    End Sub

    Private Sub Toolbar_Close_Click(sender As System.Object, e As System.EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub

    Private Sub Configuration_Changed(sender As Object, e As System.EventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Field_List_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Configure()
        Try
            Toolbar_Save.Text = My.Resources.UI_Button_Save
            Toolbar_Close.Text = My.Resources.UI_Button_Close
            lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending

            chk_Robust_Logging.Checked = My.Settings.Robust_Logging

            ' A failed Read marks the form as changed, which also makes closing prompt before
            ' discarding.
            m_Configuration_Changed = (Not Read())
            ' Handlers are attached after Read so that filling the controls programmatically does
            ' not raise change events.
            Add_Handlers()
            Update_Change_State()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Add_Handlers()
        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed
        AddHandler chk_Call_Service.CheckedChanged, AddressOf Configuration_Changed
        AddHandler tb_Source_Folder.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Dest_Folder.TextChanged, AddressOf Configuration_Changed
    End Sub

    Private Function Browse_For_Folder(
                  ByVal orig_Path As String
                  ) As String
        Dim true_False As String
        With Folder_Browser_Dialog
            .SelectedPath = orig_Path
            ' Cancelling the dialog returns the original path, so the caller writes back the same
            ' text.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                true_False = .SelectedPath
            Else
                true_False = orig_Path
            End If
        End With
        Return true_False
    End Function

    Private Function Read() As Boolean
        With Me
            ' This call sits outside the Try, so an exception here escapes to Configure's handler
            ' rather than being reported by Read.
            .m_Configuration = Settings.Read("")
        End With
        Dim true_False As Boolean = True
        Try
            With m_Configuration
                chk_Call_Service.Checked = .Call_Service
                chk_Robust_Logging.Checked = .Robust_Logging
                tb_Source_Folder.Text = .Source_Folder
                tb_Dest_Folder.Text = .Dest_Folder

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            true_False = False
        End Try
        Return true_False
    End Function

    Private Function Save() As Boolean
        Dim true_False As Boolean = True
        Try
            With m_Configuration
                ' Marking the record configured before saving is what clears the not-configured
                ' note once the save succeeds.
                .Configured = True
                .Call_Service = chk_Call_Service.Checked
                .Source_Folder = tb_Source_Folder.Text
                .Dest_Folder = tb_Dest_Folder.Text
                .Robust_Logging = chk_Robust_Logging.Checked
            End With
            Dim Error_Message As String = ""
            ' A failed save is turned into an exception so the shared Catch shows the message and
            ' returns False.
            If Not Settings.Save(m_Configuration, Error_Message) Then Throw New Exception(Error_Message)
            m_Configuration_Changes_Saved = True
        Catch ex As Exception
            MsgBox(ex.Message)
            true_False = False
        End Try
        Return true_False
    End Function

    Private Sub Update_Change_State()
        Dim message As String = My.Resources.Message_Connector_Not_Configured
        If m_Configuration.Configured Then
            message = ""
        End If
        With lbl_Change_State
            ' For example, with Configured False and no edits, message is non-empty, so the flag
            ' is forced True and the label shows the pending text plus the not-configured note in
            ' red.
            If m_Configuration_Changed Or (message.Length > 0) Then
                ' Forcing the flag means closing an unconfigured form always asks before
                ' discarding.
                m_Configuration_Changed = True
                .Text = My.Resources.UI_Message_Changes_Pending & message
                .ForeColor = Color.Red
            Else
                .Text = My.Resources.UI_Message_No_Changes_Pending
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub btn_Browse_SourceFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse_SourceFolder.Click
        tb_Source_Folder.Text = Browse_For_Folder(tb_Source_Folder.Text)
    End Sub

    Private Sub btn_Browse_Destolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse_DestFolder.Click
        tb_Dest_Folder.Text = Browse_For_Folder(tb_Dest_Folder.Text)
    End Sub
End Class
