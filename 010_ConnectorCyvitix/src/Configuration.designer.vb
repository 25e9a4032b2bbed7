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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configuration))
        Me.chk_Robust_Logging = New System.Windows.Forms.CheckBox()
        Me.data_Service_URI = New System.Windows.Forms.TextBox()
        Me.tb_Account = New System.Windows.Forms.TextBox()
        Me.tb_JobActualImport = New System.Windows.Forms.TextBox()
        Me.btn_BrowseEventImport = New System.Windows.Forms.Button()
        Me.tb_JobImport = New System.Windows.Forms.TextBox()
        Me.lbl_EventImport = New System.Windows.Forms.Label()
        Me.data_Username = New System.Windows.Forms.TextBox()
        Me.data_Password = New System.Windows.Forms.TextBox()
        Me.lbl_Password = New System.Windows.Forms.Label()
        Me.lbl_Service_URI = New System.Windows.Forms.Label()
        Me.tb_EventImport = New System.Windows.Forms.TextBox()
        Me.lbl_Username = New System.Windows.Forms.Label()
        Me.tb_Company = New System.Windows.Forms.TextBox()
        Me.lbl_Account = New System.Windows.Forms.Label()
        Me.lbl_Company = New System.Windows.Forms.Label()
        Me.lbl_JobImport = New System.Windows.Forms.Label()
        Me.lbl_Job_ActualImport = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_BrowseJobActualImport = New System.Windows.Forms.Button()
        Me.StatusBar_Information = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.Folder_Browser_Dialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.lbl_Change_State = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolbar_Close = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Save = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_LocationImport = New System.Windows.Forms.Label()
        Me.lbl_OrderActualImport = New System.Windows.Forms.Label()
        Me.lbl_OrderImport = New System.Windows.Forms.Label()
        Me.lbl_PlaceImport = New System.Windows.Forms.Label()
        Me.lbl_ResourceAllocationImport = New System.Windows.Forms.Label()
        Me.lbl_ResourceCheck = New System.Windows.Forms.Label()
        Me.lbl_ResourceImport = New System.Windows.Forms.Label()
        Me.lbl_ResourceServiceImport = New System.Windows.Forms.Label()
        Me.tb_LocationImport = New System.Windows.Forms.TextBox()
        Me.tb_OrderActualImport = New System.Windows.Forms.TextBox()
        Me.tb_OrderImport = New System.Windows.Forms.TextBox()
        Me.tb_PlaceImport = New System.Windows.Forms.TextBox()
        Me.tb_ResourceAllocationImport = New System.Windows.Forms.TextBox()
        Me.tb_ResourceCheckImport = New System.Windows.Forms.TextBox()
        Me.tb_ResourceImport = New System.Windows.Forms.TextBox()
        Me.tb_ResourceServiceImport = New System.Windows.Forms.TextBox()
        Me.btn_Browse_JobImport = New System.Windows.Forms.Button()
        Me.btn_Browse_LocationImport = New System.Windows.Forms.Button()
        Me.btn_Browse_OrderActualImport = New System.Windows.Forms.Button()
        Me.btn_OrderImport = New System.Windows.Forms.Button()
        Me.btn_Browse_PlaceImport = New System.Windows.Forms.Button()
        Me.btn_Browse_ResourceAllocationImport = New System.Windows.Forms.Button()
        Me.btn_Browse_ResourceCheckImport = New System.Windows.Forms.Button()
        Me.btn_Browse_ResourceImport = New System.Windows.Forms.Button()
        Me.btn_Browse_ResourceServiceImport = New System.Windows.Forms.Button()
        Me.Toolbar = New System.Windows.Forms.ToolStrip()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusBar.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Toolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk_Robust_Logging
        '
        Me.chk_Robust_Logging.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Robust_Logging.AutoSize = True
        Me.chk_Robust_Logging.Location = New System.Drawing.Point(171, 423)
        Me.chk_Robust_Logging.Name = "chk_Robust_Logging"
        Me.chk_Robust_Logging.Size = New System.Drawing.Size(15, 14)
        Me.chk_Robust_Logging.TabIndex = 22
        Me.chk_Robust_Logging.UseVisualStyleBackColor = True
        '
        'data_Service_URI
        '
        Me.data_Service_URI.Location = New System.Drawing.Point(171, 3)
        Me.data_Service_URI.Name = "data_Service_URI"
        Me.data_Service_URI.Size = New System.Drawing.Size(641, 20)
        Me.data_Service_URI.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.data_Service_URI, "Just enter the base portion of the URI example: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://ifs.fleet-service.example/webservices/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The specific page is dependent o" & _
                "n the action and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will be appended.")
        '
        'tb_Account
        '
        Me.tb_Account.Location = New System.Drawing.Point(171, 393)
        Me.tb_Account.Name = "tb_Account"
        Me.tb_Account.Size = New System.Drawing.Size(641, 20)
        Me.tb_Account.TabIndex = 20
        '
        'tb_JobActualImport
        '
        Me.tb_JobActualImport.Location = New System.Drawing.Point(171, 107)
        Me.tb_JobActualImport.Name = "tb_JobActualImport"
        Me.tb_JobActualImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_JobActualImport.TabIndex = 16
        '
        'btn_BrowseEventImport
        '
        Me.btn_BrowseEventImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_BrowseEventImport.Location = New System.Drawing.Point(818, 81)
        Me.btn_BrowseEventImport.Name = "btn_BrowseEventImport"
        Me.btn_BrowseEventImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_BrowseEventImport.TabIndex = 4
        Me.btn_BrowseEventImport.Text = "..."
        Me.btn_BrowseEventImport.UseVisualStyleBackColor = True
        '
        'tb_JobImport
        '
        Me.tb_JobImport.Location = New System.Drawing.Point(171, 133)
        Me.tb_JobImport.Name = "tb_JobImport"
        Me.tb_JobImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_JobImport.TabIndex = 14
        '
        'lbl_EventImport
        '
        Me.lbl_EventImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_EventImport.AutoSize = True
        Me.lbl_EventImport.Location = New System.Drawing.Point(69, 84)
        Me.lbl_EventImport.Name = "lbl_EventImport"
        Me.lbl_EventImport.Size = New System.Drawing.Size(96, 13)
        Me.lbl_EventImport.TabIndex = 0
        Me.lbl_EventImport.Text = "EventImport Folder"
        Me.lbl_EventImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'data_Username
        '
        Me.data_Username.Location = New System.Drawing.Point(171, 29)
        Me.data_Username.Name = "data_Username"
        Me.data_Username.Size = New System.Drawing.Size(641, 20)
        Me.data_Username.TabIndex = 1
        '
        'data_Password
        '
        Me.data_Password.Location = New System.Drawing.Point(171, 55)
        Me.data_Password.Name = "data_Password"
        Me.data_Password.Size = New System.Drawing.Size(641, 20)
        Me.data_Password.TabIndex = 1
        '
        'lbl_Password
        '
        Me.lbl_Password.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Password.AutoSize = True
        Me.lbl_Password.Location = New System.Drawing.Point(109, 58)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Size = New System.Drawing.Size(56, 13)
        Me.lbl_Password.TabIndex = 0
        Me.lbl_Password.Text = "Password:"
        Me.lbl_Password.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Service_URI
        '
        Me.lbl_Service_URI.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Service_URI.AutoSize = True
        Me.lbl_Service_URI.Location = New System.Drawing.Point(71, 6)
        Me.lbl_Service_URI.Name = "lbl_Service_URI"
        Me.lbl_Service_URI.Size = New System.Drawing.Size(94, 13)
        Me.lbl_Service_URI.TabIndex = 0
        Me.lbl_Service_URI.Text = "Web Service URI:"
        Me.lbl_Service_URI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_EventImport
        '
        Me.tb_EventImport.Location = New System.Drawing.Point(171, 81)
        Me.tb_EventImport.Name = "tb_EventImport"
        Me.tb_EventImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_EventImport.TabIndex = 5
        '
        'lbl_Username
        '
        Me.lbl_Username.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Username.AutoSize = True
        Me.lbl_Username.Location = New System.Drawing.Point(107, 32)
        Me.lbl_Username.Name = "lbl_Username"
        Me.lbl_Username.Size = New System.Drawing.Size(58, 13)
        Me.lbl_Username.TabIndex = 0
        Me.lbl_Username.Text = "Username:"
        Me.lbl_Username.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Company
        '
        Me.tb_Company.Location = New System.Drawing.Point(171, 367)
        Me.tb_Company.Name = "tb_Company"
        Me.tb_Company.Size = New System.Drawing.Size(641, 20)
        Me.tb_Company.TabIndex = 18
        '
        'lbl_Account
        '
        Me.lbl_Account.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Account.AutoSize = True
        Me.lbl_Account.Location = New System.Drawing.Point(78, 396)
        Me.lbl_Account.Name = "lbl_Account"
        Me.lbl_Account.Size = New System.Drawing.Size(87, 13)
        Me.lbl_Account.TabIndex = 19
        Me.lbl_Account.Text = "Account Number"
        Me.lbl_Account.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Company
        '
        Me.lbl_Company.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Company.AutoSize = True
        Me.lbl_Company.Location = New System.Drawing.Point(114, 370)
        Me.lbl_Company.Name = "lbl_Company"
        Me.lbl_Company.Size = New System.Drawing.Size(51, 13)
        Me.lbl_Company.TabIndex = 17
        Me.lbl_Company.Text = "Company"
        Me.lbl_Company.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_JobImport
        '
        Me.lbl_JobImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_JobImport.AutoSize = True
        Me.lbl_JobImport.Location = New System.Drawing.Point(80, 136)
        Me.lbl_JobImport.Name = "lbl_JobImport"
        Me.lbl_JobImport.Size = New System.Drawing.Size(85, 13)
        Me.lbl_JobImport.TabIndex = 0
        Me.lbl_JobImport.Text = "JobImport Folder"
        Me.lbl_JobImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Job_ActualImport
        '
        Me.lbl_Job_ActualImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Job_ActualImport.AutoSize = True
        Me.lbl_Job_ActualImport.Location = New System.Drawing.Point(50, 110)
        Me.lbl_Job_ActualImport.Name = "lbl_Job_ActualImport"
        Me.lbl_Job_ActualImport.Size = New System.Drawing.Size(115, 13)
        Me.lbl_Job_ActualImport.TabIndex = 15
        Me.lbl_Job_ActualImport.Text = "JobActualImport Folder"
        Me.lbl_Job_ActualImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(77, 424)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Robust Logging?"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_BrowseJobActualImport
        '
        Me.btn_BrowseJobActualImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_BrowseJobActualImport.Location = New System.Drawing.Point(818, 107)
        Me.btn_BrowseJobActualImport.Name = "btn_BrowseJobActualImport"
        Me.btn_BrowseJobActualImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_BrowseJobActualImport.TabIndex = 23
        Me.btn_BrowseJobActualImport.Text = "..."
        Me.btn_BrowseJobActualImport.UseVisualStyleBackColor = True
        '
        'StatusBar_Information
        '
        Me.StatusBar_Information.Name = "StatusBar_Information"
        Me.StatusBar_Information.Size = New System.Drawing.Size(42, 17)
        Me.StatusBar_Information.Text = "Ready."
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar_Information})
        Me.StatusBar.Location = New System.Drawing.Point(0, 523)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(895, 22)
        Me.StatusBar.TabIndex = 25
        Me.StatusBar.Text = "StatusStrip1"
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
        Me.Toolbar_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_Close.Name = "Toolbar_Close"
        Me.Toolbar_Close.Size = New System.Drawing.Size(40, 22)
        Me.Toolbar_Close.Text = "Close"
        Me.Toolbar_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Toolbar_Save
        '
        Me.Toolbar_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_Save.Name = "Toolbar_Save"
        Me.Toolbar_Save.Size = New System.Drawing.Size(35, 22)
        Me.Toolbar_Save.Text = "Save"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.37716!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.62514!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.997693!))
        Me.TableLayoutPanel1.Controls.Add(Me.data_Service_URI, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_JobActualImport, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_BrowseEventImport, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_JobImport, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_EventImport, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.data_Username, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.data_Password, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Password, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Service_URI, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_EventImport, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Username, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Job_ActualImport, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_BrowseJobActualImport, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_Robust_Logging, 1, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_Account, 1, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_Company, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_JobImport, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_LocationImport, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_OrderActualImport, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_OrderImport, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_PlaceImport, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_ResourceAllocationImport, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_ResourceCheck, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_ResourceImport, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_ResourceServiceImport, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Account, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_Company, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_LocationImport, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_OrderActualImport, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_OrderImport, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_PlaceImport, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_ResourceAllocationImport, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_ResourceCheckImport, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_ResourceImport, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.tb_ResourceServiceImport, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_JobImport, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_LocationImport, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_OrderActualImport, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_OrderImport, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_PlaceImport, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_ResourceAllocationImport, 2, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_ResourceCheckImport, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_ResourceImport, 2, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_Browse_ResourceServiceImport, 2, 13)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(15, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 17
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.882353!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(868, 445)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'lbl_LocationImport
        '
        Me.lbl_LocationImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_LocationImport.AutoSize = True
        Me.lbl_LocationImport.Location = New System.Drawing.Point(56, 162)
        Me.lbl_LocationImport.Name = "lbl_LocationImport"
        Me.lbl_LocationImport.Size = New System.Drawing.Size(109, 13)
        Me.lbl_LocationImport.TabIndex = 24
        Me.lbl_LocationImport.Text = "LocationImport Folder"
        Me.lbl_LocationImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_OrderActualImport
        '
        Me.lbl_OrderActualImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_OrderActualImport.AutoSize = True
        Me.lbl_OrderActualImport.Location = New System.Drawing.Point(41, 188)
        Me.lbl_OrderActualImport.Name = "lbl_OrderActualImport"
        Me.lbl_OrderActualImport.Size = New System.Drawing.Size(124, 13)
        Me.lbl_OrderActualImport.TabIndex = 25
        Me.lbl_OrderActualImport.Text = "OrderActualImport Folder"
        Me.lbl_OrderActualImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_OrderImport
        '
        Me.lbl_OrderImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_OrderImport.AutoSize = True
        Me.lbl_OrderImport.Location = New System.Drawing.Point(71, 214)
        Me.lbl_OrderImport.Name = "lbl_OrderImport"
        Me.lbl_OrderImport.Size = New System.Drawing.Size(94, 13)
        Me.lbl_OrderImport.TabIndex = 26
        Me.lbl_OrderImport.Text = "OrderImport Folder"
        Me.lbl_OrderImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_PlaceImport
        '
        Me.lbl_PlaceImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_PlaceImport.AutoSize = True
        Me.lbl_PlaceImport.Location = New System.Drawing.Point(70, 240)
        Me.lbl_PlaceImport.Name = "lbl_PlaceImport"
        Me.lbl_PlaceImport.Size = New System.Drawing.Size(95, 13)
        Me.lbl_PlaceImport.TabIndex = 27
        Me.lbl_PlaceImport.Text = "PlaceImport Folder"
        Me.lbl_PlaceImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ResourceAllocationImport
        '
        Me.lbl_ResourceAllocationImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_ResourceAllocationImport.AutoSize = True
        Me.lbl_ResourceAllocationImport.Location = New System.Drawing.Point(5, 266)
        Me.lbl_ResourceAllocationImport.Name = "lbl_ResourceAllocationImport"
        Me.lbl_ResourceAllocationImport.Size = New System.Drawing.Size(160, 13)
        Me.lbl_ResourceAllocationImport.TabIndex = 28
        Me.lbl_ResourceAllocationImport.Text = "ResourceAllocationImport Folder"
        Me.lbl_ResourceAllocationImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ResourceCheck
        '
        Me.lbl_ResourceCheck.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_ResourceCheck.AutoSize = True
        Me.lbl_ResourceCheck.Location = New System.Drawing.Point(20, 292)
        Me.lbl_ResourceCheck.Name = "lbl_ResourceCheck"
        Me.lbl_ResourceCheck.Size = New System.Drawing.Size(145, 13)
        Me.lbl_ResourceCheck.TabIndex = 29
        Me.lbl_ResourceCheck.Text = "ResourceCheckImport Folder"
        Me.lbl_ResourceCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ResourceImport
        '
        Me.lbl_ResourceImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_ResourceImport.AutoSize = True
        Me.lbl_ResourceImport.Location = New System.Drawing.Point(51, 318)
        Me.lbl_ResourceImport.Name = "lbl_ResourceImport"
        Me.lbl_ResourceImport.Size = New System.Drawing.Size(114, 13)
        Me.lbl_ResourceImport.TabIndex = 30
        Me.lbl_ResourceImport.Text = "ResourceImport Folder"
        Me.lbl_ResourceImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ResourceServiceImport
        '
        Me.lbl_ResourceServiceImport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_ResourceServiceImport.AutoSize = True
        Me.lbl_ResourceServiceImport.Location = New System.Drawing.Point(15, 344)
        Me.lbl_ResourceServiceImport.Name = "lbl_ResourceServiceImport"
        Me.lbl_ResourceServiceImport.Size = New System.Drawing.Size(150, 13)
        Me.lbl_ResourceServiceImport.TabIndex = 31
        Me.lbl_ResourceServiceImport.Text = "ResourceServiceImport Folder"
        Me.lbl_ResourceServiceImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_LocationImport
        '
        Me.tb_LocationImport.Location = New System.Drawing.Point(171, 159)
        Me.tb_LocationImport.Name = "tb_LocationImport"
        Me.tb_LocationImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_LocationImport.TabIndex = 32
        '
        'tb_OrderActualImport
        '
        Me.tb_OrderActualImport.Location = New System.Drawing.Point(171, 185)
        Me.tb_OrderActualImport.Name = "tb_OrderActualImport"
        Me.tb_OrderActualImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_OrderActualImport.TabIndex = 33
        '
        'tb_OrderImport
        '
        Me.tb_OrderImport.Location = New System.Drawing.Point(171, 211)
        Me.tb_OrderImport.Name = "tb_OrderImport"
        Me.tb_OrderImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_OrderImport.TabIndex = 34
        '
        'tb_PlaceImport
        '
        Me.tb_PlaceImport.Location = New System.Drawing.Point(171, 237)
        Me.tb_PlaceImport.Name = "tb_PlaceImport"
        Me.tb_PlaceImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_PlaceImport.TabIndex = 35
        '
        'tb_ResourceAllocationImport
        '
        Me.tb_ResourceAllocationImport.Location = New System.Drawing.Point(171, 263)
        Me.tb_ResourceAllocationImport.Name = "tb_ResourceAllocationImport"
        Me.tb_ResourceAllocationImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_ResourceAllocationImport.TabIndex = 36
        '
        'tb_ResourceCheckImport
        '
        Me.tb_ResourceCheckImport.Location = New System.Drawing.Point(171, 289)
        Me.tb_ResourceCheckImport.Name = "tb_ResourceCheckImport"
        Me.tb_ResourceCheckImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_ResourceCheckImport.TabIndex = 37
        '
        'tb_ResourceImport
        '
        Me.tb_ResourceImport.Location = New System.Drawing.Point(171, 315)
        Me.tb_ResourceImport.Name = "tb_ResourceImport"
        Me.tb_ResourceImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_ResourceImport.TabIndex = 38
        '
        'tb_ResourceServiceImport
        '
        Me.tb_ResourceServiceImport.Location = New System.Drawing.Point(171, 341)
        Me.tb_ResourceServiceImport.Name = "tb_ResourceServiceImport"
        Me.tb_ResourceServiceImport.Size = New System.Drawing.Size(641, 20)
        Me.tb_ResourceServiceImport.TabIndex = 39
        '
        'btn_Browse_JobImport
        '
        Me.btn_Browse_JobImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_JobImport.Location = New System.Drawing.Point(818, 133)
        Me.btn_Browse_JobImport.Name = "btn_Browse_JobImport"
        Me.btn_Browse_JobImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_Browse_JobImport.TabIndex = 40
        Me.btn_Browse_JobImport.Text = "..."
        Me.btn_Browse_JobImport.UseVisualStyleBackColor = True
        '
        'btn_Browse_LocationImport
        '
        Me.btn_Browse_LocationImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_LocationImport.Location = New System.Drawing.Point(818, 159)
        Me.btn_Browse_LocationImport.Name = "btn_Browse_LocationImport"
        Me.btn_Browse_LocationImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_Browse_LocationImport.TabIndex = 41
        Me.btn_Browse_LocationImport.Text = "..."
        Me.btn_Browse_LocationImport.UseVisualStyleBackColor = True
        '
        'btn_Browse_OrderActualImport
        '
        Me.btn_Browse_OrderActualImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_OrderActualImport.Location = New System.Drawing.Point(818, 185)
        Me.btn_Browse_OrderActualImport.Name = "btn_Browse_OrderActualImport"
        Me.btn_Browse_OrderActualImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_Browse_OrderActualImport.TabIndex = 42
        Me.btn_Browse_OrderActualImport.Text = "..."
        Me.btn_Browse_OrderActualImport.UseVisualStyleBackColor = True
        '
        'btn_OrderImport
        '
        Me.btn_OrderImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_OrderImport.Location = New System.Drawing.Point(818, 211)
        Me.btn_OrderImport.Name = "btn_OrderImport"
        Me.btn_OrderImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_OrderImport.TabIndex = 43
        Me.btn_OrderImport.Text = "..."
        Me.btn_OrderImport.UseVisualStyleBackColor = True
        '
        'btn_Browse_PlaceImport
        '
        Me.btn_Browse_PlaceImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_PlaceImport.Location = New System.Drawing.Point(818, 237)
        Me.btn_Browse_PlaceImport.Name = "btn_Browse_PlaceImport"
        Me.btn_Browse_PlaceImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_Browse_PlaceImport.TabIndex = 44
        Me.btn_Browse_PlaceImport.Text = "..."
        Me.btn_Browse_PlaceImport.UseVisualStyleBackColor = True
        '
        'btn_Browse_ResourceAllocationImport
        '
        Me.btn_Browse_ResourceAllocationImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_ResourceAllocationImport.Location = New System.Drawing.Point(818, 263)
        Me.btn_Browse_ResourceAllocationImport.Name = "btn_Browse_ResourceAllocationImport"
        Me.btn_Browse_ResourceAllocationImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_Browse_ResourceAllocationImport.TabIndex = 45
        Me.btn_Browse_ResourceAllocationImport.Text = "..."
        Me.btn_Browse_ResourceAllocationImport.UseVisualStyleBackColor = True
        '
        'btn_Browse_ResourceCheckImport
        '
        Me.btn_Browse_ResourceCheckImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_ResourceCheckImport.Location = New System.Drawing.Point(818, 289)
        Me.btn_Browse_ResourceCheckImport.Name = "btn_Browse_ResourceCheckImport"
        Me.btn_Browse_ResourceCheckImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_Browse_ResourceCheckImport.TabIndex = 46
        Me.btn_Browse_ResourceCheckImport.Text = "..."
        Me.btn_Browse_ResourceCheckImport.UseVisualStyleBackColor = True
        '
        'btn_Browse_ResourceImport
        '
        Me.btn_Browse_ResourceImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_ResourceImport.Location = New System.Drawing.Point(818, 315)
        Me.btn_Browse_ResourceImport.Name = "btn_Browse_ResourceImport"
        Me.btn_Browse_ResourceImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_Browse_ResourceImport.TabIndex = 47
        Me.btn_Browse_ResourceImport.Text = "..."
        Me.btn_Browse_ResourceImport.UseVisualStyleBackColor = True
        '
        'btn_Browse_ResourceServiceImport
        '
        Me.btn_Browse_ResourceServiceImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_ResourceServiceImport.Location = New System.Drawing.Point(818, 341)
        Me.btn_Browse_ResourceServiceImport.Name = "btn_Browse_ResourceServiceImport"
        Me.btn_Browse_ResourceServiceImport.Size = New System.Drawing.Size(47, 20)
        Me.btn_Browse_ResourceServiceImport.TabIndex = 48
        Me.btn_Browse_ResourceServiceImport.Text = "..."
        Me.btn_Browse_ResourceServiceImport.UseVisualStyleBackColor = True
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Save, Me.Toolbar_Close, Me.ToolStripSeparator1, Me.lbl_Change_State})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(895, 25)
        Me.Toolbar.TabIndex = 24
        Me.Toolbar.Text = "Toolbar"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'Configuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(895, 545)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Toolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Configuration"
        Me.Text = "Cyvitix Connector Configuration"
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk_Robust_Logging As System.Windows.Forms.CheckBox
    Friend WithEvents data_Service_URI As System.Windows.Forms.TextBox
    Friend WithEvents tb_Account As System.Windows.Forms.TextBox
    Friend WithEvents tb_JobActualImport As System.Windows.Forms.TextBox
    Friend WithEvents btn_BrowseEventImport As System.Windows.Forms.Button
    Friend WithEvents tb_JobImport As System.Windows.Forms.TextBox
    Friend WithEvents lbl_EventImport As System.Windows.Forms.Label
    Friend WithEvents data_Username As System.Windows.Forms.TextBox
    Friend WithEvents data_Password As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents lbl_Service_URI As System.Windows.Forms.Label
    Friend WithEvents tb_EventImport As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Username As System.Windows.Forms.Label
    Friend WithEvents tb_Company As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Account As System.Windows.Forms.Label
    Friend WithEvents lbl_Company As System.Windows.Forms.Label
    Friend WithEvents lbl_JobImport As System.Windows.Forms.Label
    Friend WithEvents lbl_Job_ActualImport As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_BrowseJobActualImport As System.Windows.Forms.Button
    Friend WithEvents StatusBar_Information As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents Folder_Browser_Dialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lbl_Change_State As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Toolbar_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolbar_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents lbl_LocationImport As System.Windows.Forms.Label
    Friend WithEvents lbl_OrderActualImport As System.Windows.Forms.Label
    Friend WithEvents lbl_OrderImport As System.Windows.Forms.Label
    Friend WithEvents lbl_PlaceImport As System.Windows.Forms.Label
    Friend WithEvents lbl_ResourceAllocationImport As System.Windows.Forms.Label
    Friend WithEvents lbl_ResourceCheck As System.Windows.Forms.Label
    Friend WithEvents lbl_ResourceImport As System.Windows.Forms.Label
    Friend WithEvents lbl_ResourceServiceImport As System.Windows.Forms.Label
    Friend WithEvents tb_LocationImport As System.Windows.Forms.TextBox
    Friend WithEvents tb_OrderActualImport As System.Windows.Forms.TextBox
    Friend WithEvents tb_OrderImport As System.Windows.Forms.TextBox
    Friend WithEvents tb_PlaceImport As System.Windows.Forms.TextBox
    Friend WithEvents tb_ResourceAllocationImport As System.Windows.Forms.TextBox
    Friend WithEvents tb_ResourceCheckImport As System.Windows.Forms.TextBox
    Friend WithEvents tb_ResourceImport As System.Windows.Forms.TextBox
    Friend WithEvents tb_ResourceServiceImport As System.Windows.Forms.TextBox
    Friend WithEvents btn_Browse_JobImport As System.Windows.Forms.Button
    Friend WithEvents btn_Browse_LocationImport As System.Windows.Forms.Button
    Friend WithEvents btn_Browse_OrderActualImport As System.Windows.Forms.Button
    Friend WithEvents btn_OrderImport As System.Windows.Forms.Button
    Friend WithEvents btn_Browse_PlaceImport As System.Windows.Forms.Button
    Friend WithEvents btn_Browse_ResourceAllocationImport As System.Windows.Forms.Button
    Friend WithEvents btn_Browse_ResourceCheckImport As System.Windows.Forms.Button
    Friend WithEvents btn_Browse_ResourceImport As System.Windows.Forms.Button
    Friend WithEvents btn_Browse_ResourceServiceImport As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
