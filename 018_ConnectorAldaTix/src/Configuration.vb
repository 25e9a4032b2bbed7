Imports belneDor_Core
Imports belneDor_Core.Utility

Public Class Configuration
    '   Configuration data structure.
    Private m_Configuration As Settings.Configuration_Data

    '   Set to true when configuration values have been altered.
    Private m_Configuration_Changed As Boolean = False

    '   Set to true when configuration changes have been saved.
    Private m_Configuration_Changes_Saved As Boolean = False

    Private Sub This_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Configure()
    End Sub

    Private Sub Configuration_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Answering No cancels the close so the pending edits stay on screen.
        If m_Configuration_Changed Then
            If MsgBox(My.Resources.Message_Discard_Changes, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, My.Resources.Title_Discard_Changes) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
        ' The result is OK if any save succeeded while the form was open, even if later edits are
        ' discarded. This lets the caller reload after a save.
        If m_Configuration_Changes_Saved Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Save returns False on failure, so the changed flag stays True and the label stays red.
    ''' </summary>
    Private Sub Toolbar_Save_Click(sender As Object, e As EventArgs) Handles Toolbar_Save.Click
        '   If the save was successful set the configuration changed flag to false
        m_Configuration_Changed = Not Save()
        Call Update_Change_State()
    End Sub

    Private Sub Toolbar_Close_Click(sender As Object, e As EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_Browse_Output_Folder_Click(sender As Object, e As EventArgs) Handles btn_Browse_Output_Folder.Click
        Call Browse_For_Folder()
    End Sub

    ''' <summary>
    ''' Shared by every text box, check box and the date picker.
    ''' </summary>
    Private Sub Configuration_Changed(sender As Object, e As EventArgs)
        m_Configuration_Changed = True
        Call Update_Change_State()
    End Sub

    Private Sub Field_List_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        m_Configuration_Changed = True
        Call Update_Change_State()
    End Sub

    Private Sub Configure()
        '   Purpose     :   Setup the form.

        Try
            '   Set the text.
            Toolbar_Save.Text = My.Resources.UI_Button_Save
            Toolbar_Close.Text = My.Resources.UI_Button_Close
            lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending
            lbl_Service_URI.Text = My.Resources.UI_Service_URI
            lbl_Customer_Key.Text = My.Resources.UI_Customer_Key
            lbl_Username.Text = My.Resources.UI_Username
            lbl_Password.Text = My.Resources.UI_Password
            lbl_Last_Run_Date.Text = My.Resources.UI_Last_Run_Date
            lbl_Name_Output_Set.Text = My.Resources.UI_Name_Output_Set
            lbl_Name_Output_Row.Text = My.Resources.UI_Name_Output_Row
            lbl_Output_Folder.Text = My.Resources.UI_Output_Folder
            lbl_Output_File_Name.Text = My.Resources.UI_Output_File_Name
            data_Call_Service.Text = My.Resources.UI_Call_Service
            data_Robust_Logging.Text = My.Resources.UI_Robust_Logging
            Tab_01.Text = My.Resources.UI_Configuration_Tab_Service
            Tab_02.Text = My.Resources.UI_Configuration_Tab_Return
            lbl_SOAP_Response_Source_Data_Table_Name.Text = My.Resources.UI_SOAP_Response_Source_Data_Table_Name
            lbl_SOAP_Request_Template.Text = My.Resources.UI_SOAP_Request_Template

            ' The column is looked up by its designer name. Renaming the column leaves this
            ' Nothing, and the failure ends up in Configure's message box.
            Dim _dc_Data_Type As DataGridViewComboBoxColumn = Field_List.Columns.Item("dc_Data_Type")
            _dc_Data_Type.DisplayMember = "Title"
            _dc_Data_Type.ValueMember = "Value"
            ' DisplayMember and ValueMember are set before DataSource so the list binds with the
            ' right members. Stored Data_Type values must match a Value in this list, or the grid
            ' raises DataError.
            _dc_Data_Type.DataSource = belneDor_Core.Utility.Convert.Conversions_Data_Types

            Dim _dc_Conversion As DataGridViewComboBoxColumn = Field_List.Columns.Item("dc_Conversion")
            _dc_Conversion.DisplayMember = "Title"
            _dc_Conversion.ValueMember = "Value"
            _dc_Conversion.DataSource = belneDor_Core.Utility.Convert.Conversions

            '   Read the existing configuration.
            '   Set m_Configuration_Changed to the opposite of the return value as the read process
            '   updates the form and triggers the change event, so by setting m_Configuration_Changed
            '   as described it brings this into sync.
            m_Configuration_Changed = Not Read()

            '   Set the event handlers.
            Call Add_Handlers()

            '   Update change state.
            Call Update_Change_State()

        Catch ex As Exception
            ' On failure the form stays open in a partly set-up state.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called only after Read has filled the controls, so loading the stored values raises no
    ''' change events. Attaching these handlers earlier would mark every freshly opened form as
    ''' having pending changes.
    ''' </summary>
    Private Sub Add_Handlers()
        '   Purpose     :   Set the event handlers.

        '   Text boxes.
        AddHandler data_Service_URI.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Customer_Key.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Password.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Username.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Output_Folder.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Output_File_Name.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Name_Output_Set.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Name_Output_Row.TextChanged, AddressOf Configuration_Changed
        AddHandler data_SOAP_Response_Source_Data_Table_Name.TextChanged, AddressOf Configuration_Changed
        AddHandler data_SOAP_Request_Template.TextChanged, AddressOf Configuration_Changed

        '   Checkboxes.
        AddHandler data_Call_Service.CheckedChanged, AddressOf Configuration_Changed
        AddHandler data_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed

        '   Dates.
        AddHandler data_Last_Run_Date.ValueChanged, AddressOf Configuration_Changed

        '   Grids.
        AddHandler Field_List.CellValueChanged, AddressOf Field_List_CellValueChanged

    End Sub

    Private Sub Browse_For_Folder()
        '   Purpose :   Starts the folder browser process.

        Dim _Browse_For_Folder As FolderBrowserDialog = Folder_Browser_Dialog

        ' Cancelling the dialog leaves the folder text unchanged. Choosing a folder changes the
        ' text, which raises TextChanged and marks a pending change.
        With _Browse_For_Folder

            '   Set the selected path to the existing output path.
            .SelectedPath = data_Output_Folder.Text

            '   Display the folder select dialog.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                '   If the user clicks the choose button, then update the
                '   output folder text box to show the new path.
                data_Output_Folder.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' m_Configuration is assigned before the Try, so a failure in Settings.Read is not caught here
    ''' but by Configure.
    ''' </summary>
    Private Function Read() As Boolean
        '   Returns :   True    =   Success.
        '           :   False   =   Failure.

        '   Read the current configuration settings.
        m_Configuration = Settings.Read("")

        Read = True

        Try
            ' Any exception while filling the controls makes Read return False. Controls filled
            ' before the failure keep their new values.
            With m_Configuration

                '   Set the values here in the form.
                data_Service_URI.Text = .Service_URI
                data_Customer_Key.Text = .Customer_Key
                data_Username.Text = .Username
                data_Password.Text = .Password
                ' A stored date outside the picker's MinDate to MaxDate range throws here, and the
                ' read is reported as failed.
                data_Last_Run_Date.Value = .Last_Run_Date
                data_Output_Folder.Text = .Output_Folder
                data_Output_File_Name.Text = .Output_File_Name
                data_Name_Output_Set.Text = .Name_Output_Set
                data_Name_Output_Row.Text = .Name_Output_Row
                data_Call_Service.Checked = .Call_Service
                data_Robust_Logging.Checked = .Robust_Logging
                data_SOAP_Response_Source_Data_Table_Name.Text = .SOAP_Response_Source_Data_Table_Name
                data_SOAP_Request_Template.Text = .SOAP_Request_XML

                '   Field list.
                Field_List.DataSource = belneDor_Core.Utility.XML.Create_Data_Table_From_XML_String(.Field_Definition_XML, "Field")

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            Read = False
        End Try
    End Function

    Private Function Save() As Boolean
        '   Purpose :   Save changes to the configuration.
        '   Returns :   True    =   Save completed successfully.
        '           :   False   =   There was a problem with the save.

        Dim _OK As Boolean = True

        ' Field_List.EndEdit commits a cell still being edited before the grid is turned into XML;
        ' without it the last edit would be lost. The saved flag is set only after Settings.Save
        ' returns, so a failed save leaves it as it was.
        Try
            '   For readbility, brevity.
            With m_Configuration
                '   As this is the save method we assume that the configuration
                '   values are correct on the form and set the configuration
                '   as .Configured = True.
                .Configured = True

                '   Add configuration data from the form into the configuration
                '   data structure.
                .Service_URI = data_Service_URI.Text.Trim
                ' The customer key, username and password are stored untrimmed, so leading or
                ' trailing spaces are kept as part of the value.
                .Customer_Key = data_Customer_Key.Text
                .Username = data_Username.Text
                .Password = data_Password.Text
                .Last_Run_Date = data_Last_Run_Date.Value
                .Output_Folder = data_Output_Folder.Text.Trim
                .Output_File_Name = data_Output_File_Name.Text.Trim
                .Name_Output_Set = data_Name_Output_Set.Text.Trim
                .Name_Output_Row = data_Name_Output_Row.Text.Trim
                .Call_Service = data_Call_Service.Checked
                .Robust_Logging = data_Robust_Logging.Checked
                .SOAP_Response_Source_Data_Table_Name = data_SOAP_Response_Source_Data_Table_Name.Text.Trim
                ' Blank lines or spaces before or after the request template are removed on save.
                .SOAP_Request_XML = data_SOAP_Request_Template.Text.Trim

                '   Save data from grid.
                Field_List.EndEdit()
                '   Need to specific header("Fields") and row("Field").
                .Field_Definition_XML = XML.Create_XML_String_From_Data_Table(CType(Field_List.DataSource, DataTable).Copy, "Fields", "Field")

                '   Save the configuration to permenant storage.
                Dim Error_Message As String = ""
                If Not Settings.Save(m_Configuration, Error_Message) Then Throw New Exception(Error_Message)

                '   Set the configuration changes saved flag to true.
                m_Configuration_Changes_Saved = True

            End With

        Catch ex As Exception
            MsgBox(ex.Message)

            _OK = False
        End Try

        Save = _OK
    End Function

    ''' <summary>
    ''' When the connector is not configured, this forces m_Configuration_Changed to True even with
    ''' no edits. The label stays red and closing asks to discard until a save succeeds.
    ''' </summary>
    Private Sub Update_Change_State()
        '   Purpose :   Update the display of the current number of pending changes to the config.

        Dim _No_Configuration As String

        '   Message if there is no configuration.
        _No_Configuration = My.Resources.Message_Connector_Not_Configured

        With m_Configuration
            '   If there is a configuration, then clear the warning message.
            If .Configured Then _No_Configuration = ""
        End With

        With lbl_Change_State

            '   If changes have been made or the connector has not been configured.
            If m_Configuration_Changed Or _No_Configuration.Length > 0 Then
                '   Set the configuration changes flag to true if there
                '   are changes pending or if there is no configuration
                '   plus changes pending (same is true).
                m_Configuration_Changed = True
                '   Display message stating that there are changes waiting
                '   to be saved.
                .Text = My.Resources.UI_Message_Changes_Pending + _No_Configuration

                '   Set text colour to red.
                .ForeColor = Color.Red
            Else
                '   If there are no changes then let the user know this
                .Text = My.Resources.UI_Message_No_Changes_Pending
                .ForeColor = Color.Black
            End If
        End With
    End Sub
End Class
