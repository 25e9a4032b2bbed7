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
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusBar_Information = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chk_Robust_Logging = New System.Windows.Forms.CheckBox()
        Me.tb_Upload_Folder = New System.Windows.Forms.TextBox()
        Me.Toolbar = New System.Windows.Forms.ToolStrip()
        Me.Toolbar_Save = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbl_Change_State = New System.Windows.Forms.ToolStripLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_Upload_Folder = New System.Windows.Forms.Label()
        Me.btn_Browse_UploadFolder = New System.Windows.Forms.Button()
        Me.lbl_Call_Service = New System.Windows.Forms.Label()
        Me.chk_Call_Service = New System.Windows.Forms.CheckBox()
        Me.Folder_Browser_Dialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusBar.SuspendLayout()
        Me.Toolbar.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar_Information})
        Me.StatusBar.Location = New System.Drawing.Point(0, 284)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(901, 22)
        Me.StatusBar.TabIndex = 34
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusBar_Information
        '
        Me.StatusBar_Information.Name = "StatusBar_Information"
        Me.StatusBar_Information.Size = New System.Drawing.Size(42, 17)
        Me.StatusBar_Information.Text = "Ready."
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Robust Logging?"
        '
        'chk_Robust_Logging
        '
        Me.chk_Robust_Logging.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Robust_Logging.AutoSize = True
        Me.chk_Robust_Logging.Location = New System.Drawing.Point(110, 231)
        Me.chk_Robust_Logging.Name = "chk_Robust_Logging"
        Me.chk_Robust_Logging.Size = New System.Drawing.Size(15, 14)
        Me.chk_Robust_Logging.TabIndex = 10
        Me.chk_Robust_Logging.UseVisualStyleBackColor = True
        '
        'tb_Upload_Folder
        '
        Me.tb_Upload_Folder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.tb_Upload_Folder, 3)
        Me.tb_Upload_Folder.Location = New System.Drawing.Point(110, 32)
        Me.tb_Upload_Folder.Name = "tb_Upload_Folder"
        Me.tb_Upload_Folder.Size = New System.Drawing.Size(673, 20)
        Me.tb_Upload_Folder.TabIndex = 6
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Save, Me.Toolbar_Close, Me.ToolStripSeparator1, Me.lbl_Change_State})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(901, 25)
        Me.Toolbar.TabIndex = 33
        Me.Toolbar.Text = "Toolbar"
        '
        'Toolbar_Save
        '
        Me.Toolbar_Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Toolbar_Save.Image = CType(resources.GetObject("Toolbar_Save.Image"), System.Drawing.Image)
        Me.Toolbar_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Toolbar_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_Save.Name = "Toolbar_Save"
        Me.Toolbar_Save.Size = New System.Drawing.Size(51, 22)
        Me.Toolbar_Save.Text = "Save"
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'lbl_Change_State
        '
        Me.lbl_Change_State.Name = "lbl_Change_State"
        Me.lbl_Change_State.Size = New System.Drawing.Size(122, 22)
        Me.lbl_Change_State.Text = "No Changes Pending."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.29082!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.14221!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.85167!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.09808!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.617223!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_Robust_Logging, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Upload_Folder, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_Upload_Folder, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_UploadFolder, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Call_Service, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_Call_Service, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(15, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.643027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.643027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.643027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.643027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.643027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.643027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.643027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.643027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(871, 253)
        Me.TableLayoutPanel1.TabIndex = 32
        '
        'lbl_Upload_Folder
        '
        Me.lbl_Upload_Folder.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Upload_Folder.AutoSize = True
        Me.lbl_Upload_Folder.Location = New System.Drawing.Point(28, 37)
        Me.lbl_Upload_Folder.Name = "lbl_Upload_Folder"
        Me.lbl_Upload_Folder.Size = New System.Drawing.Size(76, 13)
        Me.lbl_Upload_Folder.TabIndex = 25
        Me.lbl_Upload_Folder.Text = "Source Folder:"
        '
        'btn_Browse_UploadFolder
        '
        Me.btn_Browse_UploadFolder.Location = New System.Drawing.Point(789, 32)
        Me.btn_Browse_UploadFolder.Name = "btn_Browse_UploadFolder"
        Me.btn_Browse_UploadFolder.Size = New System.Drawing.Size(75, 20)
        Me.btn_Browse_UploadFolder.TabIndex = 7
        Me.btn_Browse_UploadFolder.Text = "..."
        Me.btn_Browse_UploadFolder.UseVisualStyleBackColor = True
        '
        'lbl_Call_Service
        '
        Me.lbl_Call_Service.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Call_Service.AutoSize = True
        Me.lbl_Call_Service.Location = New System.Drawing.Point(35, 8)
        Me.lbl_Call_Service.Name = "lbl_Call_Service"
        Me.lbl_Call_Service.Size = New System.Drawing.Size(69, 13)
        Me.lbl_Call_Service.TabIndex = 26
        Me.lbl_Call_Service.Text = "Call Service?"
        '
        'chk_Call_Service
        '
        Me.chk_Call_Service.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Call_Service.AutoSize = True
        Me.chk_Call_Service.Location = New System.Drawing.Point(110, 7)
        Me.chk_Call_Service.Name = "chk_Call_Service"
        Me.chk_Call_Service.Size = New System.Drawing.Size(15, 14)
        Me.chk_Call_Service.TabIndex = 27
        Me.chk_Call_Service.UseVisualStyleBackColor = True
        '
        'Folder_Browser_Dialog
        '
        Me.Folder_Browser_Dialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'Configuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 306)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.Toolbar)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Configuration"
        Me.Text = "Configuration"
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBar_Information As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_Robust_Logging As System.Windows.Forms.CheckBox
    Friend WithEvents tb_Upload_Folder As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_Upload_Folder As System.Windows.Forms.Label
    Friend WithEvents btn_Browse_UploadFolder As System.Windows.Forms.Button
    Friend WithEvents lbl_Call_Service As System.Windows.Forms.Label
    Friend WithEvents chk_Call_Service As System.Windows.Forms.CheckBox
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents Toolbar_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolbar_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbl_Change_State As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Folder_Browser_Dialog As System.Windows.Forms.FolderBrowserDialog
End Class
