''' <summary>
''' Lists every connector the program can find, with its configuration, schedule and activity state,
''' and lets the user open per-connector configure, schedule and status dialogs and start or stop
''' the scheduler service. On load it checks the license, labels the controls, and reads the queue
''' into the shared ds_Configuration data set, adding any newly found connectors. It then binds the
''' grid, and Set_Data_Grid_Icons decides for each row which actions are enabled. Edits reach the
''' queue through Save_To_Disk or the dialogs, and both set Save_Scheduler_Changes. While that flag
''' is set, Save_Notify_Scheduler_Refresh_Date sends the scheduler its refresh notice on Save, on
''' refresh and when the form closes. License_Check must run before the grid is drawn because
''' License_Expired locks row actions.
''' </summary>
Public Class Console
#Region "Module Level Variables"
    ''' <summary>
    ''' The queue data set filled by Read_Queue; its Connector and Trigger tables feed the grid, the
    ''' dialogs and every save. It stays Nothing until Read_Queue runs, so Refresh_List must not run
    ''' before it.
    ''' </summary>
    Dim ds_Configuration As DataSet = Nothing
    ''' <summary>
    ''' Set after a clean disk save or an OK from the schedule dialog; while True,
    ''' Save_Notify_Scheduler_Refresh_Date sends the scheduler its refresh notice.
    ''' </summary>
    Dim Save_Scheduler_Changes As Boolean = False
    ''' <summary>
    ''' Starts as License_Error until License_Check replaces it with the result of
    ''' Common.Licensing.Check.
    ''' </summary>
    Dim Licensed_State As Common.Licensing.Licensed_State = Common.Licensing.Licensed_State.License_Error
    ''' <summary>
    ''' True for an expired trial or a license error; Set_Data_Grid_Icons then makes the configure,
    ''' schedule and active cells read-only on every row.
    ''' </summary>
    Dim License_Expired As Boolean = False
#End Region
#Region "Form Events"
#Region "Main Form"
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Configure()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close path: the close button, the Exit menu and the window's own close. A
    ''' failed notice only shows a message and does not cancel the close.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Save changed and notify service of change submission
        Save_Notify_Scheduler_Refresh_Date()
    End Sub


    Private Sub mnu_System_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_System_Save.Click
        ' Save changed and notify service of submission
        Save_Notify_Scheduler_Refresh_Date()
    End Sub

    Private Sub mnu_System_License_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_System_License.Click
        Show_License()
    End Sub

    Private Sub mnu_System_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_System_Exit.Click
        Me.Close()
    End Sub

    Private Sub mnu_Help_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Help_About.Click
        Show_About()
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        ' Save changed and notify service of submission
        Save_Notify_Scheduler_Refresh_Date()
    End Sub

    Private Sub btn_Refresh_Available_Connectors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh_Available_Connectors.Click
        Refresh_Connectors_List()
    End Sub

    Private Sub mnu_System_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_System_Refresh.Click
        Refresh_Connectors_List()
    End Sub

    ''' <summary>
    ''' The button's label and image come from Scheduler_Service_State_Check, so a click stops a
    ''' running service or starts a stopped one.
    ''' </summary>
    Private Sub btn_Scheduler_Service_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Scheduler_Service.Click
        Service_State_Toggle()
    End Sub
#End Region
#Region "Main Form Data Selection Grid"
    ''' <summary>
    ''' Clicks on header cells give an index of -1 and are ignored. Schedule and Status open only
    ''' when the cell is not read-only, which Set_Data_Grid_Icons decides per row; clicks in any
    ''' other column do nothing.
    ''' </summary>
    Private Sub Data_List_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Data_List.CellClick
        'Determine if a known action column was selected
        If e.ColumnIndex > -1 And e.RowIndex > -1 Then
            ' Process clicks at the cell level
            Dim Connector_Key As String = Data_List.Rows(e.RowIndex).Cells("dc_Connector_Key").Value.ToString()
            ' The column's Name picks the action, not its header text, because Configure replaces
            ' the header texts with resource strings.
            Select Case Data_List.Columns(e.ColumnIndex).Name
                Case "dc_Configure"
                    Show_Configure(Connector_Key)
                Case "dc_Schedule"
                    If Not Data_List.Rows(e.RowIndex).Cells("dc_Schedule").ReadOnly Then
                        Show_Scheduler(Connector_Key)
                    End If
                Case "dc_Status"
                    If Not Data_List.Rows(e.RowIndex).Cells("dc_Status").ReadOnly Then
                        Show_Status(Connector_Key)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' CellContentClick fires for the checkbox itself, before its new value is committed.
    ''' Save_To_Disk commits the pending edit and writes the queue at once, so toggling Active needs
    ''' no separate Save. Read-only Active cells are skipped: unconfigured connectors, connectors
    ''' without triggers, and all rows under an expired license.
    ''' </summary>
    Private Sub Data_List_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Data_List.CellContentClick
        ' Commit updates to grid for change on Active column checkbox
        If e.ColumnIndex > -1 And e.RowIndex > -1 Then
            If Data_List.Columns(e.ColumnIndex).Name = "dc_Active" And Not Data_List.Rows(e.RowIndex).Cells("dc_Active").ReadOnly Then
                Save_To_Disk()
            End If
        End If
    End Sub


