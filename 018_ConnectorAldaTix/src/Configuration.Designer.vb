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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configuration))
        Me.Layout_Main = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_Name_Output_Row = New System.Windows.Forms.Label()
        Me.lbl_Name_Output_Set = New System.Windows.Forms.Label()
        Me.lbl_Output_File_Name = New System.Windows.Forms.Label()
        Me.lbl_Output_Folder = New System.Windows.Forms.Label()
        Me.lbl_Last_Run_Date = New System.Windows.Forms.Label()
        Me.lbl_Password = New System.Windows.Forms.Label()
        Me.lbl_Username = New System.Windows.Forms.Label()
        Me.lbl_Customer_Key = New System.Windows.Forms.Label()
        Me.lbl_Service_URI = New System.Windows.Forms.Label()
        Me.data_Name_Output_Row = New System.Windows.Forms.TextBox()
        Me.data_Name_Output_Set = New System.Windows.Forms.TextBox()
        Me.data_Output_File_Name = New System.Windows.Forms.TextBox()
        Me.data_Output_Folder = New System.Windows.Forms.TextBox()
        Me.data_Last_Run_Date = New System.Windows.Forms.DateTimePicker()
        Me.data_Password = New System.Windows.Forms.TextBox()
        Me.data_Username = New System.Windows.Forms.TextBox()
        Me.data_Customer_Key = New System.Windows.Forms.TextBox()
        Me.data_Service_URI = New System.Windows.Forms.TextBox()
        Me.btn_Browse_Output_Folder = New System.Windows.Forms.Button()
        Me.lbl_SOAP_Response_Source_Data_Table_Name = New System.Windows.Forms.Label()
        Me.lbl_SOAP_Request_Template = New System.Windows.Forms.Label()
        Me.data_Robust_Logging = New System.Windows.Forms.CheckBox()
        Me.data_Call_Service = New System.Windows.Forms.CheckBox()
        Me.data_SOAP_Response_Source_Data_Table_Name = New System.Windows.Forms.TextBox()
        Me.data_SOAP_Request_Template = New System.Windows.Forms.TextBox()
        Me.Toolbar = New System.Windows.Forms.ToolStrip()
        Me.Toolbar_Save = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbl_Change_State = New System.Windows.Forms.ToolStripLabel()
        Me.Folder_Browser_Dialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusBar_Information = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.Tab_01 = New System.Windows.Forms.TabPage()
        Me.Tab_02 = New System.Windows.Forms.TabPage()
        Me.Field_List = New System.Windows.Forms.DataGridView()
        Me.dc_Field_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dc_Include = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dc_Data_Type = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dc_Nullable = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dc_Default_If_Blank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dc_Conversion = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Layout_Main.SuspendLayout()
        Me.Toolbar.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.Tabs.SuspendLayout()
        Me.Tab_01.SuspendLayout()
        Me.Tab_02.SuspendLayout()
        CType(Me.Field_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Layout_Main
        '
        Me.Layout_Main.ColumnCount = 3
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Layout_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Layout_Main.Controls.Add(Me.lbl_Name_Output_Row, 0, 8)
        Me.Layout_Main.Controls.Add(Me.lbl_Name_Output_Set, 0, 7)
        Me.Layout_Main.Controls.Add(Me.lbl_Output_File_Name, 0, 6)
        Me.Layout_Main.Controls.Add(Me.lbl_Output_Folder, 0, 5)
        Me.Layout_Main.Controls.Add(Me.lbl_Last_Run_Date, 0, 4)
        Me.Layout_Main.Controls.Add(Me.lbl_Password, 0, 3)
        Me.Layout_Main.Controls.Add(Me.lbl_Username, 0, 2)
        Me.Layout_Main.Controls.Add(Me.lbl_Customer_Key, 0, 1)
        Me.Layout_Main.Controls.Add(Me.lbl_Service_URI, 0, 0)
        Me.Layout_Main.Controls.Add(Me.data_Name_Output_Row, 1, 8)
        Me.Layout_Main.Controls.Add(Me.data_Name_Output_Set, 1, 7)
        Me.Layout_Main.Controls.Add(Me.data_Output_File_Name, 1, 6)
        Me.Layout_Main.Controls.Add(Me.data_Output_Folder, 1, 5)
        Me.Layout_Main.Controls.Add(Me.data_Last_Run_Date, 1, 4)
        Me.Layout_Main.Controls.Add(Me.data_Password, 1, 3)
        Me.Layout_Main.Controls.Add(Me.data_Username, 1, 2)
        Me.Layout_Main.Controls.Add(Me.data_Customer_Key, 1, 1)
        Me.Layout_Main.Controls.Add(Me.data_Service_URI, 1, 0)
        Me.Layout_Main.Controls.Add(Me.btn_Browse_Output_Folder, 2, 5)
        Me.Layout_Main.Controls.Add(Me.lbl_SOAP_Response_Source_Data_Table_Name, 0, 9)
        Me.Layout_Main.Controls.Add(Me.lbl_SOAP_Request_Template, 0, 10)
        Me.Layout_Main.Controls.Add(Me.data_Robust_Logging, 1, 12)
        Me.Layout_Main.Controls.Add(Me.data_Call_Service, 1, 11)
        Me.Layout_Main.Controls.Add(Me.data_SOAP_Response_Source_Data_Table_Name, 1, 9)
        Me.Layout_Main.Controls.Add(Me.data_SOAP_Request_Template, 1, 10)
        Me.Layout_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Layout_Main.Location = New System.Drawing.Point(3, 3)
        Me.Layout_Main.Name = "Layout_Main"
        Me.Layout_Main.RowCount = 13
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Layout_Main.Size = New System.Drawing.Size(849, 437)
        Me.Layout_Main.TabIndex = 0
        '
        'lbl_Name_Output_Row
        '
        Me.lbl_Name_Output_Row.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Name_Output_Row.AutoSize = True
        Me.lbl_Name_Output_Row.Location = New System.Drawing.Point(34, 217)
        Me.lbl_Name_Output_Row.Name = "lbl_Name_Output_Row"
        Me.lbl_Name_Output_Row.Size = New System.Drawing.Size(98, 13)
        Me.lbl_Name_Output_Row.TabIndex = 0
        Me.lbl_Name_Output_Row.Text = "Name Output Row:"
        '
        'lbl_Name_Output_Set
        '
        Me.lbl_Name_Output_Set.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Name_Output_Set.AutoSize = True
        Me.lbl_Name_Output_Set.Location = New System.Drawing.Point(40, 191)
        Me.lbl_Name_Output_Set.Name = "lbl_Name_Output_Set"
        Me.lbl_Name_Output_Set.Size = New System.Drawing.Size(92, 13)
        Me.lbl_Name_Output_Set.TabIndex = 0
        Me.lbl_Name_Output_Set.Text = "Name Output Set:"
        '
        'lbl_Output_File_Name
        '
        Me.lbl_Output_File_Name.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Output_File_Name.AutoSize = True
        Me.lbl_Output_File_Name.Location = New System.Drawing.Point(40, 165)
        Me.lbl_Output_File_Name.Name = "lbl_Output_File_Name"
        Me.lbl_Output_File_Name.Size = New System.Drawing.Size(92, 13)
        Me.lbl_Output_File_Name.TabIndex = 0
        Me.lbl_Output_File_Name.Text = "Output File Name:"
        '
        'lbl_Output_Folder
        '
        Me.lbl_Output_Folder.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Output_Folder.AutoSize = True
        Me.lbl_Output_Folder.Location = New System.Drawing.Point(58, 138)
        Me.lbl_Output_Folder.Name = "lbl_Output_Folder"
        Me.lbl_Output_Folder.Size = New System.Drawing.Size(74, 13)
        Me.lbl_Output_Folder.TabIndex = 0
        Me.lbl_Output_Folder.Text = "Output Folder:"
        '
        'lbl_Last_Run_Date
        '
        Me.lbl_Last_Run_Date.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Last_Run_Date.AutoSize = True
        Me.lbl_Last_Run_Date.Location = New System.Drawing.Point(53, 110)
        Me.lbl_Last_Run_Date.Name = "lbl_Last_Run_Date"
        Me.lbl_Last_Run_Date.Size = New System.Drawing.Size(79, 13)
        Me.lbl_Last_Run_Date.TabIndex = 0
        Me.lbl_Last_Run_Date.Text = "Last Run Date:"
        '
        'lbl_Password
        '
        Me.lbl_Password.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Password.AutoSize = True
        Me.lbl_Password.Location = New System.Drawing.Point(76, 84)
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.Size = New System.Drawing.Size(56, 13)
        Me.lbl_Password.TabIndex = 0
        Me.lbl_Password.Text = "Password:"
        '
        'lbl_Username
        '
        Me.lbl_Username.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Username.AutoSize = True
        Me.lbl_Username.Location = New System.Drawing.Point(74, 58)
        Me.lbl_Username.Name = "lbl_Username"
        Me.lbl_Username.Size = New System.Drawing.Size(58, 13)
        Me.lbl_Username.TabIndex = 0
        Me.lbl_Username.Text = "Username:"
        '
        'lbl_Customer_Key
        '
        Me.lbl_Customer_Key.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Customer_Key.AutoSize = True
        Me.lbl_Customer_Key.Location = New System.Drawing.Point(57, 32)
        Me.lbl_Customer_Key.Name = "lbl_Customer_Key"
        Me.lbl_Customer_Key.Size = New System.Drawing.Size(75, 13)
        Me.lbl_Customer_Key.TabIndex = 0
        Me.lbl_Customer_Key.Text = "Customer Key:"
        '
        'lbl_Service_URI
        '
        Me.lbl_Service_URI.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Service_URI.AutoSize = True
        Me.lbl_Service_URI.Location = New System.Drawing.Point(38, 6)
        Me.lbl_Service_URI.Name = "lbl_Service_URI"
        Me.lbl_Service_URI.Size = New System.Drawing.Size(94, 13)
        Me.lbl_Service_URI.TabIndex = 0
        Me.lbl_Service_URI.Text = "Web Service URI:"
        '
        'data_Name_Output_Row
        '
        Me.Layout_Main.SetColumnSpan(Me.data_Name_Output_Row, 2)
        Me.data_Name_Output_Row.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_Name_Output_Row.Location = New System.Drawing.Point(138, 214)
        Me.data_Name_Output_Row.Name = "data_Name_Output_Row"
        Me.data_Name_Output_Row.Size = New System.Drawing.Size(708, 20)
        Me.data_Name_Output_Row.TabIndex = 7
        '
        'data_Name_Output_Set
        '
        Me.Layout_Main.SetColumnSpan(Me.data_Name_Output_Set, 2)
        Me.data_Name_Output_Set.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_Name_Output_Set.Location = New System.Drawing.Point(138, 188)
        Me.data_Name_Output_Set.Name = "data_Name_Output_Set"
        Me.data_Name_Output_Set.Size = New System.Drawing.Size(708, 20)
        Me.data_Name_Output_Set.TabIndex = 6
        '
        'data_Output_File_Name
        '
        Me.Layout_Main.SetColumnSpan(Me.data_Output_File_Name, 2)
        Me.data_Output_File_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_Output_File_Name.Location = New System.Drawing.Point(138, 162)
        Me.data_Output_File_Name.Name = "data_Output_File_Name"
        Me.data_Output_File_Name.Size = New System.Drawing.Size(708, 20)
        Me.data_Output_File_Name.TabIndex = 5
        '
        'data_Output_Folder
        '
        Me.data_Output_Folder.Location = New System.Drawing.Point(138, 133)
        Me.data_Output_Folder.Name = "data_Output_Folder"
        Me.data_Output_Folder.Size = New System.Drawing.Size(552, 20)
        Me.data_Output_Folder.TabIndex = 5
        '
        'data_Last_Run_Date
        '
        Me.data_Last_Run_Date.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.data_Last_Run_Date.Dock = System.Windows.Forms.DockStyle.Left
        Me.data_Last_Run_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.data_Last_Run_Date.Location = New System.Drawing.Point(138, 107)
        Me.data_Last_Run_Date.Name = "data_Last_Run_Date"
        Me.data_Last_Run_Date.ShowUpDown = True
        Me.data_Last_Run_Date.Size = New System.Drawing.Size(172, 20)
        Me.data_Last_Run_Date.TabIndex = 3
        '
        'data_Password
        '
        Me.Layout_Main.SetColumnSpan(Me.data_Password, 2)
        Me.data_Password.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_Password.Location = New System.Drawing.Point(138, 81)
        Me.data_Password.Name = "data_Password"
        Me.data_Password.Size = New System.Drawing.Size(708, 20)
        Me.data_Password.TabIndex = 1
        '
        'data_Username
        '
        Me.Layout_Main.SetColumnSpan(Me.data_Username, 2)
        Me.data_Username.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_Username.Location = New System.Drawing.Point(138, 55)
        Me.data_Username.Name = "data_Username"
        Me.data_Username.Size = New System.Drawing.Size(708, 20)
        Me.data_Username.TabIndex = 1
        '
        'data_Customer_Key
        '
        Me.Layout_Main.SetColumnSpan(Me.data_Customer_Key, 2)
        Me.data_Customer_Key.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_Customer_Key.Location = New System.Drawing.Point(138, 29)
        Me.data_Customer_Key.Name = "data_Customer_Key"
        Me.data_Customer_Key.Size = New System.Drawing.Size(708, 20)
        Me.data_Customer_Key.TabIndex = 1
        '
        'data_Service_URI
        '
        Me.Layout_Main.SetColumnSpan(Me.data_Service_URI, 2)
        Me.data_Service_URI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_Service_URI.Location = New System.Drawing.Point(138, 3)
        Me.data_Service_URI.Name = "data_Service_URI"
        Me.data_Service_URI.Size = New System.Drawing.Size(708, 20)
        Me.data_Service_URI.TabIndex = 12
        '
        'btn_Browse_Output_Folder
        '
        Me.btn_Browse_Output_Folder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_Browse_Output_Folder.Location = New System.Drawing.Point(822, 133)
        Me.btn_Browse_Output_Folder.Name = "btn_Browse_Output_Folder"
        Me.btn_Browse_Output_Folder.Size = New System.Drawing.Size(24, 23)
        Me.btn_Browse_Output_Folder.TabIndex = 4
        Me.btn_Browse_Output_Folder.Text = "..."
        Me.btn_Browse_Output_Folder.UseVisualStyleBackColor = True
        '
        'lbl_SOAP_Response_Source_Data_Table_Name
        '
        Me.lbl_SOAP_Response_Source_Data_Table_Name.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_SOAP_Response_Source_Data_Table_Name.AutoSize = True
        Me.lbl_SOAP_Response_Source_Data_Table_Name.Location = New System.Drawing.Point(6, 243)
        Me.lbl_SOAP_Response_Source_Data_Table_Name.Name = "lbl_SOAP_Response_Source_Data_Table_Name"
        Me.lbl_SOAP_Response_Source_Data_Table_Name.Size = New System.Drawing.Size(126, 13)
        Me.lbl_SOAP_Response_Source_Data_Table_Name.TabIndex = 0
        Me.lbl_SOAP_Response_Source_Data_Table_Name.Text = "SOAP Data Table Name:"
        '
        'lbl_SOAP_Request_Template
        '
        Me.lbl_SOAP_Request_Template.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_SOAP_Request_Template.AutoSize = True
        Me.lbl_SOAP_Request_Template.Location = New System.Drawing.Point(3, 271)
        Me.lbl_SOAP_Request_Template.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lbl_SOAP_Request_Template.Name = "lbl_SOAP_Request_Template"
        Me.lbl_SOAP_Request_Template.Size = New System.Drawing.Size(129, 13)
        Me.lbl_SOAP_Request_Template.TabIndex = 0
        Me.lbl_SOAP_Request_Template.Text = "SOAP Request Template:"
        '
        'data_Robust_Logging
        '
        Me.data_Robust_Logging.AutoSize = True
        Me.data_Robust_Logging.Location = New System.Drawing.Point(138, 417)
        Me.data_Robust_Logging.Name = "data_Robust_Logging"
        Me.data_Robust_Logging.Size = New System.Drawing.Size(415, 17)
        Me.data_Robust_Logging.TabIndex = 2
        Me.data_Robust_Logging.Text = "Check this box to put the connector into Robust Logging mode for troubleshooting." & _
    ""
        Me.data_Robust_Logging.UseVisualStyleBackColor = True
        '
        'data_Call_Service
        '
        Me.data_Call_Service.AutoSize = True
        Me.data_Call_Service.Location = New System.Drawing.Point(138, 394)
        Me.data_Call_Service.Name = "data_Call_Service"
        Me.data_Call_Service.Size = New System.Drawing.Size(272, 17)
        Me.data_Call_Service.TabIndex = 2
        Me.data_Call_Service.Text = "Call Service (if unchecked it executes a sample row)"
        Me.data_Call_Service.UseVisualStyleBackColor = True
        '
        'data_SOAP_Response_Source_Data_Table_Name
        '
        Me.Layout_Main.SetColumnSpan(Me.data_SOAP_Response_Source_Data_Table_Name, 2)
        Me.data_SOAP_Response_Source_Data_Table_Name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_SOAP_Response_Source_Data_Table_Name.Location = New System.Drawing.Point(138, 240)
        Me.data_SOAP_Response_Source_Data_Table_Name.Name = "data_SOAP_Response_Source_Data_Table_Name"
        Me.data_SOAP_Response_Source_Data_Table_Name.Size = New System.Drawing.Size(708, 20)
        Me.data_SOAP_Response_Source_Data_Table_Name.TabIndex = 13
        '
        'data_SOAP_Request_Template
        '
        Me.data_SOAP_Request_Template.AcceptsReturn = True
        Me.data_SOAP_Request_Template.AcceptsTab = True
        Me.Layout_Main.SetColumnSpan(Me.data_SOAP_Request_Template, 2)
        Me.data_SOAP_Request_Template.Dock = System.Windows.Forms.DockStyle.Fill
        Me.data_SOAP_Request_Template.Location = New System.Drawing.Point(138, 266)
        Me.data_SOAP_Request_Template.Multiline = True
        Me.data_SOAP_Request_Template.Name = "data_SOAP_Request_Template"
        Me.data_SOAP_Request_Template.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.data_SOAP_Request_Template.Size = New System.Drawing.Size(708, 122)
        Me.data_SOAP_Request_Template.TabIndex = 14
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Save, Me.Toolbar_Close, Me.ToolStripSeparator1, Me.lbl_Change_State})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(863, 25)
        Me.Toolbar.TabIndex = 1
        Me.Toolbar.Text = "Toolbar"
        '
        'Toolbar_Save
        '
        Me.Toolbar_Save.Image = My.Resources.save
        Me.Toolbar_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_Save.Name = "Toolbar_Save"
        Me.Toolbar_Save.Size = New System.Drawing.Size(51, 22)
        Me.Toolbar_Save.Text = "Save"
        '
        'Toolbar_Close
        '
        Me.Toolbar_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Toolbar_Close.Image = My.Resources.close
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
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBar_Information})
        Me.StatusBar.Location = New System.Drawing.Point(0, 494)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(863, 22)
        Me.StatusBar.TabIndex = 2
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusBar_Information
        '
        Me.StatusBar_Information.Name = "StatusBar_Information"
        Me.StatusBar_Information.Size = New System.Drawing.Size(42, 17)
        Me.StatusBar_Information.Text = "Ready."
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.Tab_01)
        Me.Tabs.Controls.Add(Me.Tab_02)
        Me.Tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabs.Location = New System.Drawing.Point(0, 25)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(863, 469)
        Me.Tabs.TabIndex = 3
        '
        'Tab_01
        '
        Me.Tab_01.Controls.Add(Me.Layout_Main)
        Me.Tab_01.Location = New System.Drawing.Point(4, 22)
        Me.Tab_01.Name = "Tab_01"
        Me.Tab_01.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_01.Size = New System.Drawing.Size(855, 443)
        Me.Tab_01.TabIndex = 0
        Me.Tab_01.Text = "Service Configuration"
        Me.Tab_01.UseVisualStyleBackColor = True
        '
        'Tab_02
        '
        Me.Tab_02.Controls.Add(Me.Field_List)
        Me.Tab_02.Location = New System.Drawing.Point(4, 22)
        Me.Tab_02.Name = "Tab_02"
        Me.Tab_02.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_02.Size = New System.Drawing.Size(855, 443)
        Me.Tab_02.TabIndex = 1
        Me.Tab_02.Text = "Return Data Configuration"
        Me.Tab_02.UseVisualStyleBackColor = True
        '
        'Field_List
        '
        Me.Field_List.AllowUserToAddRows = False
        Me.Field_List.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Field_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Field_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Field_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dc_Field_Name, Me.dc_Include, Me.dc_Data_Type, Me.dc_Nullable, Me.dc_Default_If_Blank, Me.dc_Conversion})
        Me.Field_List.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Field_List.Location = New System.Drawing.Point(3, 3)
        Me.Field_List.Name = "Field_List"
        Me.Field_List.RowHeadersVisible = False
        Me.Field_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Field_List.Size = New System.Drawing.Size(849, 437)
        Me.Field_List.TabIndex = 0
        '
        'dc_Field_Name
        '
        Me.dc_Field_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Field_Name.DataPropertyName = "Field_Name"
        Me.dc_Field_Name.Frozen = True
        Me.dc_Field_Name.HeaderText = "Field Name"
        Me.dc_Field_Name.MaxInputLength = 256
        Me.dc_Field_Name.Name = "dc_Field_Name"
        Me.dc_Field_Name.ReadOnly = True
        Me.dc_Field_Name.Width = 87
        '
        'dc_Include
        '
        Me.dc_Include.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Include.DataPropertyName = "Include"
        Me.dc_Include.FalseValue = "false"
        Me.dc_Include.HeaderText = "Include"
        Me.dc_Include.Name = "dc_Include"
        Me.dc_Include.TrueValue = "true"
        Me.dc_Include.Width = 55
        '
        'dc_Data_Type
        '
        Me.dc_Data_Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Data_Type.DataPropertyName = "Data_Type"
        Me.dc_Data_Type.HeaderText = "Data Type"
        Me.dc_Data_Type.Name = "dc_Data_Type"
        Me.dc_Data_Type.Width = 65
        '
        'dc_Nullable
        '
        Me.dc_Nullable.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Nullable.DataPropertyName = "Nullable"
        Me.dc_Nullable.FalseValue = "false"
        Me.dc_Nullable.HeaderText = "Nullable"
        Me.dc_Nullable.Name = "dc_Nullable"
        Me.dc_Nullable.TrueValue = "true"
        Me.dc_Nullable.Width = 59
        '
        'dc_Default_If_Blank
        '
        Me.dc_Default_If_Blank.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dc_Default_If_Blank.DataPropertyName = "Default_If_Blank"
        Me.dc_Default_If_Blank.HeaderText = "Default If Blank"
        Me.dc_Default_If_Blank.Name = "dc_Default_If_Blank"
        Me.dc_Default_If_Blank.Width = 82
        '
        'dc_Conversion
        '
        Me.dc_Conversion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dc_Conversion.DataPropertyName = "Conversion"
        Me.dc_Conversion.HeaderText = "Apply Conversion"
        Me.dc_Conversion.Name = "dc_Conversion"
        '
        'Configuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 516)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.Toolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Configuration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AldaTix Connector Configuration"
        Me.Layout_Main.ResumeLayout(False)
        Me.Layout_Main.PerformLayout()
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.Tabs.ResumeLayout(False)
        Me.Tab_01.ResumeLayout(False)
        Me.Tab_02.ResumeLayout(False)
        CType(Me.Field_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Layout_Main As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents Toolbar_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolbar_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_Customer_Key As System.Windows.Forms.Label
    Friend WithEvents lbl_Username As System.Windows.Forms.Label
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents lbl_Last_Run_Date As System.Windows.Forms.Label
    Friend WithEvents lbl_Output_Folder As System.Windows.Forms.Label
    Friend WithEvents lbl_Output_File_Name As System.Windows.Forms.Label
    Friend WithEvents lbl_Name_Output_Set As System.Windows.Forms.Label
    Friend WithEvents lbl_Name_Output_Row As System.Windows.Forms.Label
    Friend WithEvents data_Customer_Key As System.Windows.Forms.TextBox
    Friend WithEvents data_Username As System.Windows.Forms.TextBox
    Friend WithEvents data_Password As System.Windows.Forms.TextBox
    Friend WithEvents data_Call_Service As System.Windows.Forms.CheckBox
    Friend WithEvents data_Last_Run_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_Browse_Output_Folder As System.Windows.Forms.Button
    Friend WithEvents data_Output_File_Name As System.Windows.Forms.TextBox
    Friend WithEvents data_Name_Output_Set As System.Windows.Forms.TextBox
    Friend WithEvents data_Name_Output_Row As System.Windows.Forms.TextBox
    Friend WithEvents data_Output_Folder As System.Windows.Forms.TextBox
    Friend WithEvents Folder_Browser_Dialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lbl_Service_URI As System.Windows.Forms.Label
    Friend WithEvents data_Service_URI As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbl_Change_State As System.Windows.Forms.ToolStripLabel
    Friend WithEvents data_Robust_Logging As System.Windows.Forms.CheckBox
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBar_Information As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents Tab_01 As System.Windows.Forms.TabPage
    Friend WithEvents Tab_02 As System.Windows.Forms.TabPage
    Friend WithEvents Field_List As System.Windows.Forms.DataGridView
    Friend WithEvents dc_Field_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Include As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dc_Data_Type As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dc_Nullable As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dc_Default_If_Blank As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dc_Conversion As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents lbl_SOAP_Response_Source_Data_Table_Name As System.Windows.Forms.Label
    Friend WithEvents lbl_SOAP_Request_Template As System.Windows.Forms.Label
    Friend WithEvents data_SOAP_Response_Source_Data_Table_Name As System.Windows.Forms.TextBox
    Friend WithEvents data_SOAP_Request_Template As System.Windows.Forms.TextBox

End Class
