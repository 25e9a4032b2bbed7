' Shows the connector's stored settings in an editable form, tracks unsaved edits and writes them
' back through Settings. On load, Configure sets the captions from resources and fills the
' controls via Read. Only after that does it attach the change handlers, so filling the fields
' does not count as an edit. Those handlers, Save and Update_Change_State share the dirty flag,
' which drives the red or black status label and the discard prompt on close. A separate saved
' flag decides the DialogResult the caller receives.
Imports System.Windows.Forms
Imports System.Drawing

Imports System.IO.File

Imports System.Xml.Serialization

Public Class Configuration

    Private m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Dirty flag: set by the change handlers, cleared only when Save returns True, and forced True
    ''' by Update_Change_State while the configuration is not yet marked Configured.
    ''' </summary>
    Private m_Configuration_Changed As Boolean = False
    ''' <summary>
    ''' Never reset once set, so the form returns OK whenever any save succeeded during its
    ''' lifetime, even if later edits were discarded.
    ''' </summary>
    Private m_Configuration_Changes_Saved As Boolean = False

    'Form Event Handlers
    Private Sub This_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Configure()
    End Sub

    Private Sub Configuration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_Configuration_Changed = True Then
            ' Answering No cancels the close so the user can keep editing; Yes lets the form close
            ' without saving.
            If MsgBox(My.Resources.Message_Discard_Changes, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, My.Resources.Title_Discard_Changes) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If

        ' The result reflects whether anything was saved, not whether edits are still pending.
        If m_Configuration_Changes_Saved = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub Toolbar_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbar_Save.Click
        ' Save returns True on success, so a failed save leaves the form dirty.
        m_Configuration_Changed = Not Save()

        Call Update_Change_State()
    End Sub

    Private Sub Toolbar_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_Browse_Output_Folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse_Output_Folder.Click
        data_Output_Folder.Text = Browse_For_Folder(data_Output_Folder.Text)
    End Sub

    Private Sub btn_Browse_Upload_Folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse_UploadFolder.Click
        tb_Upload_Folder.Text = Browse_For_Folder(tb_Upload_Folder.Text)
    End Sub

    Private Sub Configuration_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_Configuration_Changed = True
        Call Update_Change_State()
    End Sub
    Private Sub Field_List_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        m_Configuration_Changed = True
        Call Update_Change_State()
    End Sub

    'Form Management Routines
    Private Sub Configure()
        Try
            Me.Toolbar_Save.Text = My.Resources.UI_Button_Save
            Me.Toolbar_Close.Text = My.Resources.UI_Button_Close
            Me.lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending

            Me.lbl_Service_URI.Text = My.Resources.UI_Service_URI
            Me.lbl_Username.Text = My.Resources.UI_Username
            Me.lbl_Password.Text = My.Resources.UI_Password
            Me.lbl_Output_Folder.Text = My.Resources.UI_Output_Folder

            ' Read, called below, overwrites this with the value from the stored configuration.
            Me.chk_Robust_Logging.Checked = My.Settings.Robust_Logging

            ' If Read fails, its message has already been shown and the form starts out dirty.
            m_Configuration_Changed = Not Read()
            ' Must follow Read; attaching handlers earlier would mark the freshly loaded values as
            ' edits.
            Add_Handlers()
            Update_Change_State()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Add_Handlers()
        AddHandler data_Service_URI.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Password.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Username.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Output_Folder.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Upload_Folder.TextChanged, AddressOf Configuration_Changed
        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed
        AddHandler tb_Company.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Last_TransactionID.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_UserID.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_UserID.TextChanged, AddressOf Configuration_Changed
    End Sub

    Private Function Browse_For_Folder(ByVal orig_Path As String) As String
        With Folder_Browser_Dialog
            .SelectedPath = orig_Path
            ' A cancelled dialog returns the original path unchanged.
            If .ShowDialog() = DialogResult.OK Then
                Return .SelectedPath
            Else
                Return orig_Path
            End If
        End With
    End Function

    Private Function Read() As Boolean
        ' This call sits outside the Try, so an exception here reaches the Catch in Configure
        ' instead of making Read return False.
        m_Configuration = Settings.Read("")
        Read = True
        Try
            With m_Configuration
                Me.data_Service_URI.Text = .Service_URI
                Me.data_Username.Text = .Username
                Me.data_Password.Text = .Password
                Me.data_Output_Folder.Text = .Output_Folder
                Me.chk_Robust_Logging.Checked = .Robust_Logging
                Me.tb_Company.Text = .Company
                Me.tb_Upload_Folder.Text = .Upload_Folder
                Me.tb_UserID.Text = .User_Reference_ID
                Me.tb_Last_TransactionID.Text = .Last_Transaction_ID

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            Read = False
        End Try

    End Function

    Private Function Save() As Boolean
        Save = True
        Try
            With m_Configuration
                ' Set before the save attempt, so it stays True in memory even if the save fails,
                ' and it clears the not-configured warning in Update_Change_State.
                .Configured = True

                ' The URI, output folder and company are trimmed; the credentials, upload folder
                ' and IDs are stored exactly as typed.
                .Service_URI = Me.data_Service_URI.Text.Trim
                .Username = Me.data_Username.Text
                .Password = Me.data_Password.Text
                .Output_Folder = Me.data_Output_Folder.Text.Trim

                .Call_Service = True

                .Robust_Logging = Me.chk_Robust_Logging.Checked
                .Company = Me.tb_Company.Text.Trim
                .Upload_Folder = Me.tb_Upload_Folder.Text
                .Last_Transaction_ID = Me.tb_Last_TransactionID.Text
                .User_Reference_ID = Me.tb_UserID.Text

                Dim Error_Message As String = ""
                ' Settings.Save reports failure through the ByRef message, which is turned into an
                ' exception so the Catch shows it and returns False.
                If Not Settings.Save(m_Configuration, Error_Message) Then Throw New Exception(Error_Message)
                m_Configuration_Changes_Saved = True
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            Save = False
        End Try
    End Function

    Private Sub Update_Change_State()
        Dim msg As String
        msg = My.Resources.Message_Connector_Not_Configured
        ' For example, with Configured False, msg holds the not-configured text, so the label
        ' turns red even with no edits, and the flag is forced True. Closing then prompts until a
        ' save succeeds.
        If m_Configuration.Configured = True Then
            msg = ""
        End If

        With Me.lbl_Change_State
            If m_Configuration_Changed = True Or msg.Length > 0 Then
                ' Keeps the flag in line with the label, so the close prompt appears whenever the
                ' label shows pending changes.
                m_Configuration_Changed = True
                .Text = My.Resources.UI_Message_Changes_Pending & msg
                .ForeColor = Color.Red
            Else
                .Text = My.Resources.UI_Message_No_Changes_Pending
                .ForeColor = Color.Black
            End If
        End With
    End Sub
End Class