#End Region
#End Region
#Region "Utility Methods"
    ''' <summary>
    ''' Order matters here. License_Check sets License_Expired before the grid icons are drawn, and
    ''' Read_Queue must fill ds_Configuration before Refresh_List binds it.
    ''' </summary>
    Private Sub Configure()
        ' Checks license and sets appropriate form title
        License_Check()
        ' Set the form icon
        Me.Icon = My.Resources.Gateway

        ' Set the buttons texts
        btn_Close.Text = My.Resources.UI_Button_Close
        ' Set the menu texts
        mnu_Help.Text = My.Resources.UI_Menu_Help
        mnu_Help_About.Text = My.Resources.UI_Menu_Help_About
        mnu_System.Text = My.Resources.UI_Menu_System
        mnu_System_License.Text = My.Resources.UI_Menu_System_License
        mnu_System_Exit.Text = My.Resources.UI_Menu_System_Exit
        mnu_System_Save.Text = My.Resources.UI_Button_Save_Queue
        btn_Refresh_Available_Connectors.Text = My.Resources.UI_Button_Refresh_Available_Connectors
        btn_Save.Text = My.Resources.UI_Button_Save_Queue
        ' Set the data grid header text
        Data_List.Columns("dc_Connector_Name").HeaderText = My.Resources.UI_Data_List_Header_Connector_Name
        Data_List.Columns("dc_Connector_Access_Type").HeaderText = My.Resources.UI_Data_List_Header_Connector_Access_Type
        Data_List.Columns("dc_Connector_Description").HeaderText = My.Resources.UI_Data_List_Header_Description
        Data_List.Columns("dc_Configured").HeaderText = My.Resources.UI_Data_List_Header_Configured
        Data_List.Columns("dc_Schedule").HeaderText = My.Resources.UI_Data_List_Header_Schedule
        Data_List.Columns("dc_Status").HeaderText = My.Resources.UI_Data_List_Header_Status
        Data_List.Columns("dc_Last_Run_Date").HeaderText = My.Resources.UI_Data_List_Header_Last_Run_Date
        Data_List.Columns("dc_Last_Records_Returned").HeaderText = My.Resources.UI_Data_List_Header_Last_Records_Returned
        Data_List.Columns("dc_Last_Status_Message").HeaderText = My.Resources.UI_Data_List_Header_Last_Status_Message

        ' Set the statusbar text
        StatusBar_Information.Text = My.Resources.UI_Statusbar_Information_Ready

        ' Check Scheduler Service State
        Scheduler_Service_State_Check()

        ' Set Datagrid Column Header Alignments
        Set_Column_Alignments()


        ' Get configuration data
        Read_Queue()
        Refresh_List()
    End Sub

    ''' <summary>
    ''' The pending scheduler notice is sent before the queue is reread. The service button, data
    ''' set and grid are then rebuilt so that newly found connectors appear.
    ''' </summary>
    Private Sub Refresh_Connectors_List()
        ' Save any changes and refresh connector list
        ' Save changed and notify service of submission
        Save_Notify_Scheduler_Refresh_Date()
        ' Check Scheduler Service State
        Scheduler_Service_State_Check()
        ' Get configuration data
        Read_Queue()
        ' Refresh the display
        Refresh_List()
    End Sub

    ''' <summary>
    ''' Message is passed to Is_Running and shown as the button tooltip only in the not-running
    ''' case. The running state shows the stop image because the next click stops the service.
    ''' </summary>
    Private Sub Scheduler_Service_State_Check()
        Dim Message As String = ""
        If Utility.Service_Control.Is_Running(My.Resources.Scheduler_Service_Name, Message) Then
            btn_Scheduler_Service.ForeColor = Color.DarkGreen
            btn_Scheduler_Service.Text = My.Resources.Message_Scheduler_Service_Running
            btn_Scheduler_Service.ToolTipText = ""
            btn_Scheduler_Service.Image = My.Resources.stop_service
        Else
            btn_Scheduler_Service.ForeColor = Color.Red
            btn_Scheduler_Service.Text = My.Resources.Message_Scheduler_Service_Not_Running
            btn_Scheduler_Service.ToolTipText = Message
            btn_Scheduler_Service.Image = My.Resources.start_service
        End If
    End Sub

    ''' <summary>
    ''' Checks whether the service runs, then calls the stop or start that reverses it.
    ''' </summary>
    Private Sub Service_State_Toggle()
        Try
            Dim Message As String = ""
            If Utility.Service_Control.Is_Running(My.Resources.Scheduler_Service_Name, Message) Then
                Utility.Service_Control.Do_Stop(My.Resources.Scheduler_Service_Name, Message)
            Else
                Utility.Service_Control.Do_Start(My.Resources.Scheduler_Service_Name, Message)
            End If
            ' The service state is re-queried before any error is raised, so the button shows the
            ' real result even when the start or stop fails.
            Scheduler_Service_State_Check()
            ' Any text left in Message after the calls is raised and shown in the exclamation box.
            If Message.Length > 0 Then
                Throw New Exception(Message)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the title and License_Expired for each licensed state. For example, a trial with 12
    ''' days left shows the console name followed by " :: IN TRIAL MODE, 12 Days Remaining." and
    ''' leaves all actions enabled. An expired trial or a license error sets License_Expired to
    ''' True, and any other state leaves the title and the flag unchanged.
    ''' </summary>
    Private Sub License_Check()
        Licensed_State = Common.Licensing.Check()
        Select Case Licensed_State
            Case Common.Licensing.Licensed_State.License_OK
                Me.Text = My.Resources.Form_Name_Console
                License_Expired = False
            Case Common.Licensing.Licensed_State.Trial_Mode
                Me.Text = My.Resources.Form_Name_Console & " :: IN TRIAL MODE, " & Common.Licensing.Trial_Days_Remaining().ToString & " Days Remaining."
                License_Expired = False
            Case Common.Licensing.Licensed_State.Trial_Mode_Expired
                Me.Text = My.Resources.Form_Name_Console & " :: IN TRIAL MODE, TRIAL MODE HAS EXPIRED!"
                License_Expired = True
            Case Common.Licensing.Licensed_State.License_Error
                Me.Text = My.Resources.Form_Name_Console & " :: IN TRIAL MODE, YOUR SERVICE KEY IS INCORRECT!"
                License_Expired = True
        End Select
    End Sub

    ''' <summary>
    ''' Aligns only the header cells. Icon, flag and key columns are centered, name and description
    ''' are left-aligned, and other columns keep their default alignment.
    ''' </summary>
    Private Sub Set_Column_Alignments()
        For Each dg_c As DataGridViewColumn In Data_List.Columns
            Select Case dg_c.Name
                Case "dc_Schedule", "dc_Status", "dc_Configure", "dc_Configured", "dc_Connector_Access_Type", "dc_Connector_Key", "dc_Active"
                    dg_c.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "dc_Connector_Name", "dc_Connector_Description"
                    dg_c.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case Else
                    'Ignore
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Merges the connectors returned by Utility.Connector.Enumerate_Connectors into the queue so
    ''' each one has a Connector row; existing rows keep their Configured flag and triggers. For
    ''' example, if the queue holds keys A and B and the enumeration finds A, B and C, only a row
    ''' for C is added.
    ''' </summary>
    Private Sub Read_Queue()
        ' Reads the Queue File and gets Connector Info for All connectors

        Dim Connectors As List(Of Scheduler.Queue.Connector_Data) = Utility.Connector.Enumerate_Connectors

        ' Read any configured connectors from Queue
        ds_Configuration = Scheduler.Queue.Read_As_Data_Set()
        Dim dt_Connector As DataTable = ds_Configuration.Tables("Connector")
        ' Add any new connectors to the queue
        If dt_Connector.Rows.Count = 0 Then
            ' Queue is empty so add all connectors
            For Each Connector_Data As Scheduler.Queue.Connector_Data In Connectors
                ' With an empty queue no keys are compared, so every enumerated entry gets a row.
                Call Scheduler.Queue.Add_Table_Row_From_Connector(dt_Connector, Connector_Data)
            Next
        Else
            ' Queue has entries so figure out which connectors are not present and add the new connectors
            For Each Connector_Data As Scheduler.Queue.Connector_Data In Connectors
                Dim Is_New_Connector As Boolean = True
                ' Linear search by key for each connector. Rows added earlier in this loop are
                ' searched too, so a key listed twice gets a single row.
                For Each dr_Connector As DataRow In dt_Connector.Rows
                    If dr_Connector("Connector_Key").ToString = Connector_Data.Connector_Key Then
                        Is_New_Connector = False
                        Exit For
                    End If
                Next
                ' Check to see if we have to add a new row for this connector
                If Is_New_Connector Then
                    Call Scheduler.Queue.Add_Table_Row_From_Connector(dt_Connector, Connector_Data)
                End If
            Next

        End If

        ' Commits the added rows as the data set's current state. The following save writes the
        ' merged list, so newly found connectors persist without a user save.
        ds_Configuration.AcceptChanges()


        ' Save the default data set values
        Scheduler.Queue.Save_From_Data_Set(ds_Configuration)

        dt_Connector = Nothing
    End Sub

    ''' <summary>
    ''' AutoGenerateColumns is off, so only the designer's columns are shown, bound to the first
    ''' table of the data set. Icons are applied after binding because they depend on each row's
    ''' bound Configured and key values.
    ''' </summary>
    Public Sub Refresh_List()
        With Data_List
            .AutoGenerateColumns = False
            .DataSource = ds_Configuration.Tables(0)
            Call Set_Data_Grid_Icons()
        End With
    End Sub

    ''' <summary>
    ''' Handles three cases per row. A connector that is not configured gets the incomplete
    ''' configure icon; schedule, active and status are locked, Active is forced to False, and the
    ''' row turns pale violet red. A configured connector with at least one Trigger row for its key
    ''' has schedule, active and status enabled and turns light green. A configured connector
    ''' without triggers may only be scheduled, so a trigger can be added; Active is forced to
    ''' False, status is locked, and the row turns light yellow.
    ''' </summary>
    Private Sub Set_Data_Grid_Icons()
        Try
            For Each dg_r As DataGridViewRow In Data_List.Rows
                If CBool(dg_r.Cells("dc_Configured").Value) = False Then
                    ' Set icons for Not configured connector
                    CType(dg_r.Cells("dc_Configure"), DataGridViewImageCell).Value = My.Resources.configure_incomplete
                    CType(dg_r.Cells("dc_Configure"), DataGridViewImageCell).ToolTipText = My.Resources.Message_Connector_Not_Configured
                    CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).Value = My.Resources.clock_disabled
                    CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).ReadOnly = True
                    CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).ToolTipText = My.Resources.Message_Connector_Cannot_Schedule
                    dg_r.Cells("dc_Active").Value = False
                    CType(dg_r.Cells("dc_Active"), DataGridViewCheckBoxCell).ReadOnly = True
                    CType(dg_r.Cells("dc_Active"), DataGridViewCheckBoxCell).ToolTipText = My.Resources.Message_Connector_Cannot_Activate
                    CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).Value = My.Resources.info_info_disabled
                    CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).ReadOnly = True
                    CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).ToolTipText = My.Resources.Message_Connector_No_Status
                    dg_r.DefaultCellStyle.BackColor = Color.PaleVioletRed
                Else
                    ' Set icons for configured connector

                    ' Set icons for configure
                    CType(dg_r.Cells("dc_Configure"), DataGridViewImageCell).Value = My.Resources.configure
                    CType(dg_r.Cells("dc_Configure"), DataGridViewImageCell).ToolTipText = My.Resources.Message_Connector_Configured

                    ' Set schedule cell and find any matching triggers
                    CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).ReadOnly = False
                    CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).ToolTipText = My.Resources.Message_Connector_Schedule
                    Dim dv_Trigger As DataView = New DataView(ds_Configuration.Tables("Trigger"))
                    ' Quotes in the key are doubled for the DataView filter syntax; for example,
                    ' the key a'b becomes the filter Connector_Key='a''b'.
                    dv_Trigger.RowFilter = "Connector_Key=" & "'" & dg_r.Cells("dc_Connector_Key").Value.ToString.Replace("'", "''") & "'"
                    If dv_Trigger.Count > 0 Then
                        ' Set icons for schedule enabled 
                        ' Any triggers for this connector found
                        CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).Value = My.Resources.clock
                        CType(dg_r.Cells("dc_Active"), DataGridViewCheckBoxCell).ReadOnly = False
                        CType(dg_r.Cells("dc_Active"), DataGridViewCheckBoxCell).ToolTipText = My.Resources.Message_Connector_Activate
                        CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).Value = My.Resources.info_info
                        CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).ReadOnly = False
                        CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).ToolTipText = My.Resources.Message_Connector_Status
                        dg_r.DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        ' No triggers found for connector - disable setting triggers and activating
                        CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).Value = My.Resources.clock_disabled
                        dg_r.Cells("dc_Active").Value = False
                        CType(dg_r.Cells("dc_Active"), DataGridViewCheckBoxCell).ReadOnly = True
                        CType(dg_r.Cells("dc_Active"), DataGridViewCheckBoxCell).ToolTipText = My.Resources.Message_Connector_Cannot_Activate
                        ' Do not allow status view
                        CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).Value = My.Resources.info_info_disabled
                        CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).ReadOnly = True
                        CType(dg_r.Cells("dc_Status"), DataGridViewImageCell).ToolTipText = My.Resources.Message_Connector_No_Status
                        dg_r.DefaultCellStyle.BackColor = Color.LightYellow
                    End If
                End If
                ' Runs after the state branches so an expired license overrides them. It locks
                ' configure, schedule and active, and leaves status as set above.
                If License_Expired Then
                    CType(dg_r.Cells("dc_Configure"), DataGridViewImageCell).ReadOnly = True
                    CType(dg_r.Cells("dc_Configure"), DataGridViewImageCell).ToolTipText = My.Resources.Message_License_Expired
                    CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).ReadOnly = True
                    CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).ToolTipText = My.Resources.Message_License_Expired
                    CType(dg_r.Cells("dc_Schedule"), DataGridViewImageCell).Value = My.Resources.clock_disabled
                    CType(dg_r.Cells("dc_Active"), DataGridViewCheckBoxCell).ReadOnly = True
                    CType(dg_r.Cells("dc_Active"), DataGridViewCheckBoxCell).ToolTipText = My.Resources.Message_License_Expired
                End If

            Next
        Catch ex As Exception
            ' An error while styling skips the remaining rows and is only shown in a message box.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Configured is set only when the connector's dialog returns OK. The row is then committed,
    ''' written through Save_To_Disk and the grid redrawn, which makes scheduling available. Cancel
    ''' leaves everything unchanged.
    ''' </summary>
    Private Sub Show_Configure(ByVal Connector_Key As String)
        ' Shows the configure screen
        If Utility.Connector.Display_Configuration_Dialog(Connector_Key) = Windows.Forms.DialogResult.OK Then
            ' Set the configuration flag for the connector only if returned ok
            For Each dr As DataRow In ds_Configuration.Tables("Connector").Rows
                If dr("Connector_Key").ToString = Connector_Key Then
                    dr("Configured") = True
                    dr.AcceptChanges()
                    ' Save changes to disk
                    Save_To_Disk()
                    ' Refresh the data grid
                    Refresh_List()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Schedule dialog gets the connector key and the shared data set. On OK the grid is
    ''' redrawn so the trigger state updates the row color and the Active lock.
    ''' </summary>
    Private Sub Show_Scheduler(ByVal Connector_Key As String)
        ' Show the scheduler screen for the selected connector
        Dim dr As DialogResult = DialogResult.None
        With New Schedule
            .Load_Data(Connector_Key, ds_Configuration)
            ' The result is stored before Dispose because a form shown with ShowDialog is only
            ' hidden when it closes and must be disposed here.
            dr = .ShowDialog()
            .Dispose()
        End With
        If dr = Windows.Forms.DialogResult.OK Then
            ' The Schedule dialog has already written its edits to disk. The flag makes the next
            ' save or close notify the scheduler.
            Save_Scheduler_Changes = True
            ' Refresh the data grid
            Refresh_List()
        End If
    End Sub

    ''' <summary>
    ''' View only: the dialog's result is ignored, and nothing is saved or redrawn.
    ''' </summary>
    Private Sub Show_Status(ByVal Connector_Key As String)
        ' Shows the status screen for the selected connector
        With New Status
            .Load_Data(Connector_Key, ds_Configuration)
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub Show_About()
        ' Shows the about screen
        With New About
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' On OK the license is rechecked and the grid redrawn, so the expired-license locks follow the
    ''' new state.
    ''' </summary>
    Private Sub Show_License()
        ' Shows the license dialog
        Dim dr As DialogResult = DialogResult.None
        With New License
            dr = .ShowDialog()
            .Dispose()
        End With
        If dr = Windows.Forms.DialogResult.OK Then
            License_Check()
            Refresh_List()
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless the commit or the save throws. A non-empty message from
    ''' Save_From_Data_Set is turned into an exception, so it is shown and the result becomes False.
    ''' Only a clean save sets Save_Scheduler_Changes.
    ''' </summary>
    Public Function Save_To_Disk() As Boolean
        ' Save changes to disk and flag them for the scheduler
        Save_To_Disk = True
        Try
            ' Commit changes to the grid so we do not lose the changes if the user forgets to click save
            Data_List.CommitEdit(CType(0, DataGridViewDataErrorContexts))
            ' Save the user changes to disk
            Dim Message As String = Scheduler.Queue.Save_From_Data_Set(ds_Configuration)
            If Message.Length > 0 Then
                Throw New Exception(Message)
            Else
                Save_Scheduler_Changes = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Save_To_Disk = False
        End Try
    End Function

    ''' <summary>
    ''' Sends the scheduler its refresh notice only when changes were flagged; otherwise it does
    ''' nothing and returns True. A non-empty returned message is shown and the result becomes
    ''' False.
    ''' </summary>
    Public Function Save_Notify_Scheduler_Refresh_Date() As Boolean
        ' Save changed and notify service of submission
        Save_Notify_Scheduler_Refresh_Date = True
        Try
            ' If recent changes notify service of new data
            If Save_Scheduler_Changes Then
                Dim Message As String = Scheduler.Queue.Save_Notify_Scheduler_Refresh_Date()
                If Message.Length > 0 Then
                    Throw New Exception(Message)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Save_Notify_Scheduler_Refresh_Date = False
        End Try
    End Function
#End Region
End Class
