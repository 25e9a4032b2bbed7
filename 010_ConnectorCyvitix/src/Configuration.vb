''' <summary>
''' Edits the connector's settings in a dialog: on load, Configure sets the labels, Read copies the
''' stored Settings.Configuration_Data into the controls, and only then are change handlers
''' attached, so filling the form does not count as an edit. Any later edit sets
''' m_Configuration_Changed, and Update_Change_State redraws the status label from that flag and the
''' stored Configured value. Save copies the controls back into the same data object, builds the
''' paired folder and event-name lists, and writes it through Settings.Save. On closing, pending
''' changes raise a discard prompt, and the dialog result is OK when any save in this session
''' succeeded.
''' </summary>
Public Class Configuration

#Region " Private Members "

    ''' <summary>
    ''' Settings record loaded by Read and changed in place by Save; Update_Change_State reads its
    ''' Configured value, so Read has to run before the first state update.
    ''' </summary>
    Private m_Configuration As Settings.Configuration_Data

    ''' <summary>
    ''' True while the controls hold edits not yet written; Update_Change_State also forces it True
    ''' whenever the stored settings are not marked configured.
    ''' </summary>
    Private m_Configuration_Changed As Boolean = False
    ''' <summary>
    ''' Set once a save succeeds and never cleared, so a later failed save still leaves the dialog
    ''' result OK.
    ''' </summary>
    Private m_Configuration_Changes_Saved As Boolean = False

#End Region

#Region " Form Event Handlers "

    Private Sub This_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Configure()

    End Sub

    ''' <summary>
    ''' Runs on every close, including the one started by the toolbar Close button.
    ''' </summary>
    Private Sub Configuration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (Me.m_Configuration_Changed) Then
            ' Answering No cancels the close and keeps the form open; Yes lets it close and the
            ' unsaved edits are dropped.
            If MsgBox(My.Resources.Message_Discard_Changes, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, My.Resources.Title_Discard_Changes) = vbNo Then
                e.Cancel = True
            End If
        End If

        ' The result depends only on whether any save succeeded, not on the current edit state, so
        ' a successful save followed by discarded edits still reports OK to the caller.
        Dim Return_Value As DialogResult = DialogResult.Cancel
        If Me.m_Configuration_Changes_Saved Then
            Return_Value = DialogResult.OK
        End If
        Me.DialogResult = Return_Value

    End Sub

#End Region

#Region " Control Event Handlers "

    Private Sub Toolbar_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbar_Save.Click

        ' A successful Save clears the pending flag; a failed one leaves it set, because Save
        ' shows its own message and returns False.
        Me.m_Configuration_Changed = Not (Me.Save)
        Update_Change_State()

    End Sub

    Private Sub Toolbar_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbar_Close.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' When a different folder is chosen, the new text raises TextChanged, which marks the form as
    ''' changed through Configuration_Changed.
    ''' </summary>
    Private Sub btn_Browse_Output_Folder_Click(sender As System.Object, e As System.EventArgs) Handles btn_BrowseEventImport.Click
        Me.tb_EventImport.Text = Me.Browse_For_Folder(Me.tb_EventImport.Text)
    End Sub

    ''' <summary>
    ''' Shared target of every control handler attached by Add_Handlers.
    ''' </summary>
    Private Sub Configuration_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.m_Configuration_Changed = True
        Me.Update_Change_State()

    End Sub

    Private Sub Field_List_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Me.m_Configuration_Changed = True
        Me.Update_Change_State()

    End Sub

#End Region

#Region " Configuration "

    Private Sub Configure()

        Try

            Me.Toolbar_Save.Text = My.Resources.UI_Button_Save
            Me.Toolbar_Close.Text = My.Resources.UI_Button_Close

            Me.lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending

            Me.lbl_Service_URI.Text = My.Resources.UI_Service_URI
            Me.lbl_Username.Text = My.Resources.UI_Username
            Me.lbl_Password.Text = My.Resources.UI_Password
            Me.lbl_EventImport.Text = My.Resources.UI_Output_Folder
            ' This starting value comes from the application settings and is then overwritten by
            ' Read with the stored record's value.
            Me.chk_Robust_Logging.Checked = My.Settings.Robust_Logging


            ' A failed Read leaves the form marked as changed, so the status shows pending changes
            ' and closing asks before discarding.
            Me.m_Configuration_Changed = Not (Me.Read())

            ' Handlers are attached only after Read has filled the controls; attaching them
            ' earlier would flag the freshly loaded values as user edits.
            Add_Handlers()

            Update_Change_State()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Connects the editable fields to Configuration_Changed, so a typed change or a checkbox
    ''' toggle marks the settings as pending.
    ''' </summary>
    Private Sub Add_Handlers()

        AddHandler data_Service_URI.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Password.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Username.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_EventImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_JobImport.TextChanged, AddressOf Configuration_Changed

        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed

        AddHandler tb_JobActualImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Account.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Company.TextChanged, AddressOf Configuration_Changed

        AddHandler tb_EventImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_JobActualImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_JobImport.TextChanged, AddressOf Configuration_Changed

        AddHandler tb_LocationImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_OrderActualImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_OrderImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_PlaceImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_ResourceAllocationImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_ResourceCheckImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_ResourceImport.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_ResourceServiceImport.TextChanged, AddressOf Configuration_Changed

    End Sub

