Public Class Configuration
    ''' <summary>
    ''' Filled by Read and changed in place by Save; Update_Change_State reads its Configured flag
    ''' and CellFormatting reads its Portlets_Table.
    ''' </summary>
    Private m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Pending-changes flag, set by the change handlers and cleared only when Read or Save
    ''' succeeds; Update_Change_State also forces it True while the connector is not configured.
    ''' </summary>
    Private m_Configuration_Changed As Boolean = False
    ''' <summary>
    ''' Set by any successful save and never reset, so the dialog returns OK even if later edits in
    ''' the same session were discarded.
    ''' </summary>
    Private m_Configuration_Changes_Saved As Boolean = False

    Public Sub dgv_Output_Folder_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Portlet_Details.CellDoubleClick
        ' RowIndex is -1 when the column header is double-clicked, so header clicks are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = dgv_Portlet_Details.Columns.Item("Output Folder").Index Then 'Only do this for the output folder column
            ' Browse_For_Folder hands back the current value when the dialog is cancelled, so
            ' cancelling leaves the cell as it was.
            dgv_Portlet_Details.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value = Browse_For_Folder(Convert.ToString(dgv_Portlet_Details.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value))
        End If
    End Sub

    Public Sub dgv_Portlet_Details_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv_Portlet_Details.CellFormatting
        ' RowIndex is -1 for the column header cells, which have no row to index.
        If e.ColumnIndex = dgv_Portlet_Details.Columns.Item("Portlet_Name(.xml)").Index AndAlso e.RowIndex >= 0 Then
            If Not e.Value Is Nothing AndAlso e.Value.ToString <> "" Then
                With dgv_Portlet_Details.Rows.Item(e.RowIndex).Cells(e.ColumnIndex)
                    ' Scans every portlet row on each formatting pass, matching column 0 against
                    ' the cell text and taking column 1 as the tooltip; if several rows match, the
                    ' last one wins, and no match leaves the tooltip unchanged.
                    For Each Current_Row As Object In m_Configuration.Portlets_Table.Rows
                        If Current_Row(0).ToString = CStr(e.Value) Then
                            .ToolTipText = Current_Row(1).ToString
                        End If
                    Next
                End With
            End If
        End If
        ' Per-row folder column tooltip, applied to every formatted cell in that column.
        If e.ColumnIndex = dgv_Portlet_Details.Columns.Item("Output Folder").Index Then
            dgv_Portlet_Details.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = "This field over-rides the Output Folder above.  To set this field, double click on the cell."
        End If
    End Sub

    Private Sub This_Load(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles MyBase.Load

        ' Configure fills and reformats the grid before the refresh redraws it.
        Configure()

        dgv_Portlet_Details.Refresh()

    End Sub

    Private Sub Configuration_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Answering No cancels the close; Yes lets the form close and drops the unsaved edits.
        If m_Configuration_Changed Then 'closing and not saved
            If MsgBox(My.Resources.Resources.Message_Discard_Changes, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, My.Resources.Resources.Title_Discard_Changes) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
        ' Set on every closing attempt, including a cancelled one, based only on whether a save
        ' has succeeded.
        If m_Configuration_Changes_Saved Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub Toolbar_Save_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles Toolbar_Save.Click
        ' Save returns True on success, which clears the flag; a failed save leaves the changes
        ' marked as pending.
        m_Configuration_Changed = Not Save()
        Update_Change_State()

    End Sub

    Private Sub Toolbar_Close_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                    Handles Toolbar_Close.Click

        Close()

    End Sub
    Private Sub btn_Browse_Output_Folder_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btn_Browse_Output_Folder.Click

        data_Output_Folder.Text = Browse_For_Folder(data_Output_Folder.Text)

    End Sub
    Private Sub btn_Browse_Upload_Folder_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
                        Handles btn_Browse_UploadFolder.Click

        tb_Upload_Folder.Text = Browse_For_Folder(tb_Upload_Folder.Text)

    End Sub

    ''' <summary>
    ''' Shared handler for the text boxes and the checkbox, attached only by Add_Handlers.
    ''' </summary>
    Private Sub Configuration_Changed(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs)

        m_Configuration_Changed = True
        Update_Change_State()

    End Sub
    Private Sub Field_List_CellValueChanged(ByVal sender As System.Object, _
                                            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        m_Configuration_Changed = True
        Update_Change_State()

    End Sub

    Private Sub Configure()
        Try
            Toolbar_Save.Text = My.Resources.Resources.UI_Button_Save
            Toolbar_Close.Text = My.Resources.Resources.UI_Button_Close
            lbl_Change_State.Text = My.Resources.Resources.UI_Message_No_Changes_Pending
            lbl_Service_URI.Text = My.Resources.Resources.UI_Service_URI
            lbl_Username.Text = My.Resources.Resources.UI_Username
            lbl_Password.Text = My.Resources.Resources.UI_Password
            lbl_Output_Folder.Text = My.Resources.Resources.UI_Output_Folder

            ' Read later overwrites this checkbox from the loaded configuration, so this value
            ' only stands if Read fails before reaching it.
            chk_Robust_Logging.Checked = My.Settings.Robust_Logging

            'Read the configuration data
            m_Configuration_Changed = Not Read()

            'After setting the defaults as appropriate, add the event handlers
            Add_Handlers()

            'Updates the Change State text and the like
            Update_Change_State()

        Catch Ex As Exception
            ' Any failure in Read's initial Settings.Read call, or in this setup, lands here, and
            ' then Add_Handlers is skipped.
            MsgBox(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Called once, after Read has filled the controls, so loading values does not mark the form as
    ''' changed; a second call would subscribe each handler twice.
    ''' </summary>
    Private Sub Add_Handlers()
        'these add the event handler to check for changes
        AddHandler data_Service_URI.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Password.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Username.TextChanged, AddressOf Configuration_Changed
        AddHandler data_Output_Folder.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Upload_Folder.TextChanged, AddressOf Configuration_Changed
        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed

        AddHandler tb_Account.TextChanged, AddressOf Configuration_Changed
        AddHandler tb_Company.TextChanged, AddressOf Configuration_Changed
        AddHandler dgv_Portlet_Details.CellValueChanged, AddressOf Field_List_CellValueChanged
    End Sub

    ''' <summary>
    ''' Starts the dialog at the given path and returns it unchanged unless the user confirms with
    ''' OK.
    ''' </summary>
    Private Function Browse_For_Folder(ByVal orig_Path As String) As String

        'browses for folder, taking starting point of the sent in path
        With Folder_Browser_Dialog
            .SelectedPath = orig_Path
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Return .SelectedPath
            End If
            Return orig_Path
        End With

    End Function
    Private Function Read() As Boolean
        'Read the raw configuration values into memory
        Dim Status As Boolean = True 'Optimistic
        ' Runs outside the Try, so an exception here propagates to Configure rather than being
        ' reported by this function.
        m_Configuration = Settings.Read("")

        Try
            With m_Configuration
                data_Service_URI.Text = .Service_URI
                data_Username.Text = .Username
                data_Password.Text = .Password
                data_Output_Folder.Text = .Output_Folder

                chk_Robust_Logging.Checked = .Robust_Logging

                tb_Account.Text = .Account_Number
                tb_Company.Text = .Company

                ' Clearing the data source first makes the grid regenerate its columns from the
                ' table on the next assignment.
                dgv_Portlet_Details.DataSource = Nothing
                dgv_Portlet_Details.DataSource = .Portlet_Details_Table

                tb_Upload_Folder.Text = .Upload_Folder

                Dim Col_Index As Integer

                'Scheduling_Frequency
                Col_Index = dgv_Portlet_Details.Columns.Item("Scheduling_Frequency").Index
                dgv_Portlet_Details.Columns.RemoveAt(Col_Index)
                Dim newColumn As New DataGridViewComboBoxColumn
                With newColumn
                    .Name = "Scheduling_Frequency"
                    .Items.Add("Minute(s)")
                    .Items.Add("Hour(s)")
                    .Items.Add("Day(s)")
                    .Items.Add("Week(s)")
                    .Items.Add("Month(s)")
                    .DataPropertyName = "Scheduling_Frequency"
                End With
                dgv_Portlet_Details.Columns.Insert(Col_Index, newColumn)

                'Active checkbox column
                Col_Index = dgv_Portlet_Details.Columns.Item("Active").Index
                dgv_Portlet_Details.Columns.RemoveAt(Col_Index)
                Dim checkBox_Col As New DataGridViewCheckBoxColumn
                With checkBox_Col
                    .Name = "Active"
                    .DataPropertyName = "Active"
                End With
                dgv_Portlet_Details.Columns.Insert(Col_Index, checkBox_Col)

                ' Formatting looks columns up by name, so it is detached while the portlet-name
                ' column is removed and rebuilt, then reattached below.
                RemoveHandler dgv_Portlet_Details.CellFormatting, AddressOf dgv_Portlet_Details_CellFormatting

                'Portlet Name
                Col_Index = dgv_Portlet_Details.Columns.Item("Portlet_Name(.xml)").Index
                dgv_Portlet_Details.Columns.RemoveAt(Col_Index)
                Dim _Portlet_Name As New DataGridViewComboBoxColumn
                _Portlet_Name.Name = "Portlet_Name(.xml)"
                _Portlet_Name.DataPropertyName = "Portlet_Name(.xml)"
                ' One combo item per portlet row, taken from column 0; duplicate names are added
                ' as duplicate items.
                For Each Current_Row As Object In m_Configuration.Portlets_Table.Rows
                    With _Portlet_Name
                        .Name = "Portlet_Name(.xml)"
                        .Items.Add(Current_Row(0).ToString)
                        .DataPropertyName = "Portlet_Name(.xml)"
                    End With
                Next
                dgv_Portlet_Details.Columns.Insert(Col_Index, _Portlet_Name)
                dgv_Portlet_Details.Columns.Item("Portlet_Name(.xml)").Width = 175 'A little bit wider

                AddHandler dgv_Portlet_Details.CellFormatting, AddressOf dgv_Portlet_Details_CellFormatting

                dgv_Portlet_Details.Refresh()

            End With

        Catch Ex As Exception
            MsgBox(Ex.Message)
            Status = False
        End Try
        Return Status
    End Function
    ''' <summary>
    ''' Returns False and shows the message on any failure; on success the stored settings and the
    ''' saved flag are updated.
    ''' </summary>
    Private Function Save() As Boolean
        Dim Status As Boolean = True 'Optimistic
        'This function is responsible for saving all the data back to the settings
        Dim _Portlet_Details_Table As New DataTable
        _Portlet_Details_Table.TableName = "Portlet_Details"
        _Portlet_Details_Table.Clear()

        Try

            'Everything is assumed to be configured when they click save.
            With m_Configuration
                ' Every save marks the connector as configured and enabled to call the service,
                ' whatever the field values are.
                .Configured = True
                .Service_URI = data_Service_URI.Text.Trim
                .Username = data_Username.Text
                .Password = data_Password.Text
                .Output_Folder = data_Output_Folder.Text.Trim
                .Call_Service = True

                .Robust_Logging = chk_Robust_Logging.Checked

                .Account_Number = tb_Account.Text.Trim
                .Company = tb_Company.Text.Trim

                .Portlets_Table = .Portlets_Table

                .Upload_Folder = tb_Upload_Folder.Text

                'Add default column names
                For Each _Column As DataGridViewColumn In dgv_Portlet_Details.Columns
                    ' Column names come from the grid column names, which the rebuilt columns set
                    ' equal to their data property names; Columns.Add(name) creates String
                    ' columns.
                    _Portlet_Details_Table.Columns.Add(_Column.Name)
                Next

                'Add table content
                For Each _Row As DataGridViewRow In dgv_Portlet_Details.Rows
                    ' Skips the blank placeholder row the grid shows for adding a new entry.
                    If _Row.IsNewRow Then Continue For
                    Dim _New_DR As DataRow = _Portlet_Details_Table.NewRow
                    For Each _Column As DataColumn In _Portlet_Details_Table.Columns
                        _New_DR.Item(_Column.ColumnName) = _Row.Cells.Item(_Column.ColumnName).Value
                    Next
                    _Portlet_Details_Table.Rows.Add(_New_DR)
                Next
                .Portlet_Details_Table = _Portlet_Details_Table

                'Write out the settings
                Dim Error_Message As String = ""
                ' Settings.Save reports failure through the message argument; throwing sends it to
                ' the catch so the function returns False, though m_Configuration has already been
                ' changed in memory.
                If Not Settings.Save(m_Configuration, Error_Message) Then Throw New Exception(Error_Message)

                m_Configuration_Changes_Saved = True

            End With

        Catch Ex As Exception
            MsgBox(Ex.Message)
            Status = False
        End Try

        Return Status
    End Function

    ''' <summary>
    ''' Recomputes the status label from the pending flag and the configured state.
    ''' </summary>
    Private Sub Update_Change_State()
        Dim Not_Configured As String = My.Resources.Resources.Message_Connector_Not_Configured
        If m_Configuration.Configured Then Not_Configured = ""

        With lbl_Change_State
            ' Example: a never-configured connector with no edits still shows the pending text
            ' plus the not-configured message in red, and the flag is forced True, so closing
            ' prompts to discard.
            If m_Configuration_Changed Or Not_Configured.Length > 0 Then
                m_Configuration_Changed = True
                .Text = My.Resources.Resources.UI_Message_Changes_Pending & Not_Configured
                .ForeColor = Drawing.Color.Red
            Else
                .Text = My.Resources.Resources.UI_Message_No_Changes_Pending
                .ForeColor = Drawing.Color.Black
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the tester without waiting for it and independently of any unsaved values on this
    ''' form.
    ''' </summary>
    Private Sub btn_Tester_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tester.Click
        Dim _Test As New LORDATIX_Tester
        _Test.Show()
    End Sub
End Class
