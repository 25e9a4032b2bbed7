' A settings dialog lets the user edit a robust-logging flag and a grid of script rows, loaded
' from and written back through the Settings module. On load, Configure sets the captions and
' calls Read to bind the grid to the configuration's BAT_Table and swap in combo and checkbox
' columns. Only after that does it attach the change handlers, so the initial binding is not
' counted as an edit. Every edit handler and Save update m_Configuration_Changed and then call
' Update_Change_State to redraw the status label. On closing, pending changes trigger a discard
' prompt, and DialogResult is OK only if some save succeeded during the session.
Imports Connector_Script_Runner.Settings
Imports System.Data.OleDb
Imports System.IO

Public Class Configuration
    ''' <summary>
    ''' Filled by Read and written back by Save; Update_Change_State reads its Configured flag, so
    ''' Read must run before any handler can fire.
    ''' </summary>
    Private m_Configuration As Configuration_Data
    ''' <summary>
    ''' Update_Change_State also forces this to True while the configuration is not Configured, so
    ''' closing an unconfigured connector always prompts.
    ''' </summary>
    Private m_Configuration_Changed As Boolean = False
    ''' <summary>
    ''' Set on the first successful save and never cleared, so a later edit that is then discarded
    ''' still closes with DialogResult.OK.
    ''' </summary>
    Private m_Configuration_Changes_Saved As Boolean = False