#End Region

#Region " Utility Functions "

    ''' <summary>
    ''' Opens the form's shared folder dialog with the current path preselected and returns the
    ''' chosen folder, or the original path when the dialog is dismissed, so cancelling leaves the
    ''' field's text as it was.
    ''' </summary>
    Private Function Browse_For_Folder(ByVal orig_Path As String) As String

        Dim Browse As FolderBrowserDialog = Me.Folder_Browser_Dialog
        Browse.SelectedPath = orig_Path

        If Browse.ShowDialog = Windows.Forms.DialogResult.OK Then
            Return Browse.SelectedPath
        Else
            Return orig_Path
        End If

    End Function

#End Region

#Region " Read / Save "

    ''' <summary>
    ''' Copies the stored settings into the controls and returns True; if copying throws, it shows
    ''' the exception text and returns False.
    ''' </summary>
    Private Function Read() As Boolean

        Dim Error_Message As String = ""
        Me.m_Configuration = Settings.Read(Error_Message)

        Read = True

        Try

            With Me.m_Configuration
                Me.data_Service_URI.Text = .Service_URI
                Me.data_Username.Text = .Username
                Me.data_Password.Text = .Password
                Me.tb_EventImport.Text = .Event_Import_Folder
                Me.tb_JobActualImport.Text = .Job_Actual_Import_Folder
                Me.tb_JobImport.Text = .Job_Import_Folder
                Me.tb_LocationImport.Text = .Location_Import_Folder
                Me.tb_OrderActualImport.Text = .Order_Actual_Import_Folder
                Me.tb_OrderImport.Text = .Order_Import_Folder
                Me.tb_PlaceImport.Text = .Place_Import_Folder
                Me.tb_ResourceAllocationImport.Text = .Resource_Allocation_Import_Folder
                Me.tb_ResourceCheckImport.Text = .Resource_Check_Import_Folder
                Me.tb_ResourceImport.Text = .Resource_Import_Folder
                Me.tb_ResourceServiceImport.Text = .Resource_Service_Import_Folder
                Me.chk_Robust_Logging.Checked = .Robust_Logging
                Me.tb_Account.Text = .Account_Number
                Me.tb_Company.Text = .Company

            End With

        Catch ex As Exception

            MsgBox(ex.Message)

            Read = False

        End Try

    End Function

    ''' <summary>
    ''' Writes the control values into m_Configuration, persists it and returns True; any exception,
    ''' including a reported save error, is shown in a message box and makes it return False.
    ''' </summary>
    Private Function Save() As Boolean

        Save = True

        Try

            With Me.m_Configuration
                ' Saving from this dialog marks the connector configured and enables the service
                ' call, which clears the not-configured notice in Update_Change_State.
                .Configured = True
                .Service_URI = Me.data_Service_URI.Text.Trim
                ' Username and password are stored untrimmed, unlike the other text fields.
                .Username = Me.data_Username.Text
                .Password = Me.data_Password.Text
                .Event_Import_Folder = Me.tb_EventImport.Text.Trim
                .Job_Actual_Import_Folder = Me.tb_JobActualImport.Text.Trim
                .Job_Import_Folder = Me.tb_JobImport.Text.Trim
                .Location_Import_Folder = Me.tb_LocationImport.Text.Trim
                .Order_Actual_Import_Folder = Me.tb_OrderActualImport.Text.Trim
                .Order_Import_Folder = Me.tb_OrderImport.Text.Trim
                .Place_Import_Folder = Me.tb_PlaceImport.Text.Trim
                .Resource_Allocation_Import_Folder = Me.tb_ResourceAllocationImport.Text.Trim
                .Resource_Check_Import_Folder = Me.tb_ResourceCheckImport.Text.Trim
                .Resource_Import_Folder = Me.tb_ResourceImport.Text.Trim
                .Resource_Service_Import_Folder = Me.tb_ResourceServiceImport.Text.Trim
                ' Folders are joined with commas in a fixed order that matches
                ' SoapEvents_For_Folders entry by entry: position 0 pairs the resource import
                ' folder with ResourceImport, and position 2 pairs the event import folder with
                ' EventImport. An empty box still gives an empty slot (two adjacent commas), so
                ' the positions stay aligned; both lists must keep the same order.
                .Folders_To_Process_List = Me.tb_ResourceImport.Text.Trim + "," + Me.tb_ResourceServiceImport.Text.Trim + "," + Me.tb_EventImport.Text.Trim + "," + Me.tb_JobActualImport.Text.Trim +
                        "," + Me.tb_JobImport.Text.Trim + "," + Me.tb_LocationImport.Text.Trim + "," + Me.tb_OrderActualImport.Text.Trim + "," + Me.tb_OrderImport.Text.Trim +
                        "," + Me.tb_PlaceImport.Text.Trim + "," + Me.tb_ResourceAllocationImport.Text.Trim + "," + Me.tb_ResourceCheckImport.Text.Trim
                ' Fixed names, independent of user input, in the same eleven positions as the
                ' folder list above.
                .SoapEvents_For_Folders = "ResourceImport" + "," + "ResourceServiceImport" + "," + "EventImport" + "," + "JobActualImport" +
                        "," + "JobImport" + "," + "LocationImport" + "," + "OrderActualImport" + "," + "OrderImport" +
                        "," + "PlaceImport" + "," + "ResourceAllocationImport" + "," + "ResourceCheckImport"
                .Call_Service = True
                .Robust_Logging = Me.chk_Robust_Logging.Checked
                .Account_Number = Me.tb_Account.Text.Trim
                .Company = Me.tb_Company.Text.Trim
            End With

            Dim Error_Message As String = ""
            Settings.Save(m_Configuration, Error_Message)
            ' A non-empty error text from Settings.Save becomes an exception, so it reaches the
            ' same message box and False result as any other failure, and the saved flag below
            ' stays unset.
            If Not String.IsNullOrEmpty(Error_Message) Then
                Throw New Exception(Error_Message)
            End If

            Me.m_Configuration_Changes_Saved = True

        Catch ex As Exception

            MsgBox(ex.Message)

            Save = False

        End Try

    End Function

    ''' <summary>
    ''' Redraws the status label from the pending flag and the stored Configured value.
    ''' </summary>
    Private Sub Update_Change_State()

        Dim Configuration_Message As String = My.Resources.Message_Connector_Not_Configured
        If Me.m_Configuration.Configured Then
            Configuration_Message = ""
        End If

        With Me.lbl_Change_State
            ' An unconfigured record counts as pending even with no edits, and the flag is forced
            ' True so that closing still prompts. For example, after a first load with Configured
            ' False, the label shows the pending text followed by the not-configured notice in
            ' red.
            If Me.m_Configuration_Changed Or Configuration_Message.Length > 0 Then
                Me.m_Configuration_Changed = True
                .Text = My.Resources.UI_Message_Changes_Pending + Configuration_Message
                .ForeColor = Drawing.Color.Red
            Else
                .Text = My.Resources.UI_Message_No_Changes_Pending
                .ForeColor = Drawing.Color.Black
            End If

        End With

    End Sub


