<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Status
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
        Me.Data_List_Log = New System.Windows.Forms.DataGridView
        Me.dc_Date_And_Time = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Source = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Source_Sub = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Entry_Type = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Is_Error = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.dc_Message = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dc_Additional_Data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.lbl_Connector_Key = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Close = New System.Windows.Forms.ToolStripButton
        Me.btn_Refresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Copy_To_Clipboard = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Clear_Log = New System.Windows.Forms.ToolStripButton
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.Statusbar_Information = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.Data_List_Log, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolBar.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Data_List_Log
        '
        Me.Data_List_Log.AllowUserToAddRows = False
        Me.Data_List_Log.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Data_List_Log.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Data_List_Log.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Data_List_Log.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dc_Date_And_Time, Me.dc_Source, Me.dc_Source_Sub, Me.dc_Entry_Type, Me.dc_Is_Error, Me.dc_Message, Me.dc_Additional_Data})
        Me.Data_List_Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Data_List_Log.Location = New System.Drawing.Point(0, 25)
        Me.Data_List_Log.Name = "Data_List_Log"
        Me.Data_List_Log.ReadOnly = True
        Me.Data_List_Log.RowHeadersVisible = False
        Me.Data_List_Log.Size = New System.Drawing.Size(828, 432)
        Me.Data_List_Log.TabIndex = 0
        '
        'dc_Date_And_Time
        '
        Me.dc_Date_And_Time.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Date_And_Time.DataPropertyName = "Date_And_Time"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dc_Date_And_Time.DefaultCellStyle = DataGridViewCellStyle2
        Me.dc_Date_And_Time.Frozen = True
        Me.dc_Date_And_Time.HeaderText = "Timestamp"
        Me.dc_Date_And_Time.Name = "dc_Date_And_Time"
        Me.dc_Date_And_Time.ReadOnly = True
        Me.dc_Date_And_Time.Width = 92
        '
        'dc_Source
        '
        Me.dc_Source.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Source.DataPropertyName = "Source"
        Me.dc_Source.HeaderText = "Source"
        Me.dc_Source.Name = "dc_Source"
        Me.dc_Source.ReadOnly = True
        Me.dc_Source.Width = 72
        '
        'dc_Source_Sub
        '
        Me.dc_Source_Sub.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Source_Sub.DataPropertyName = "Source_Sub"
        Me.dc_Source_Sub.HeaderText = "Sub-Source"
        Me.dc_Source_Sub.Name = "dc_Source_Sub"
        Me.dc_Source_Sub.ReadOnly = True
        Me.dc_Source_Sub.Width = 98
        '
        'dc_Entry_Type
        '
        Me.dc_Entry_Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Entry_Type.DataPropertyName = "Entry_Type"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dc_Entry_Type.DefaultCellStyle = DataGridViewCellStyle3
        Me.dc_Entry_Type.HeaderText = "Code"
        Me.dc_Entry_Type.Name = "dc_Entry_Type"
        Me.dc_Entry_Type.ReadOnly = True
        Me.dc_Entry_Type.Width = 61
        '
        'dc_Is_Error
        '
        Me.dc_Is_Error.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Is_Error.DataPropertyName = "Is_Error"
        Me.dc_Is_Error.FalseValue = "False"
        Me.dc_Is_Error.HeaderText = "Is Error"
        Me.dc_Is_Error.Name = "dc_Is_Error"
        Me.dc_Is_Error.ReadOnly = True
        Me.dc_Is_Error.TrueValue = "True"
        Me.dc_Is_Error.Width = 54
        '
        'dc_Message
        '
        Me.dc_Message.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Message.DataPropertyName = "Message"
        Me.dc_Message.HeaderText = "Message"
        Me.dc_Message.Name = "dc_Message"
        Me.dc_Message.ReadOnly = True
        Me.dc_Message.Width = 82
        '
        'dc_Additional_Data
        '
        Me.dc_Additional_Data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dc_Additional_Data.DataPropertyName = "Additional_Data"
        Me.dc_Additional_Data.HeaderText = "Additional Data"
        Me.dc_Additional_Data.Name = "dc_Additional_Data"
        Me.dc_Additional_Data.ReadOnly = True
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_Connector_Key, Me.ToolStripSeparator1, Me.btn_Close, Me.btn_Refresh, Me.ToolStripSeparator2, Me.btn_Copy_To_Clipboard, Me.ToolStripSeparator3, Me.btn_Clear_Log})
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(828, 25)
        Me.ToolBar.TabIndex = 4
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
        'btn_Refresh
        '
        Me.btn_Refresh.Image = My.Resources.Resources.refresh
        Me.btn_Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Size = New System.Drawing.Size(89, 22)
        Me.btn_Refresh.Text = "Refresh Log"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btn_Copy_To_Clipboard
        '
        Me.btn_Copy_To_Clipboard.Image = My.Resources.Resources.copy
        Me.btn_Copy_To_Clipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Copy_To_Clipboard.Name = "btn_Copy_To_Clipboard"
        Me.btn_Copy_To_Clipboard.Size = New System.Drawing.Size(133, 22)
        Me.btn_Copy_To_Clipboard.Text = "Copy to Clipboard..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btn_Clear_Log
        '
        Me.btn_Clear_Log.Image = My.Resources.Resources.clear_logs
        Me.btn_Clear_Log.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Clear_Log.Name = "btn_Clear_Log"
        Me.btn_Clear_Log.Size = New System.Drawing.Size(77, 22)
        Me.btn_Clear_Log.Text = "Clear Log"
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Statusbar_Information})
        Me.StatusBar.Location = New System.Drawing.Point(0, 457)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(828, 22)
        Me.StatusBar.TabIndex = 6
        Me.StatusBar.Text = "StatusStrip1"
        '
        'Statusbar_Information
        '
        Me.Statusbar_Information.Name = "Statusbar_Information"
        Me.Statusbar_Information.Size = New System.Drawing.Size(42, 17)
        Me.Statusbar_Information.Text = "Ready."
        '
        'Status
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 479)
        Me.Controls.Add(Me.Data_List_Log)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.StatusBar)
        Me.MinimizeBox = False
        Me.Name = "Status"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Status"
        CType(Me.Data_List_Log, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents lbl_Connector_Key As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents btn_Copy_To_Clipboard As System.Windows.Forms.ToolStripButton
    Friend WithEvents Statusbar_Information As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Clear_Log As System.Windows.Forms.ToolStripButton
    Friend WithEvents Data_List_Log As System.Windows.Forms.DataGridView
    Friend WithEvents btn_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dc_Date_And_Time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Source As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Source_Sub As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Entry_Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Is_Error As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dc_Message As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Additional_Data As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