#Region "Private methods"
    ''' <summary>
    ''' Double-clicking a data cell in the Script File or Executable column opens a file picker at
    ''' the desktop; a cancelled picker returns "" and the cell keeps its old value.
    ''' </summary>
    Public Sub dgv_Portlet_Details_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
               Handles dgv_Portlet_Details.CellDoubleClick

        If e.ColumnIndex = dgv_Portlet_Details.Columns("Script File").Index AndAlso e.RowIndex >= 0 Then
            Dim file_Path As String = Browse_For_File(My.Computer.FileSystem().SpecialDirectories.Desktop)
            If file_Path <> "" Then dgv_Portlet_Details.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = file_Path
        End If
        If e.ColumnIndex = dgv_Portlet_Details.Columns("Executable").Index AndAlso e.RowIndex >= 0 Then
            Dim file_Path As String = Browse_For_File(My.Computer.FileSystem().SpecialDirectories.Desktop)
            If file_Path <> "" Then dgv_Portlet_Details.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = file_Path
        End If
    End Sub
    ''' <summary>
    ''' Runs on every formatting pass, pointing users of the two path columns to the double-click
    ''' browse handled above.
    ''' </summary>
    Public Sub dgv_Portlet_Details_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
                Handles dgv_Portlet_Details.CellFormatting
        ' RowIndex is -1 for the column header cells, which have no row to index.
        If e.ColumnIndex = dgv_Portlet_Details.Columns("Script File").Index AndAlso e.RowIndex >= 0 Then
            dgv_Portlet_Details.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = _
                "To set this field, double click on the cell."
        End If
        If e.ColumnIndex = dgv_Portlet_Details.Columns("Executable").Index AndAlso e.RowIndex >= 0 Then
            dgv_Portlet_Details.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = _
                "To set this field, double click on the cell."
        End If
    End Sub
    Private Sub This_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Call Configure()
        dgv_Portlet_Details.Refresh()
    End Sub
    ''' <summary>
    ''' Answering No cancels the close and keeps the edits. DialogResult is still assigned on both
    ''' branches, even when the close is cancelled.
    ''' </summary>
    Private Sub Configuration_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If m_Configuration_Changed Then
            If MsgBox(My.Resources.Message_Discard_Changes, _
                      MsgBoxStyle.Critical + _
                      MsgBoxStyle.YesNo + _
                      MsgBoxStyle.Question, _
                      My.Resources.Title_Discard_Changes) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
        If m_Configuration_Changes_Saved Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub Toolbar_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolbar_Save.Click
        ' Save returns True only on success, so a failed save leaves the pending flag set and the
        ' label red.
        m_Configuration_Changed = Not (Save())
        Call Update_Change_State()
    End Sub
    Private Sub Toolbar_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Attached in Add_Handlers to both the checkbox and the grid's dirty-state event, so a cell
    ''' edit counts as a change before it is committed.
    ''' </summary>
    Private Sub Configuration_Changed(ByVal sender As Object, ByVal e As EventArgs)
        m_Configuration_Changed = True
        Call Update_Change_State()
    End Sub
    Private Sub Field_List_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        m_Configuration_Changed = True
        Call Update_Change_State()
    End Sub
    ''' <summary>
    ''' Robust_Logging from My.Settings is shown first, then overwritten by the configuration value
    ''' inside Read. Handlers are added afterwards so neither assignment marks the form changed.
    ''' </summary>
    Private Sub Configure()
        Try
            Toolbar_Save.Text = My.Resources.UI_Button_Save
            Toolbar_Close.Text = My.Resources.UI_Button_Close
            lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending

            chk_Robust_Logging.Checked = My.Settings.Robust_Logging

            ' A failed Read leaves the form marked as changed, so closing asks before discarding.
            m_Configuration_Changed = Not (Read())
            Call Add_Handlers()
            Call Update_Change_State()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Add_Handlers()
        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed

        AddHandler dgv_Portlet_Details.CurrentCellDirtyStateChanged, AddressOf Configuration_Changed
        AddHandler dgv_Portlet_Details.CellValueChanged, AddressOf Field_List_CellValueChanged
    End Sub
    Private Function Browse_For_Folder(ByVal orig_Path As String) As String
        With Folder_Browser_Dialog
            .SelectedPath = orig_Path
            If .ShowDialog = DialogResult.OK Then
                Browse_For_Folder = .SelectedPath
            Else
                Browse_For_Folder = orig_Path
            End If
        End With
    End Function
    Private Function Browse_For_File(ByVal orig_Path As String) As String
        With New OpenFileDialog
            .InitialDirectory = orig_Path
            If .ShowDialog = DialogResult.OK Then
                Browse_For_File = .FileName
            Else
                ' Cancelling returns an empty string, which the double-click browse ignores.
                ' Browse_For_Folder keeps the original path instead.
                Browse_For_File = ""
            End If
        End With
    End Function
    ''' <summary>
    ''' Settings.Read is called outside the Try, so an exception there propagates to the Catch in
    ''' Configure rather than returning False.
    ''' </summary>
    Private Function Read() As Boolean
        Dim no_Error As Boolean

        Read = False

        m_Configuration = Settings.Read("")
        no_Error = True
        Try
            With m_Configuration

                chk_Robust_Logging.Checked = .Robust_Logging

                'must remove from data source first before inserting
                dgv_Portlet_Details.DataSource = Nothing
                dgv_Portlet_Details.DataSource = .BAT_Table
                Dim field_Index As Integer = dgv_Portlet_Details.Columns("Scheduling_Frequency").Index
                dgv_Portlet_Details.Columns.RemoveAt(field_Index)
                Dim cmb_Column As New DataGridViewComboBoxColumn
                cmb_Column.Name = "Scheduling_Frequency"
                With cmb_Column
                    .Items.Add("Minute(s)")
                    .Items.Add("Hour(s)")
                    .Items.Add("Day(s)")
                    .Items.Add("Week(s)")
                    .Items.Add("Month(s)")
                    .DataPropertyName = "Scheduling_Frequency"
                End With
                dgv_Portlet_Details.Columns.Insert(field_Index, cmb_Column)
                field_Index = dgv_Portlet_Details.Columns("Active").Index
                dgv_Portlet_Details.Columns.RemoveAt(field_Index)
                Dim chk_Column As New DataGridViewCheckBoxColumn
                chk_Column.Name = "Active"
                chk_Column.DataPropertyName = "Active"
                dgv_Portlet_Details.Columns.Insert(field_Index, chk_Column)
                dgv_Portlet_Details.Refresh()

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            no_Error = False
        End Try
        If no_Error Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rebuilds BAT_Table from the grid rather than reusing the bound table: one column per grid
    ''' column name, and one row per filled grid row, copying each cell by that name.
    ''' </summary>
    Private Function Save() As Boolean
        Save = True

        Dim objTable As New DataTable
        Dim objRow As DataRow
        Dim objColumn As DataColumn

        objTable.TableName = "Portlet_Details"
        objTable.Clear()
        Try
            With m_Configuration
                ' Configured is set before saving, so after a successful save Update_Change_State
                ' no longer appends the not-configured message.
                .Configured = True
                .Call_Service = True
                .Robust_Logging = chk_Robust_Logging.Checked
                ' build the field_details datatable from the grid
                For Each col As DataGridViewColumn In dgv_Portlet_Details.Columns
                    objTable.Columns.Add(col.Name)
                Next
                For Each row As DataGridViewRow In dgv_Portlet_Details.Rows
                    ' The blank entry row at the bottom of the grid is skipped so it is not stored
                    ' as an empty record.
                    If row.IsNewRow Then Continue For
                    objRow = objTable.NewRow

                    For Each objColumn In objTable.Columns
                        objRow.Item(objColumn.ColumnName) = row.Cells(objColumn.ColumnName).Value
                    Next
                    objTable.Rows.Add(objRow)
                Next
                .BAT_Table = objTable

                Dim Error_Message As String = ""
                ' Settings.Save reports failure through Error_Message; throwing sends it to the
                ' Catch, which shows it and returns False.
                If Not Settings.Save(m_Configuration, Error_Message) Then Throw New Exception(Error_Message)
                'settings have been saved via the user dialog, so inform dialog for exit
                m_Configuration_Changes_Saved = True
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            Save = False
        End Try
    End Function
    ''' <summary>
    ''' Example: on a fresh unconfigured connector the label shows the pending text plus the
    ''' not-configured message in red and the flag is forced True. After a successful save,
    ''' Configured is True and the flag is False, so it turns black.
    ''' </summary>
    Private Sub Update_Change_State()
        Dim configuration_Issues As String = My.Resources.Message_Connector_Not_Configured

        If m_Configuration.Configured Then configuration_Issues = ""
        With lbl_Change_State
            If m_Configuration_Changed Or (configuration_Issues.Length > 0) Then
                m_Configuration_Changed = True
                .Text = My.Resources.UI_Message_Changes_Pending + configuration_Issues
                .ForeColor = Color.Red
            Else
                .Text = My.Resources.UI_Message_No_Changes_Pending
                .ForeColor = Color.Black
            End If
        End With
    End Sub
#End Region

End Class
