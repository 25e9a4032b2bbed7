''' <summary>
''' Edits the connector's settings: Call Service, Robust Logging and the rows of Endpoint_Table. Save marks
''' the connector configured; closing with unsaved changes asks first.
''' </summary>
Public Class Configuration
    ''' <summary>
    ''' Holds the settings read in Load. Endpoint_Table is bound to the grid, so grid edits change
    ''' this object directly, while Save copies in only the two check boxes.
    ''' </summary>
    Private m_Configuration As Settings.Configuration_Data
    ''' <summary>
    ''' Set by any change event, and also forced to True by Update_Change_State while the connector
    ''' is not configured. It is cleared only by a successful Save.
    ''' </summary>
    Private m_Configuration_Changed As Boolean = False
    ''' <summary>
    ''' Once any Save succeeds this stays True, so the form returns OK even if later edits were
    ''' discarded on close.
    ''' </summary>
    Private m_Configuration_Changes_Saved As Boolean = False

    Private Sub This_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Toolbar_Save.Text = My.Resources.UI_Button_Save
        Toolbar_Close.Text = My.Resources.UI_Button_Close
        chk_Call_Service.Text = My.Resources.UI_Call_Service
        chk_Robust_Logging.Text = My.Resources.UI_Robust_Logging
        m_Configuration = Settings.Read("")
        chk_Call_Service.Checked = m_Configuration.Call_Service
        chk_Robust_Logging.Checked = m_Configuration.Robust_Logging
        ' Setting DataSource generates one column per table field, named after the field.
        ' Replace_Column finds those columns by name, so it must run after this line.
        dgv_Items.DataSource = m_Configuration.Endpoint_Table
        ' The cells of this column offer only these five strings as choices.
        Replace_Column(New DataGridViewComboBoxColumn, "Scheduling_Frequency", "Minute(s)", "Hour(s)", "Day(s)", "Week(s)", "Month(s)")
        Replace_Column(New DataGridViewCheckBoxColumn, "Active")
        Replace_Column(New DataGridViewCheckBoxColumn, "Use SSL?")
        Replace_Column(New DataGridViewCheckBoxColumn, "Use TLS?")
        Replace_Column(New DataGridViewCheckBoxColumn, "Attachments in Body")
        ' The handlers are attached only after the values are loaded and the columns are replaced,
        ' so setting Checked and binding the grid during load do not mark the form as changed.
        AddHandler chk_Call_Service.CheckedChanged, AddressOf Configuration_Changed
        AddHandler chk_Robust_Logging.CheckedChanged, AddressOf Configuration_Changed
        ' CellValueChanged also fires for values written in code, such as the folder path and the
        ' mail fields set on double-click, so those count as changes too.
        AddHandler dgv_Items.CellValueChanged, AddressOf Configuration_Changed
        AddHandler dgv_Items.UserDeletedRow, AddressOf Configuration_Changed
        ' This sets the label for the loaded state. An unconfigured connector shows pending
        ' changes straight away.
        Update_Change_State()
    End Sub

    ''' <summary>
    ''' Puts a combo or check box column in the place of the bound text column, bound to the same field.
    ''' </summary>
    Private Sub Replace_Column(ByVal Column As DataGridViewColumn, ByVal Column_Name As String, ByVal ParamArray Items() As String)
        ' If no column has this name, Columns returns Nothing and reading Index throws. Removing
        ' and inserting at the same index keeps the column order.
        Dim Field_Index As Integer = dgv_Items.Columns(Column_Name).Index
        dgv_Items.Columns.RemoveAt(Field_Index)
        Column.Name = Column_Name
        Column.DataPropertyName = Column_Name
        ' Only combo columns use Items, and the check box calls pass none.
        If TypeOf Column Is DataGridViewComboBoxColumn Then CType(Column, DataGridViewComboBoxColumn).Items.AddRange(Items)
        dgv_Items.Columns.Insert(Field_Index, Column)
    End Sub

    Private Sub dgv_Items_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_Items.CellDoubleClick
        ' A RowIndex of -1 is the column header row, so double-clicking a header does nothing.
        If e.RowIndex < 0 Then Return
        Select Case dgv_Items.Columns(e.ColumnIndex).Name
            Case "Output Folder", "Archive Folder"
                With New FolderBrowserDialog
                    ' Cancelling the folder dialog leaves the cell unchanged.
                    If .ShowDialog = DialogResult.OK Then dgv_Items.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = .SelectedPath
                End With
            Case "To", "CC", "BCC", "Subject", "Email Body"
                ' Whichever of these five cells is double-clicked, all five fields are edited
                ' together.
                Edit_Email_Item(dgv_Items.Rows(e.RowIndex))
        End Select
    End Sub

    ''' <summary>
    ''' Opens the default Email_Item_Editor on the row's addresses, subject and body, and takes its
    ''' values back into the row on OK.
    ''' </summary>
    Private Sub Edit_Email_Item(ByVal Row As DataGridViewRow)
        ' The double-click has put the cell into edit mode; ending it first keeps the values
        ' written below from being overwritten by the edit.
        dgv_Items.EndEdit()
        With Email_Item_Editor
            ' A DBNull field gives an empty string here.
            .To_Address = Row.Cells("To").Value.ToString
            .CC_Address = Row.Cells("CC").Value.ToString
            .BCC_Address = Row.Cells("BCC").Value.ToString
            .Subject = Row.Cells("Subject").Value.ToString
            .Body = Row.Cells("Email Body").Value.ToString
            ' On Cancel the row is left as it was. On OK, writing the cells fires
            ' CellValueChanged, which marks the configuration as changed.
            If .ShowDialog() = DialogResult.OK Then
                Row.Cells("To").Value = .To_Address
                Row.Cells("CC").Value = .CC_Address
                Row.Cells("BCC").Value = .BCC_Address
                Row.Cells("Subject").Value = .Subject
                Row.Cells("Email Body").Value = .Body
            End If
        End With
    End Sub

    Private Sub Configuration_Changed(ByVal sender As Object, ByVal e As EventArgs)
        m_Configuration_Changed = True
        Update_Change_State()
    End Sub

    Private Sub Toolbar_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Toolbar_Save.Click
        ' This commits a cell that is still being edited, so its value reaches the bound table
        ' before it is saved.
        dgv_Items.EndEdit()
        ' Configured is set before saving so that it is written. If the save fails, it still stays
        ' True in memory, so the label then shows pending changes without the not-configured
        ' message.
        m_Configuration.Configured = True
        m_Configuration.Call_Service = chk_Call_Service.Checked
        m_Configuration.Robust_Logging = chk_Robust_Logging.Checked
        Dim Message As String = ""
        If Settings.Save(m_Configuration, Message) Then
            m_Configuration_Changes_Saved = True
            m_Configuration_Changed = False
        Else
            ' The message box is shown only when Save returns False.
            MsgBox(Message)
        End If
        Update_Change_State()
    End Sub

    Private Sub Toolbar_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub

    Private Sub Configuration_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The user is asked only while changes are pending, which includes an unconfigured
        ' connector. No cancels the close, and Yes closes and drops the unsaved edits.
        If m_Configuration_Changed AndAlso MsgBox(My.Resources.Message_Discard_Changes, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, My.Resources.Title_Discard_Changes) = MsgBoxResult.No Then
            e.Cancel = True
        End If
        ' DialogResult is set even when the close is cancelled. It is OK if any save succeeded
        ' while the form was open, and Cancel otherwise.
        Me.DialogResult = If(m_Configuration_Changes_Saved, DialogResult.OK, DialogResult.Cancel)
    End Sub

    Private Sub Update_Change_State()
        ' For example, with Configured False the issue text is not empty, so the label turns red
        ' with both messages. With Configured True and no edits, it shows the black no-changes
        ' message.
        Dim Configuration_Issues As String = If(m_Configuration.Configured, "", My.Resources.Message_Connector_Not_Configured)
        If m_Configuration_Changed Or Configuration_Issues.Length > 0 Then
            m_Configuration_Changed = True
            lbl_Change_State.Text = My.Resources.UI_Message_Changes_Pending & Configuration_Issues
            lbl_Change_State.ForeColor = Color.Red
        Else
            lbl_Change_State.Text = My.Resources.UI_Message_No_Changes_Pending
            lbl_Change_State.ForeColor = Color.Black
        End If
    End Sub

End Class