#End Region

    ''' <summary>
    ''' The remaining browse buttons follow the same pattern as the event import button, each
    ''' writing the chosen folder back into its own text box.
    ''' </summary>
    Private Sub btn_BrowseJobActualImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_BrowseJobActualImport.Click
        Me.tb_JobActualImport.Text = Me.Browse_For_Folder(Me.tb_JobActualImport.Text)
    End Sub

    Private Sub btn_Browse_JobImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_Browse_JobImport.Click
        Me.tb_JobImport.Text = Me.Browse_For_Folder(Me.tb_JobImport.Text)
    End Sub

    Private Sub btn_Browse_LocationImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_Browse_LocationImport.Click
        Me.tb_LocationImport.Text = Me.Browse_For_Folder(Me.tb_LocationImport.Text)
    End Sub

    Private Sub btn_Browse_OrderActualImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_Browse_OrderActualImport.Click
        Me.tb_OrderActualImport.Text = Me.Browse_For_Folder(Me.tb_OrderActualImport.Text)
    End Sub

    Private Sub btn_OrderImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_OrderImport.Click
        Me.tb_OrderImport.Text = Me.Browse_For_Folder(Me.tb_OrderImport.Text)
    End Sub

    Private Sub btn_Browse_PlaceImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_Browse_PlaceImport.Click
        Me.tb_PlaceImport.Text = Me.Browse_For_Folder(Me.tb_PlaceImport.Text)
    End Sub

    Private Sub btn_Browse_ResourceAllocationImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_Browse_ResourceAllocationImport.Click
        Me.tb_ResourceAllocationImport.Text = Me.Browse_For_Folder(Me.tb_ResourceAllocationImport.Text)
    End Sub

    Private Sub btn_Browse_ResourceCheckImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_Browse_ResourceCheckImport.Click
        Me.tb_ResourceCheckImport.Text = Me.Browse_For_Folder(Me.tb_ResourceCheckImport.Text)
    End Sub

    Private Sub btn_Browse_ResourceImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_Browse_ResourceImport.Click
        Me.tb_ResourceImport.Text = Me.Browse_For_Folder(Me.tb_ResourceImport.Text)
    End Sub

    Private Sub btn_Browse_ResourceServiceImport_Click(sender As System.Object, e As System.EventArgs) Handles btn_Browse_ResourceServiceImport.Click
        Me.tb_ResourceServiceImport.Text = Me.Browse_For_Folder(Me.tb_ResourceServiceImport.Text)
    End Sub
End Class
