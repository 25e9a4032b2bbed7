''' <summary>
''' Edits the connector's stored settings in a dialog. On load it sets captions from resources,
''' copies the stored configuration into the controls and only then attaches change handlers, so
''' filling the fields does not count as an edit. Each edit sets a changed flag and refreshes the
''' status label. Save copies the controls back into the held configuration and clears the flag only
''' when the write succeeds. Closing with pending changes asks for confirmation, and the caller
''' receives OK only if some save succeeded while the dialog was open.
''' </summary>
Public Class Configuration

    Private m_Configuration As Settings.Configuration_Data

    Private m_Configuration_Changed As Boolean = False
    ''' <summary>
    ''' Set by a successful save and never reset, so later unsaved edits do not undo it.
    ''' </summary>
    Private m_Configuration_Changes_Saved As Boolean = False

    Private Sub This_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Configure()
    End Sub

    Private Sub Configuration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (m_Configuration_Changed) Then
            If (MsgBox(My.Resources.Message_Discard_Changes, MsgBoxStyle.YesNo _
                Or MsgBoxStyle.Exclamation, My.Resources.Title_Discard_Changes _
            ) = MsgBoxResult.No) Then
                e.Cancel = True
            End If
        End If

        ' The result reflects whether any save succeeded during this session, not whether the
        ' latest edits were saved.
        If (m_Configuration_Changes_Saved) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub Toolbar_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbar_Save.Click
        ' Save returns False on failure, so the changed flag stays set and the label keeps showing
        ' pending changes.
        m_Configuration_Changed = Not Save()
        Update_Change_State()
    End Sub

    Private Sub Toolbar_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_Browse_Output_Folder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Browse_Output_Folder.Click
        ' If the folder dialog is cancelled, the original path comes back unchanged.
        data_Output_Folder.Text = Browse_For_Folder(data_Output_Folder.Text)
    End Sub

    Private Sub Configuration_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Field_List_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Configure()
        Try
            Toolbar_Save.Text = My.Resources.UI_Button_Save
            Toolbar_Close.Text = My.Resources.UI_Button_Close
            lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending

            lbl_Service_URI.Text = My.Resources.UI_Service_URI
            lbl_Username.Text = My.Resources.UI_Username
            lbl_Password.Text = My.Resources.UI_Password
            lbl_Output_Folder.Text = My.Resources.UI_Output_Folder
            ' This value is overwritten by Read below with the stored configuration's value.
            chk_Robust_Logging.Checked = My.Settings.Robust_Logging

            ' Read runs before Add_Handlers so that filling the controls does not mark the form
            ' changed; a failed read leaves it marked changed.
            m_Configuration_Changed = Not Read()
            Add_Handlers()
            Update_Change_State()

        Catch e As Exception
            MsgBox(e.Message)
        End Try
    End Sub

    Private Sub Add_Handlers()
        ' Handler to display if the current configuration differs from the saved configuration.
        AddHandler data_Service_URI.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Password.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Username.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Output_Folder.TextChanged, AddressOf Configuration_Changed
        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed
        AddHandler tb_Company.TextChanged, AddressOf Configuration_Changed
    End Sub

    Private Function Browse_For_Folder(ByVal orig_Path As String) As String
        With (Folder_Browser_Dialog)
            .SelectedPath = orig_Path
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Return .SelectedPath
            End If
        End With
        Return orig_Path
    End Function

    Private Function Read() As Boolean
        m_Configuration = Settings.Read("")

        ' Returns False only when copying into the controls throws; an exception from
        ' Settings.Read reaches the catch in Configure instead.
        Read = True
        Try
            With (m_Configuration)
                data_Service_URI.Text = .Service_URI
                data_Username.Text = .Username
                data_Password.Text = .Password
                data_Output_Folder.Text = .Output_Folder
                chk_Robust_Logging.Checked = .Robust_Logging
                tb_Company.Text = .Company

            End With
        Catch e As Exception
            MsgBox(e.Message)
            Read = False
        End Try

    End Function

    Private Function Save() As Boolean
        Save = True
        Try
            With m_Configuration
                .Configured = True
                ' The URI, folder and company are trimmed, while the username and password are
                ' kept exactly as typed.
                .Service_URI = data_Service_URI.Text.Trim
                .Username = data_Username.Text
                .Password = data_Password.Text
                .Output_Folder = data_Output_Folder.Text.Trim
                .Call_Service = True
                .Robust_Logging = chk_Robust_Logging.Checked
                .Company = tb_Company.Text.Trim
            End With

            Dim Error_Message As String = ""
            ' Settings.Save reports failure through its return value and message argument; turning
            ' that into an exception lets one catch show the message and return False.
            If Not Settings.Save(m_Configuration, Error_Message) Then Throw New Exception(Error_Message)
            m_Configuration_Changes_Saved = True

        Catch e As Exception
            MsgBox(e.Message)
            Save = False
        End Try
    End Function

    Private Sub Update_Change_State()
        ' This suffix is added to the status text until a save has marked the configuration as
        ' configured.
        Dim newConfiguration As String = My.Resources.Message_Connector_Not_Configured
        If (m_Configuration.Configured) Then
            newConfiguration = ""
        End If

        With (lbl_Change_State)
            ' An unconfigured connector forces the changed flag on, so on first use, closing
            ' without edits still asks whether to discard changes.
            If (m_Configuration_Changed Or newConfiguration.Length > 0) Then
                m_Configuration_Changed = True
                .Text = My.Resources.UI_Message_Changes_Pending & newConfiguration
                .ForeColor = Color.Red
            Else
                .Text = My.Resources.UI_Message_No_Changes_Pending
                .ForeColor = Color.Black
            End If
        End With
    End Sub

End Class
