<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Schedule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Main_Layout = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_Trigger_Type = New System.Windows.Forms.Label()
        Me.Trigger_Type = New System.Windows.Forms.ComboBox()
        Me.lbl_Periodic_Span = New System.Windows.Forms.Label()
        Me.lbl_Monthly_Days = New System.Windows.Forms.Label()
        Me.lbl_Weekly_Days = New System.Windows.Forms.Label()
        Me.lbl_Daily_Times = New System.Windows.Forms.Label()
        Me.Monthly_Days = New belneDor_Core.Monthly_Day_And_Time_Picker()
        Me.Weekly_Days = New belneDor_Core.Weekly_Day_And_Time_Picker()
        Me.Daily_Times = New belneDor_Core.Daily_Times_Picker()
        Me.Periodic_Span = New belneDor_Core.Controls.Periodic_Picker()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.lbl_Connector_Key = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Copy_To_Clipboard = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_New = New System.Windows.Forms.ToolStripButton()
        Me.btn_Close = New System.Windows.Forms.ToolStripButton()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.Tab_List = New System.Windows.Forms.TabPage()
        Me.Data_List = New System.Windows.Forms.DataGridView()
        Me.dc_Connector_Key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dc_Trigger_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dc_Trigger_Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dc_Delete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dc_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dc_Edit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Tab_Edit = New System.Windows.Forms.TabPage()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.Statusbar_Information = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Main_Layout.SuspendLayout()
        CType(Me.Periodic_Span, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolBar.SuspendLayout()
        Me.Tabs.SuspendLayout()
        Me.Tab_List.SuspendLayout()
        CType(Me.Data_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Edit.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Main_Layout
        '
        Me.Main_Layout.ColumnCount = 2
        Me.Main_Layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Main_Layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.Main_Layout.Controls.Add(Me.lbl_Trigger_Type, 0, 0)
        Me.Main_Layout.Controls.Add(Me.Trigger_Type, 1, 0)
        Me.Main_Layout.Controls.Add(Me.lbl_Periodic_Span, 0, 1)
        Me.Main_Layout.Controls.Add(Me.lbl_Monthly_Days, 0, 4)
        Me.Main_Layout.Controls.Add(Me.lbl_Weekly_Days, 0, 3)
        Me.Main_Layout.Controls.Add(Me.lbl_Daily_Times, 0, 2)
        Me.Main_Layout.Controls.Add(Me.Monthly_Days, 1, 4)
        Me.Main_Layout.Controls.Add(Me.Weekly_Days, 1, 3)
        Me.Main_Layout.Controls.Add(Me.Daily_Times, 1, 2)
        Me.Main_Layout.Controls.Add(Me.Periodic_Span, 1, 1)
        Me.Main_Layout.Controls.Add(Me.btn_Save, 1, 5)
        Me.Main_Layout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_Layout.Location = New System.Drawing.Point(3, 3)
        Me.Main_Layout.Name = "Main_Layout"
        Me.Main_Layout.RowCount = 6
        Me.Main_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Main_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Main_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Main_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Main_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Main_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Main_Layout.Size = New System.Drawing.Size(702, 359)
        Me.Main_Layout.TabIndex = 0
        '
        'lbl_Trigger_Type
        '
        Me.lbl_Trigger_Type.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Trigger_Type.AutoSize = True
        Me.lbl_Trigger_Type.Location = New System.Drawing.Point(103, 7)
        Me.lbl_Trigger_Type.Name = "lbl_Trigger_Type"
        Me.lbl_Trigger_Type.Size = New System.Drawing.Size(34, 13)
        Me.lbl_Trigger_Type.TabIndex = 1
        Me.lbl_Trigger_Type.Text = "Type:"
        '
        'Trigger_Type
        '
        Me.Trigger_Type.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Trigger_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Trigger_Type.FormattingEnabled = True
        Me.Trigger_Type.Location = New System.Drawing.Point(143, 3)
        Me.Trigger_Type.Name = "Trigger_Type"
        Me.Trigger_Type.Size = New System.Drawing.Size(556, 21)
        Me.Trigger_Type.TabIndex = 2
        '
        'lbl_Periodic_Span
        '
        Me.lbl_Periodic_Span.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Periodic_Span.AutoSize = True
        Me.lbl_Periodic_Span.Location = New System.Drawing.Point(105, 33)
        Me.lbl_Periodic_Span.Name = "lbl_Periodic_Span"
        Me.lbl_Periodic_Span.Size = New System.Drawing.Size(32, 13)
        Me.lbl_Periodic_Span.TabIndex = 1
        Me.lbl_Periodic_Span.Text = "# ==:"
        '
        'lbl_Monthly_Days
        '
        Me.lbl_Monthly_Days.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Monthly_Days.AutoSize = True
        Me.lbl_Monthly_Days.Location = New System.Drawing.Point(64, 229)
        Me.lbl_Monthly_Days.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lbl_Monthly_Days.Name = "lbl_Monthly_Days"
        Me.lbl_Monthly_Days.Size = New System.Drawing.Size(73, 13)
        Me.lbl_Monthly_Days.TabIndex = 1
        Me.lbl_Monthly_Days.Text = "Select Day(s):"
        '
        'lbl_Weekly_Days
        '
        Me.lbl_Weekly_Days.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Weekly_Days.AutoSize = True
        Me.lbl_Weekly_Days.Location = New System.Drawing.Point(64, 119)
        Me.lbl_Weekly_Days.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lbl_Weekly_Days.Name = "lbl_Weekly_Days"
        Me.lbl_Weekly_Days.Size = New System.Drawing.Size(73, 13)
        Me.lbl_Weekly_Days.TabIndex = 1
        Me.lbl_Weekly_Days.Text = "Select Day(s):"
        '
        'lbl_Daily_Times
        '
        Me.lbl_Daily_Times.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Daily_Times.AutoSize = True
        Me.lbl_Daily_Times.Location = New System.Drawing.Point(60, 61)
        Me.lbl_Daily_Times.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lbl_Daily_Times.Name = "lbl_Daily_Times"
        Me.lbl_Daily_Times.Size = New System.Drawing.Size(77, 13)
        Me.lbl_Daily_Times.TabIndex = 1
        Me.lbl_Daily_Times.Text = "Select Time(s):"
        '
        'Monthly_Days
        '
        Me.Monthly_Days.Data = "~12:00 AM"
        Me.Monthly_Days.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Monthly_Days.Location = New System.Drawing.Point(143, 224)
        Me.Monthly_Days.Name = "Monthly_Days"
        Me.Monthly_Days.Size = New System.Drawing.Size(556, 98)
        Me.Monthly_Days.TabIndex = 10
        '
        'Weekly_Days
        '
        Me.Weekly_Days.AutoSize = True
        Me.Weekly_Days.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Weekly_Days.Data = ""
        Me.Weekly_Days.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Weekly_Days.Location = New System.Drawing.Point(143, 114)
        Me.Weekly_Days.Name = "Weekly_Days"
        Me.Weekly_Days.Size = New System.Drawing.Size(556, 104)
        Me.Weekly_Days.TabIndex = 9
        '
        'Daily_Times
        '
        Me.Daily_Times.AutoSize = True
        Me.Daily_Times.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Daily_Times.Data = ""
        Me.Daily_Times.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Daily_Times.Location = New System.Drawing.Point(143, 56)
        Me.Daily_Times.Name = "Daily_Times"
        Me.Daily_Times.Size = New System.Drawing.Size(556, 52)
        Me.Daily_Times.TabIndex = 11
        '
        'Periodic_Span
        '
        Me.Periodic_Span.Data = 1
        Me.Periodic_Span.Location = New System.Drawing.Point(143, 30)
        Me.Periodic_Span.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.Periodic_Span.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Periodic_Span.Name = "Periodic_Span"
        Me.Periodic_Span.Periodic_Mode = belneDor_Core.Scheduler.Queue.Trigger_Types.Periodic_Minutes
        Me.Periodic_Span.Size = New System.Drawing.Size(100, 20)
        Me.Periodic_Span.TabIndex = 12
        Me.Periodic_Span.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.AutoSize = True
        Me.btn_Save.Location = New System.Drawing.Point(624, 333)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 8
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_Connector_Key, Me.ToolStripSeparator1, Me.btn_Copy_To_Clipboard, Me.ToolStripSeparator2, Me.btn_New, Me.btn_Close})
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(716, 25)
        Me.ToolBar.TabIndex = 1
        Me.ToolBar.Text = "ToolBar"
        '
        'lbl_Connector_Key
        '
        Me.lbl_Connector_Key.Name = "lbl_Connector_Key"
        Me.lbl_Connector_Key.Size = New System.Drawing.Size(86, 22)
        Me.lbl_Connector_Key.Text = "For Connector:"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btn_Copy_To_Clipboard
        '
        Me.btn_Copy_To_Clipboard.Image = My.Resources.Resources.copy
        Me.btn_Copy_To_Clipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Copy_To_Clipboard.Name = "btn_Copy_To_Clipboard"
        Me.btn_Copy_To_Clipboard.Size = New System.Drawing.Size(133, 22)
        Me.btn_Copy_To_Clipboard.Text = "Copy to Clipboard..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btn_New
        '
        Me.btn_New.Image = My.Resources.Resources.clock
        Me.btn_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(51, 22)
        Me.btn_New.Text = "New"
        '
        'btn_Close
        '
        Me.btn_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Close.Image = My.Resources.Resources.close
        Me.btn_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(23, 22)
        Me.btn_Close.Text = "Close"
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.Tab_List)
        Me.Tabs.Controls.Add(Me.Tab_Edit)
        Me.Tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabs.Location = New System.Drawing.Point(0, 25)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(716, 391)
        Me.Tabs.TabIndex = 2
        '
        'Tab_List
        '
        Me.Tab_List.Controls.Add(Me.Data_List)
        Me.Tab_List.Location = New System.Drawing.Point(4, 22)
        Me.Tab_List.Name = "Tab_List"
        Me.Tab_List.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_List.Size = New System.Drawing.Size(708, 404)
        Me.Tab_List.TabIndex = 0
        Me.Tab_List.Text = "Existing Schedule Items"
        Me.Tab_List.UseVisualStyleBackColor = True
        '
        'Data_List
        '
        Me.Data_List.AllowUserToAddRows = False
        Me.Data_List.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Data_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Data_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Data_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dc_Connector_Key, Me.dc_Trigger_Type, Me.dc_Trigger_Data, Me.dc_Delete, Me.dc_Description, Me.dc_Edit})
        Me.Data_List.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Data_List.Location = New System.Drawing.Point(3, 3)
        Me.Data_List.MultiSelect = False
        Me.Data_List.Name = "Data_List"
        Me.Data_List.ReadOnly = True
        Me.Data_List.RowHeadersVisible = False
        Me.Data_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Data_List.Size = New System.Drawing.Size(702, 398)
        Me.Data_List.TabIndex = 0
        '
        'dc_Connector_Key
        '
        Me.dc_Connector_Key.DataPropertyName = "Connector_Key"
        Me.dc_Connector_Key.HeaderText = "Connector_Key"
        Me.dc_Connector_Key.Name = "dc_Connector_Key"
        Me.dc_Connector_Key.ReadOnly = True
        Me.dc_Connector_Key.Visible = False
        '
        'dc_Trigger_Type
        '
        Me.dc_Trigger_Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Trigger_Type.DataPropertyName = "Trigger_Type"
        Me.dc_Trigger_Type.HeaderText = "Trigger_Type"
        Me.dc_Trigger_Type.Name = "dc_Trigger_Type"
        Me.dc_Trigger_Type.ReadOnly = True
        Me.dc_Trigger_Type.Visible = False
        '
        'dc_Trigger_Data
        '
        Me.dc_Trigger_Data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Trigger_Data.DataPropertyName = "Trigger_Data"
        Me.dc_Trigger_Data.HeaderText = "Trigger_Data"
        Me.dc_Trigger_Data.Name = "dc_Trigger_Data"
        Me.dc_Trigger_Data.ReadOnly = True
        Me.dc_Trigger_Data.Visible = False
        '
        'dc_Delete
        '
        Me.dc_Delete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Delete.HeaderText = "Delete"
        Me.dc_Delete.Image = My.Resources.Resources.delete
        Me.dc_Delete.Name = "dc_Delete"
        Me.dc_Delete.ReadOnly = True
        Me.dc_Delete.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dc_Delete.Width = 55
        '
        'dc_Description
        '
        Me.dc_Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dc_Description.DataPropertyName = "Description"
        Me.dc_Description.HeaderText = "Description"
        Me.dc_Description.Name = "dc_Description"
        Me.dc_Description.ReadOnly = True
        '
        'dc_Edit
        '
        Me.dc_Edit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Edit.HeaderText = "Edit"
        Me.dc_Edit.Image = My.Resources.Resources.edit
        Me.dc_Edit.Name = "dc_Edit"
        Me.dc_Edit.ReadOnly = True
        Me.dc_Edit.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dc_Edit.Width = 38
        '
        'Tab_Edit
        '
        Me.Tab_Edit.Controls.Add(Me.Main_Layout)
        Me.Tab_Edit.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Edit.Name = "Tab_Edit"
        Me.Tab_Edit.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Edit.Size = New System.Drawing.Size(708, 365)
        Me.Tab_Edit.TabIndex = 1
        Me.Tab_Edit.Text = "Edit Schedule Item"
        Me.Tab_Edit.UseVisualStyleBackColor = True
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Statusbar_Information})
        Me.StatusBar.Location = New System.Drawing.Point(0, 416)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(716, 22)
        Me.StatusBar.TabIndex = 3
        Me.StatusBar.Text = "StatusStrip1"
        '
        'Statusbar_Information
        '
        Me.Statusbar_Information.Name = "Statusbar_Information"
        Me.Statusbar_Information.Size = New System.Drawing.Size(42, 17)
        Me.Statusbar_Information.Text = "Ready."
        '
        'Schedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 438)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Schedule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schedule"
        Me.Main_Layout.ResumeLayout(False)
        Me.Main_Layout.PerformLayout()
        CType(Me.Periodic_Span, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.Tabs.ResumeLayout(False)
        Me.Tab_List.ResumeLayout(False)
        CType(Me.Data_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Edit.ResumeLayout(False)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Main_Layout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents lbl_Trigger_Type As System.Windows.Forms.Label
    Friend WithEvents Trigger_Type As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Periodic_Span As System.Windows.Forms.Label
    Friend WithEvents lbl_Daily_Times As System.Windows.Forms.Label
    Friend WithEvents lbl_Weekly_Days As System.Windows.Forms.Label
    Friend WithEvents lbl_Monthly_Days As System.Windows.Forms.Label
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents Tab_List As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Edit As System.Windows.Forms.TabPage
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents Data_List As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_Connector_Key As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents Weekly_Days As belneDor_Core.Weekly_Day_And_Time_Picker
    Friend WithEvents Monthly_Days As belneDor_Core.Monthly_Day_And_Time_Picker
    Friend WithEvents Daily_Times As belneDor_Core.Daily_Times_Picker
    Friend WithEvents Periodic_Span As belneDor_Core.Controls.Periodic_Picker
    Friend WithEvents Statusbar_Information As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dc_Connector_Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Trigger_Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Trigger_Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Delete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dc_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Edit As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btn_Copy_To_Clipboard As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
