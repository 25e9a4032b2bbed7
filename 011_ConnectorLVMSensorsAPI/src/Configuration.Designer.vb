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
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.StatusBar_Information = New System.Windows.Forms.ToolStripStatusLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl_Last_TransactionID = New System.Windows.Forms.Label
        Me.lbl_Company = New System.Windows.Forms.Label
        Me.tb_Company = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.chk_Interval_Enabled = New System.Windows.Forms.CheckBox
        Me.lbl_Unit_Service_URI = New System.Windows.Forms.Label
        Me.Unit_Service_URI = New System.Windows.Forms.TextBox
        Me.chk_Robust_Logging = New System.Windows.Forms.CheckBox
        Me.tb_Account_Number = New System.Windows.Forms.TextBox
        Me.lbl_Output_Folder = New System.Windows.Forms.Label
        Me.data_Output_Folder = New System.Windows.Forms.TextBox
        Me.data_Password = New System.Windows.Forms.TextBox
        Me.lbl_Password = New System.Windows.Forms.Label
        Me.lbl_Username = New System.Windows.Forms.Label
        Me.data_Username = New System.Windows.Forms.TextBox
        Me.lbl_UserID = New System.Windows.Forms.Label
        Me.tb_Authentication_URI = New System.Windows.Forms.TextBox
        Me.btn_Browse_Output_Folder = New System.Windows.Forms.Button
        Me.lbl_Interval_Service_URI = New System.Windows.Forms.Label
        Me.Unit_Interval_Service_URI = New System.Windows.Forms.TextBox
        Me.chk_Unit_Enabled = New System.Windows.Forms.CheckBox
        Me.Toolbar = New System.Windows.Forms.ToolStrip
        Me.Toolbar_Save = New System.Windows.Forms.ToolStripButton
        Me.Toolbar_Close = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.lbl_Change_State = New System.Windows.Forms.ToolStripLabel
        Me.Folder_Browser_Dialog = New System.Windows.Forms.FolderBrowserDialog
        Me.StatusBar.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Toolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar_Information})
        Me.StatusBar.Location = New System.Drawing.Point(0, 284)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(901, 22)
        Me.StatusBar.TabIndex = 31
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
        Me.Label2.Location = New System.Drawing.Point(28, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Robust Logging?"
        '
        'lbl_Last_TransactionID
        '
        Me.lbl_Last_TransactionID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Last_TransactionID.AutoSize = True
        Me.lbl_Last_TransactionID.Location = New System.Drawing.Point(26, 203)
        Me.lbl_Last_TransactionID.Name = "lbl_Last_TransactionID"
        Me.lbl_Last_TransactionID.Size = New System.Drawing.Size(90, 13)
        Me.lbl_Last_TransactionID.TabIndex = 19
        Me.lbl_Last_TransactionID.Text = "Account Number:"
        '
        'lbl_Company
        '
        Me.lbl_Company.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Company.AutoSize = True
        Me.lbl_Company.Location = New System.Drawing.Point(65, 175)
        Me.lbl_Company.Name = "lbl_Company"
        Me.lbl_Company.Size = New System.Drawing.Size(51, 13)
        Me.lbl_Company.TabIndex = 17
        Me.lbl_Company.Text = "Company"
        '
        'tb_Company
        '
        Me.tb_Company.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.tb_Company, 3)
        Me.tb_Company.Location = New System.Drawing.Point(122, 171)
        Me.tb_Company.Name = "tb_Company"
        Me.tb_Company.Size = New System.Drawing.Size(634, 20)
        Me.tb_Company.TabIndex = 8
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.77727!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.55453!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.85167!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.45121!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.74397!))
        Me.TableLayoutPanel1.Controls.Add(Me.chk_Interval_Enabled, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Unit_Service_URI, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Unit_Service_URI, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_Robust_Logging, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Last_TransactionID, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_Account_Number, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Company, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_Company, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Output_Folder, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.data_Output_Folder, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.data_Password, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Password, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Username, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.data_Username, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_UserID, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_Authentication_URI, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_Output_Folder, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Interval_Service_URI, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Unit_Interval_Service_URI, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_Unit_Enabled, 4, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(15, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.26084!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.26084!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.26084!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.26422!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.26084!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.26084!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.26084!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.26084!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.909911!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(871, 253)
        Me.TableLayoutPanel1.TabIndex = 29
        '
        'chk_Interval_Enabled
        '
        Me.chk_Interval_Enabled.AutoSize = True
        Me.chk_Interval_Enabled.Location = New System.Drawing.Point(762, 31)
        Me.chk_Interval_Enabled.Name = "chk_Interval_Enabled"
        Me.chk_Interval_Enabled.Size = New System.Drawing.Size(103, 17)
        Me.chk_Interval_Enabled.TabIndex = 32
        Me.chk_Interval_Enabled.Text = "Enable Interval?"
        Me.chk_Interval_Enabled.UseVisualStyleBackColor = True
        '
        'lbl_Unit_Service_URI
        '
        Me.lbl_Unit_Service_URI.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Unit_Service_URI.AutoSize = True
        Me.lbl_Unit_Service_URI.Location = New System.Drawing.Point(26, 7)
        Me.lbl_Unit_Service_URI.Name = "lbl_Unit_Service_URI"
        Me.lbl_Unit_Service_URI.Size = New System.Drawing.Size(90, 13)
        Me.lbl_Unit_Service_URI.TabIndex = 0
        Me.lbl_Unit_Service_URI.Text = "Unit Service URI:"
        '
        'Unit_Service_URI
        '
        Me.Unit_Service_URI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Unit_Service_URI, 3)
        Me.Unit_Service_URI.Location = New System.Drawing.Point(122, 3)
        Me.Unit_Service_URI.Name = "Unit_Service_URI"
        Me.Unit_Service_URI.Size = New System.Drawing.Size(634, 20)
        Me.Unit_Service_URI.TabIndex = 0
        '
        'chk_Robust_Logging
        '
        Me.chk_Robust_Logging.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Robust_Logging.AutoSize = True
        Me.chk_Robust_Logging.Location = New System.Drawing.Point(122, 231)
        Me.chk_Robust_Logging.Name = "chk_Robust_Logging"
        Me.chk_Robust_Logging.Size = New System.Drawing.Size(15, 14)
        Me.chk_Robust_Logging.TabIndex = 10
        Me.chk_Robust_Logging.UseVisualStyleBackColor = True
        '
        'tb_Account_Number
        '
        Me.tb_Account_Number.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.tb_Account_Number, 3)
        Me.tb_Account_Number.Location = New System.Drawing.Point(122, 199)
        Me.tb_Account_Number.Name = "tb_Account_Number"
        Me.tb_Account_Number.Size = New System.Drawing.Size(634, 20)
        Me.tb_Account_Number.TabIndex = 9
        '
        'lbl_Output_Folder
        '
        Me.lbl_Output_Folder.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Output_Folder.AutoSize = True
        Me.lbl_Output_Folder.Location = New System.Drawing.Point(42, 147)
        Me.lbl_Output_Folder.Name = "lbl_Output_Folder"
        Me.lbl_Output_Folder.Size = New System.Drawing.Size(74, 13)
        Me.lbl_Output_Folder.TabIndex = 0
        Me.lbl_Output_Folder.Text = "Output Folder:"
        '
        'data_Output_Folder
        '
        Me.data_Output_Folder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.data_Output_Folder, 3)
        Me.data_Output_Folder.Location = New System.Drawing.Point(122, 143)
        Me.data_Output_Folder.Name = "data_Output_Folder"
        Me.data_Output_Folder.Size = New System.Drawing.Size(634, 20)
        Me.data_Output_Folder.TabIndex = 4
        '
        'data_Password
        '
        Me.data_Password.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.data_Password, 3)
        Me.data_Password.Location = New System.Drawing.Point(122, 115)
        Me.data_Password.Name = "data_Password"
        Me.data_Password.Size = New System.Drawing.Size(634, 20)
        Me.data_Password.TabIndex = 2
        '
        'lbl_Password
        '
        Me.lbl_Password.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Password.AutoSize = True
        Me.lbl_Password.Location = New System.Drawing.Point(60, 119)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Size = New System.Drawing.Size(56, 13)
        Me.lbl_Password.TabIndex = 0
        Me.lbl_Password.Text = "Password:"
        '
        'lbl_Username
        '
        Me.lbl_Username.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Username.AutoSize = True
        Me.lbl_Username.Location = New System.Drawing.Point(58, 91)
        Me.lbl_Username.Name = "lbl_Username"
        Me.lbl_Username.Size = New System.Drawing.Size(58, 13)
        Me.lbl_Username.TabIndex = 0
        Me.lbl_Username.Text = "Username:"
        '
        'data_Username
        '
        Me.data_Username.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.data_Username, 3)
        Me.data_Username.Location = New System.Drawing.Point(122, 87)
        Me.data_Username.Name = "data_Username"
        Me.data_Username.Size = New System.Drawing.Size(634, 20)
        Me.data_Username.TabIndex = 1
        '
        'lbl_UserID
        '
        Me.lbl_UserID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_UserID.AutoSize = True
        Me.lbl_UserID.Location = New System.Drawing.Point(16, 63)
        Me.lbl_UserID.Name = "lbl_UserID"
        Me.lbl_UserID.Size = New System.Drawing.Size(100, 13)
        Me.lbl_UserID.TabIndex = 28
        Me.lbl_UserID.Text = "Authentication URI:"
        '
        'tb_Authentication_URI
        '
        Me.tb_Authentication_URI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.tb_Authentication_URI, 3)
        Me.tb_Authentication_URI.Location = New System.Drawing.Point(122, 59)
        Me.tb_Authentication_URI.Name = "tb_Authentication_URI"
        Me.tb_Authentication_URI.Size = New System.Drawing.Size(634, 20)
        Me.tb_Authentication_URI.TabIndex = 3
        '
        'btn_Browse_Output_Folder
        '
        Me.btn_Browse_Output_Folder.Location = New System.Drawing.Point(762, 143)
        Me.btn_Browse_Output_Folder.Name = "btn_Browse_Output_Folder"
        Me.btn_Browse_Output_Folder.Size = New System.Drawing.Size(75, 20)
        Me.btn_Browse_Output_Folder.TabIndex = 5
        Me.btn_Browse_Output_Folder.Text = "..."
        Me.btn_Browse_Output_Folder.UseVisualStyleBackColor = True
        '
        'lbl_Interval_Service_URI
        '
        Me.lbl_Interval_Service_URI.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Interval_Service_URI.AutoSize = True
        Me.lbl_Interval_Service_URI.Location = New System.Drawing.Point(10, 35)
        Me.lbl_Interval_Service_URI.Name = "lbl_Interval_Service_URI"
        Me.lbl_Interval_Service_URI.Size = New System.Drawing.Size(106, 13)
        Me.lbl_Interval_Service_URI.TabIndex = 29
        Me.lbl_Interval_Service_URI.Text = "Interval Service URI:"
        '
        'Unit_Interval_Service_URI
        '
        Me.Unit_Interval_Service_URI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.Unit_Interval_Service_URI, 3)
        Me.Unit_Interval_Service_URI.Location = New System.Drawing.Point(122, 31)
        Me.Unit_Interval_Service_URI.Name = "Unit_Interval_Service_URI"
        Me.Unit_Interval_Service_URI.Size = New System.Drawing.Size(634, 20)
        Me.Unit_Interval_Service_URI.TabIndex = 30
        '
        'chk_Unit_Enabled
        '
        Me.chk_Unit_Enabled.AutoSize = True
        Me.chk_Unit_Enabled.Location = New System.Drawing.Point(762, 3)
        Me.chk_Unit_Enabled.Name = "chk_Unit_Enabled"
        Me.chk_Unit_Enabled.Size = New System.Drawing.Size(87, 17)
        Me.chk_Unit_Enabled.TabIndex = 31
        Me.chk_Unit_Enabled.Text = "Enable Unit?"
        Me.chk_Unit_Enabled.UseVisualStyleBackColor = True
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Save, Me.Toolbar_Close, Me.ToolStripSeparator1, Me.lbl_Change_State})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(901, 25)
        Me.Toolbar.TabIndex = 30
        Me.Toolbar.Text = "Toolbar"
        '
        'Toolbar_Save
        '
        Me.Toolbar_Save.Image = CType(resources.GetObject("Toolbar_Save.Image"), System.Drawing.Image)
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
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Toolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Configuration"
        Me.Text = "Configuration"
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBar_Information As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Last_TransactionID As System.Windows.Forms.Label
    Friend WithEvents lbl_Company As System.Windows.Forms.Label
    Friend WithEvents tb_Company As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tb_Account_Number As System.Windows.Forms.TextBox
    Friend WithEvents chk_Robust_Logging As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Unit_Service_URI As System.Windows.Forms.Label
    Friend WithEvents Unit_Service_URI As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Output_Folder As System.Windows.Forms.Label
    Friend WithEvents data_Output_Folder As System.Windows.Forms.TextBox
    Friend WithEvents btn_Browse_Output_Folder As System.Windows.Forms.Button
    Friend WithEvents lbl_UserID As System.Windows.Forms.Label
    Friend WithEvents tb_Authentication_URI As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents data_Password As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Username As System.Windows.Forms.Label
    Friend WithEvents data_Username As System.Windows.Forms.TextBox
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents Toolbar_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolbar_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbl_Change_State As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Folder_Browser_Dialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lbl_Interval_Service_URI As System.Windows.Forms.Label
    Friend WithEvents Unit_Interval_Service_URI As System.Windows.Forms.TextBox
    Friend WithEvents chk_Unit_Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Interval_Enabled As System.Windows.Forms.CheckBox
End Class
