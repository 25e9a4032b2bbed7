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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configuration))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chk_Robust_Logging = New System.Windows.Forms.CheckBox()
        Me.dgv_Portlet_Details = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_Help = New System.Windows.Forms.Label()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusBar_Information = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Folder_Browser_Dialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.lbl_Change_State = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolbar_Close = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Save = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar = New System.Windows.Forms.ToolStrip()
        CType(Me.dgv_Portlet_Details, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.Toolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Robust Logging?"
        '
        'chk_Robust_Logging
        '
        Me.chk_Robust_Logging.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Robust_Logging.AutoSize = True
        Me.chk_Robust_Logging.Location = New System.Drawing.Point(110, 73)
        Me.chk_Robust_Logging.Name = "chk_Robust_Logging"
        Me.chk_Robust_Logging.Size = New System.Drawing.Size(15, 14)
        Me.chk_Robust_Logging.TabIndex = 22
        Me.chk_Robust_Logging.UseVisualStyleBackColor = True
        '
        'dgv_Portlet_Details
        '
        Me.dgv_Portlet_Details.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Portlet_Details.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgv_Portlet_Details, 5)
        Me.dgv_Portlet_Details.Location = New System.Drawing.Point(3, 148)
        Me.dgv_Portlet_Details.Name = "dgv_Portlet_Details"
        Me.dgv_Portlet_Details.Size = New System.Drawing.Size(868, 295)
        Me.dgv_Portlet_Details.TabIndex = 24
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.29819!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.663522!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.40832!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.006978!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.622989!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_Robust_Logging, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgv_Portlet_Details, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Help, 2, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(15, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.579419!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.3722!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 67.26457!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(874, 446)
        Me.TableLayoutPanel1.TabIndex = 38
        '
        'lbl_Help
        '
        Me.lbl_Help.AutoSize = True
        Me.lbl_Help.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_Help.Location = New System.Drawing.Point(142, 15)
        Me.lbl_Help.Name = "lbl_Help"
        Me.lbl_Help.Size = New System.Drawing.Size(609, 130)
        Me.lbl_Help.TabIndex = 25
        Me.lbl_Help.Text = resources.GetString("lbl_Help.Text")
        Me.lbl_Help.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar_Information})
        Me.StatusBar.Location = New System.Drawing.Point(0, 477)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(901, 22)
        Me.StatusBar.TabIndex = 37
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusBar_Information
        '
        Me.StatusBar_Information.Name = "StatusBar_Information"
        Me.StatusBar_Information.Size = New System.Drawing.Size(42, 17)
        Me.StatusBar_Information.Text = "Ready."
        '
        'Folder_Browser_Dialog
        '
        Me.Folder_Browser_Dialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'lbl_Change_State
        '
        Me.lbl_Change_State.Name = "lbl_Change_State"
        Me.lbl_Change_State.Size = New System.Drawing.Size(122, 22)
        Me.lbl_Change_State.Text = "No Changes Pending."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Toolbar_Close
        '
        Me.Toolbar_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Toolbar_Close.Image = CType(resources.GetObject("Toolbar_Close.Image"), System.Drawing.Image)
        Me.Toolbar_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_Close.Name = "Toolbar_Close"
        Me.Toolbar_Close.Size = New System.Drawing.Size(56, 22)
        Me.Toolbar_Close.Text = "Close"
        Me.Toolbar_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Toolbar_Save
        '
        Me.Toolbar_Save.Image = CType(resources.GetObject("Toolbar_Save.Image"), System.Drawing.Image)
        Me.Toolbar_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_Save.Name = "Toolbar_Save"
        Me.Toolbar_Save.Size = New System.Drawing.Size(51, 22)
        Me.Toolbar_Save.Text = "Save"
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Save, Me.Toolbar_Close, Me.ToolStripSeparator1, Me.lbl_Change_State})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(901, 25)
        Me.Toolbar.TabIndex = 36
        Me.Toolbar.Text = "Toolbar"
        '
        'Configuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 499)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.Toolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Configuration"
        Me.Text = "Configuration"
        CType(Me.dgv_Portlet_Details, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_Robust_Logging As System.Windows.Forms.CheckBox
    Friend WithEvents dgv_Portlet_Details As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_Help As System.Windows.Forms.Label
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBar_Information As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Folder_Browser_Dialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lbl_Change_State As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Toolbar_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolbar_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
End Class
