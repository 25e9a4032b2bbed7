<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Console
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Data_List = New System.Windows.Forms.DataGridView
        Me.dc_Connector_Key = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Connector_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Connector_Description = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Connector_Access_Type = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Configured = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dc_Configure = New System.Windows.Forms.DataGridViewImageColumn
        Me.dc_Schedule = New System.Windows.Forms.DataGridViewImageColumn
        Me.dc_Active = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dc_Status = New System.Windows.Forms.DataGridViewImageColumn
        Me.dc_Last_Run_Date = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Last_Records_Returned = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Last_Status_Message = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.StatusBar_Information = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.btn_Refresh_Available_Connectors = New System.Windows.Forms.ToolStripButton
        Me.btn_Close = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Save = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Scheduler_Service = New System.Windows.Forms.ToolStripButton
        Me.mnu_Main = New System.Windows.Forms.MenuStrip
        Me.mnu_System = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_System_Refresh = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_System_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_System_License = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_System_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Help_About = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.Data_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusBar.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.mnu_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Data_List
        '
        Me.Data_List.AllowUserToAddRows = False
        Me.Data_List.AllowUserToDeleteRows = False
        Me.Data_List.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Data_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Data_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Data_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dc_Connector_Key, Me.dc_Connector_Name, Me.dc_Connector_Description, Me.dc_Connector_Access_Type, Me.dc_Configured, Me.dc_Configure, Me.dc_Schedule, Me.dc_Active, Me.dc_Status, Me.dc_Last_Run_Date, Me.dc_Last_Records_Returned, Me.dc_Last_Status_Message})
        Me.Data_List.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Data_List.Location = New System.Drawing.Point(0, 49)
        Me.Data_List.Name = "Data_List"
        Me.Data_List.RowHeadersVisible = False
        Me.Data_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Data_List.Size = New System.Drawing.Size(962, 425)
        Me.Data_List.TabIndex = 0
        '
        'dc_Connector_Key
        '
        Me.dc_Connector_Key.DataPropertyName = "Connector_Key"
        Me.dc_Connector_Key.Frozen = True
        Me.dc_Connector_Key.HeaderText = "Connector_Key"
        Me.dc_Connector_Key.Name = "dc_Connector_Key"
        Me.dc_Connector_Key.ReadOnly = True
        Me.dc_Connector_Key.Visible = False
        Me.dc_Connector_Key.Width = 109
        '
        'dc_Connector_Name
        '
        Me.dc_Connector_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Connector_Name.DataPropertyName = "Connector_Name"
        Me.dc_Connector_Name.Frozen = True
        Me.dc_Connector_Name.HeaderText = "Connector Name"
        Me.dc_Connector_Name.Name = "dc_Connector_Name"
        Me.dc_Connector_Name.ReadOnly = True
        Me.dc_Connector_Name.Width = 127
        '
        'dc_Connector_Description
        '
        Me.dc_Connector_Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dc_Connector_Description.DataPropertyName = "Connector_Description"
        Me.dc_Connector_Description.HeaderText = "Description"
        Me.dc_Connector_Description.Name = "dc_Connector_Description"
        Me.dc_Connector_Description.ReadOnly = True
        '
        'dc_Connector_Access_Type
        '
        Me.dc_Connector_Access_Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Connector_Access_Type.DataPropertyName = "Connector_Access_Type"
        Me.dc_Connector_Access_Type.HeaderText = "Access Type"
        Me.dc_Connector_Access_Type.Name = "dc_Connector_Access_Type"
        Me.dc_Connector_Access_Type.ReadOnly = True
        Me.dc_Connector_Access_Type.Width = 101
        '
        'dc_Configured
        '
        Me.dc_Configured.DataPropertyName = "Configured"
        Me.dc_Configured.HeaderText = "Configured"
        Me.dc_Configured.Name = "dc_Configured"
        Me.dc_Configured.ReadOnly = True
        Me.dc_Configured.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dc_Configured.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dc_Configured.Visible = False
        '
        'dc_Configure
        '
        Me.dc_Configure.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Configure.HeaderText = "Configure"
        Me.dc_Configure.Image = Global.belneDor_Core.My.Resources.Resources.configure_incomplete
        Me.dc_Configure.Name = "dc_Configure"
        Me.dc_Configure.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dc_Configure.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dc_Configure.Width = 94
        '
        'dc_Schedule
        '
        Me.dc_Schedule.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Schedule.HeaderText = "Scheduled"
        Me.dc_Schedule.Image = Global.belneDor_Core.My.Resources.Resources.clock_disabled
        Me.dc_Schedule.Name = "dc_Schedule"
        Me.dc_Schedule.ReadOnly = True
        Me.dc_Schedule.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dc_Schedule.Width = 81
        '
        'dc_Active
        '
        Me.dc_Active.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Active.DataPropertyName = "Active"
        Me.dc_Active.FalseValue = "False"
        Me.dc_Active.HeaderText = "Active"
        Me.dc_Active.Name = "dc_Active"
        Me.dc_Active.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dc_Active.TrueValue = "True"
        Me.dc_Active.Width = 50
        '
        'dc_Status
        '
        Me.dc_Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Status.HeaderText = "Status"
        Me.dc_Status.Image = Global.belneDor_Core.My.Resources.Resources.info_info_disabled
        Me.dc_Status.Name = "dc_Status"
        Me.dc_Status.ReadOnly = True
        Me.dc_Status.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dc_Status.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dc_Status.Width = 72
        '
        'dc_Last_Run_Date
        '
        Me.dc_Last_Run_Date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Last_Run_Date.DataPropertyName = "Last_Run_Date"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dc_Last_Run_Date.DefaultCellStyle = DataGridViewCellStyle2
        Me.dc_Last_Run_Date.HeaderText = "Last Run Date"
        Me.dc_Last_Run_Date.Name = "dc_Last_Run_Date"
        Me.dc_Last_Run_Date.ReadOnly = True
        Me.dc_Last_Run_Date.Width = 86
        '
        'dc_Last_Records_Returned
        '
        Me.dc_Last_Records_Returned.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Last_Records_Returned.DataPropertyName = "Last_Records_Returned"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.dc_Last_Records_Returned.DefaultCellStyle = DataGridViewCellStyle3
        Me.dc_Last_Records_Returned.HeaderText = "Last Records Processed"
        Me.dc_Last_Records_Returned.Name = "dc_Last_Records_Returned"
        Me.dc_Last_Records_Returned.ReadOnly = True
        Me.dc_Last_Records_Returned.Width = 110
        '
        'dc_Last_Status_Message
        '
        Me.dc_Last_Status_Message.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dc_Last_Status_Message.DataPropertyName = "Last_Status_Message"
        Me.dc_Last_Status_Message.HeaderText = "Last Status Message"
        Me.dc_Last_Status_Message.Name = "dc_Last_Status_Message"
        Me.dc_Last_Status_Message.ReadOnly = True
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar_Information})
        Me.StatusBar.Location = New System.Drawing.Point(0, 474)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(962, 22)
        Me.StatusBar.TabIndex = 1
        Me.StatusBar.Text = "StatusBar"
        '
        'StatusBar_Information
        '
        Me.StatusBar_Information.Name = "StatusBar_Information"
        Me.StatusBar_Information.Size = New System.Drawing.Size(42, 17)
        Me.StatusBar_Information.Text = "Ready."
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Refresh_Available_Connectors, Me.btn_Close, Me.ToolStripSeparator1, Me.btn_Save, Me.ToolStripSeparator2, Me.btn_Scheduler_Service})
        Me.ToolBar.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(962, 25)
        Me.ToolBar.TabIndex = 2
        Me.ToolBar.Text = "ToolBar"
        '
        'btn_Refresh_Available_Connectors
        '
        Me.btn_Refresh_Available_Connectors.Image = Global.belneDor_Core.My.Resources.Resources.refresh
        Me.btn_Refresh_Available_Connectors.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Refresh_Available_Connectors.Name = "btn_Refresh_Available_Connectors"
        Me.btn_Refresh_Available_Connectors.Size = New System.Drawing.Size(130, 22)
        Me.btn_Refresh_Available_Connectors.Text = "Refresh Connectors"
        '
        'btn_Close
        '
        Me.btn_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Close.Image = Global.belneDor_Core.My.Resources.Resources.close
        Me.btn_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(23, 22)
        Me.btn_Close.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btn_Save
        '
        Me.btn_Save.Image = Global.belneDor_Core.My.Resources.Resources.save
        Me.btn_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(258, 22)
        Me.btn_Save.Text = "Save Changes and Refresh Scheduler Queue"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btn_Scheduler_Service
        '
        Me.btn_Scheduler_Service.Image = Global.belneDor_Core.My.Resources.Resources.stop_service
        Me.btn_Scheduler_Service.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Scheduler_Service.Name = "btn_Scheduler_Service"
        Me.btn_Scheduler_Service.Size = New System.Drawing.Size(148, 22)
        Me.btn_Scheduler_Service.Text = "Scheduler Service State"
        Me.btn_Scheduler_Service.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'mnu_Main
        '
        Me.mnu_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_System, Me.mnu_Help})
        Me.mnu_Main.Location = New System.Drawing.Point(0, 0)
        Me.mnu_Main.Name = "mnu_Main"
        Me.mnu_Main.Size = New System.Drawing.Size(962, 24)
        Me.mnu_Main.TabIndex = 3
        Me.mnu_Main.Text = "MenuStrip1"
        '
        'mnu_System
        '
        Me.mnu_System.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_System_Refresh, Me.mnu_System_Save, Me.ToolStripMenuItem2, Me.mnu_System_License, Me.ToolStripMenuItem1, Me.mnu_System_Exit})
        Me.mnu_System.Name = "mnu_System"
        Me.mnu_System.Size = New System.Drawing.Size(57, 20)
        Me.mnu_System.Text = "&System"
        '
        'mnu_System_Refresh
        '
        Me.mnu_System_Refresh.Image = Global.belneDor_Core.My.Resources.Resources.refresh
        Me.mnu_System_Refresh.Name = "mnu_System_Refresh"
        Me.mnu_System_Refresh.Size = New System.Drawing.Size(305, 22)
        Me.mnu_System_Refresh.Text = "Refresh Connectors"
        '
        'mnu_System_Save
        '
        Me.mnu_System_Save.Image = Global.belneDor_Core.My.Resources.Resources.save
        Me.mnu_System_Save.Name = "mnu_System_Save"
        Me.mnu_System_Save.Size = New System.Drawing.Size(305, 22)
        Me.mnu_System_Save.Text = "&Save Changes and Refresh Scheduler Queue"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(302, 6)
        '
        'mnu_System_License
        '
        Me.mnu_System_License.Image = Global.belneDor_Core.My.Resources.Resources.license
        Me.mnu_System_License.Name = "mnu_System_License"
        Me.mnu_System_License.Size = New System.Drawing.Size(305, 22)
        Me.mnu_System_License.Text = "&License..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(302, 6)
        '
        'mnu_System_Exit
        '
        Me.mnu_System_Exit.Image = Global.belneDor_Core.My.Resources.Resources.close
        Me.mnu_System_Exit.Name = "mnu_System_Exit"
        Me.mnu_System_Exit.Size = New System.Drawing.Size(305, 22)
        Me.mnu_System_Exit.Text = "E&xit"
        '
        'mnu_Help
        '
        Me.mnu_Help.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnu_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Help_About})
        Me.mnu_Help.Name = "mnu_Help"
        Me.mnu_Help.Size = New System.Drawing.Size(44, 20)
        Me.mnu_Help.Text = "&Help"
        '
        'mnu_Help_About
        '
        Me.mnu_Help_About.Image = Global.belneDor_Core.My.Resources.Resources.info_info
        Me.mnu_Help_About.Name = "mnu_Help_About"
        Me.mnu_Help_About.Size = New System.Drawing.Size(116, 22)
        Me.mnu_Help_About.Text = "&About..."
        '
        'Console
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(962, 496)
        Me.Controls.Add(Me.Data_List)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.mnu_Main)
        Me.MainMenuStrip = Me.mnu_Main
        Me.Name = "Console"
        Me.Text = "Title"
        CType(Me.Data_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.mnu_Main.ResumeLayout(False)
        Me.mnu_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Data_List As System.Windows.Forms.DataGridView
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBar_Information As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_System As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_System_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Help_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_System_License As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dc_Connector_Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Connector_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Connector_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Connector_Access_Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Configured As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dc_Configure As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dc_Schedule As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dc_Active As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dc_Status As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dc_Last_Run_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Last_Records_Returned As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Last_Status_Message As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnu_System_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Refresh_Available_Connectors As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_System_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Scheduler_Service As System.Windows.Forms.ToolStripButton
End Class
