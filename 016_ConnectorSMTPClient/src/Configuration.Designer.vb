<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuration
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Toolbar = New System.Windows.Forms.ToolStrip
        Me.Toolbar_Save = New System.Windows.Forms.ToolStripButton
        Me.lbl_Change_State = New System.Windows.Forms.ToolStripLabel
        Me.Toolbar_Close = New System.Windows.Forms.ToolStripButton
        Me.chk_Call_Service = New System.Windows.Forms.CheckBox
        Me.chk_Robust_Logging = New System.Windows.Forms.CheckBox
        Me.dgv_Items = New System.Windows.Forms.DataGridView
        CType(Me.dgv_Items, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Toolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Save, Me.lbl_Change_State, Me.Toolbar_Close})
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar_Save.Name = "Toolbar_Save"
        Me.lbl_Change_State.Name = "lbl_Change_State"
        Me.Toolbar_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Toolbar_Close.Name = "Toolbar_Close"
        '
        'chk_Call_Service
        '
        Me.chk_Call_Service.Location = New System.Drawing.Point(12, 32)
        Me.chk_Call_Service.Name = "chk_Call_Service"
        Me.chk_Call_Service.Size = New System.Drawing.Size(200, 24)
        '
        'chk_Robust_Logging
        '
        Me.chk_Robust_Logging.Location = New System.Drawing.Point(220, 32)
        Me.chk_Robust_Logging.Name = "chk_Robust_Logging"
        Me.chk_Robust_Logging.Size = New System.Drawing.Size(200, 24)
        '
        'dgv_Items
        '
        Me.dgv_Items.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Items.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Items.Location = New System.Drawing.Point(12, 62)
        Me.dgv_Items.Name = "dgv_Items"
        Me.dgv_Items.Size = New System.Drawing.Size(958, 376)
        '
        'Configuration
        '
        Me.ClientSize = New System.Drawing.Size(982, 450)
        Me.Controls.Add(Me.dgv_Items)
        Me.Controls.Add(Me.chk_Robust_Logging)
        Me.Controls.Add(Me.chk_Call_Service)
        Me.Controls.Add(Me.Toolbar)
        Me.Name = "Configuration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuration"
        CType(Me.dgv_Items, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents Toolbar_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_Change_State As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Toolbar_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents chk_Call_Service As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Robust_Logging As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Items As System.Windows.Forms.DataGridView
End Class
