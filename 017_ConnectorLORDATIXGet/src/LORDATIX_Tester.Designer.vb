<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LORDATIX_Tester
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LORDATIX_Tester))
        Me.URI = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbo_Portlets = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Execution_Mode_0 = New System.Windows.Forms.RadioButton()
        Me.Execution_Mode_1 = New System.Windows.Forms.RadioButton()
        Me.TimeOutInSeconds = New System.Windows.Forms.NumericUpDown()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Post_XML_Label = New System.Windows.Forms.Label()
        Me.Return_XML_Label = New System.Windows.Forms.Label()
        Me.Return_xml = New System.Windows.Forms.TextBox()
        Me.POST_xml = New System.Windows.Forms.TextBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbl_Create_New_Portlet = New System.Windows.Forms.Label()
        Me.tb_New_Portlet_Name = New System.Windows.Forms.TextBox()
        Me.btn_New_Portlet = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolbar = New System.Windows.Forms.ToolStrip()
        Me.Toolbar_btn_Test_POST = New System.Windows.Forms.ToolStripButton()
        Me.Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.Statusbar = New System.Windows.Forms.StatusStrip()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.TimeOutInSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Toolbar.SuspendLayout()
        Me.Statusbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'URI
        '
        Me.URI.Location = New System.Drawing.Point(94, 3)
        Me.URI.Name = "URI"
        Me.URI.Size = New System.Drawing.Size(515, 20)
        Me.URI.TabIndex = 1
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel2.Controls.Add(Me.URI)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel2.Controls.Add(Me.cbo_Portlets)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 33)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(1036, 24)
        Me.FlowLayoutPanel2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "POST to URI:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(615, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Portlet to test:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbo_Portlets
        '
        Me.cbo_Portlets.FormattingEnabled = True
        Me.cbo_Portlets.Location = New System.Drawing.Point(709, 3)
        Me.cbo_Portlets.Name = "cbo_Portlets"
        Me.cbo_Portlets.Size = New System.Drawing.Size(198, 21)
        Me.cbo_Portlets.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Execution Method:"
        '
        'Execution_Mode_0
        '
        Me.Execution_Mode_0.AutoSize = True
        Me.Execution_Mode_0.Location = New System.Drawing.Point(122, 3)
        Me.Execution_Mode_0.Name = "Execution_Mode_0"
        Me.Execution_Mode_0.Size = New System.Drawing.Size(114, 17)
        Me.Execution_Mode_0.TabIndex = 0
        Me.Execution_Mode_0.TabStop = True
        Me.Execution_Mode_0.Text = "Default Web Client"
        Me.Execution_Mode_0.UseVisualStyleBackColor = True
        '
        'Execution_Mode_1
        '
        Me.Execution_Mode_1.AutoSize = True
        Me.Execution_Mode_1.Location = New System.Drawing.Point(242, 3)
        Me.Execution_Mode_1.Name = "Execution_Mode_1"
        Me.Execution_Mode_1.Size = New System.Drawing.Size(194, 17)
        Me.Execution_Mode_1.TabIndex = 1
        Me.Execution_Mode_1.TabStop = True
        Me.Execution_Mode_1.Text = "With Timeout Specified in Seconds:"
        Me.Execution_Mode_1.UseVisualStyleBackColor = True
        '
        'TimeOutInSeconds
        '
        Me.TimeOutInSeconds.Location = New System.Drawing.Point(442, 3)
        Me.TimeOutInSeconds.Maximum = New Decimal(New Integer() {1200, 0, 0, 0})
        Me.TimeOutInSeconds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TimeOutInSeconds.Name = "TimeOutInSeconds"
        Me.TimeOutInSeconds.Size = New System.Drawing.Size(120, 20)
        Me.TimeOutInSeconds.TabIndex = 2
        Me.TimeOutInSeconds.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'FlowLayoutPanel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Execution_Mode_0)
        Me.FlowLayoutPanel1.Controls.Add(Me.Execution_Mode_1)
        Me.FlowLayoutPanel1.Controls.Add(Me.TimeOutInSeconds)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 63)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1036, 24)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Post_XML_Label, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Return_XML_Label, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Return_xml, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.POST_xml, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnTest, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1042, 494)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'Post_XML_Label
        '
        Me.Post_XML_Label.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Post_XML_Label.AutoSize = True
        Me.Post_XML_Label.Location = New System.Drawing.Point(185, 98)
        Me.Post_XML_Label.Name = "Post_XML_Label"
        Me.Post_XML_Label.Size = New System.Drawing.Size(61, 13)
        Me.Post_XML_Label.TabIndex = 1
        Me.Post_XML_Label.Text = "POST XML"
        '
        'Return_XML_Label
        '
        Me.Return_XML_Label.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Return_XML_Label.AutoSize = True
        Me.Return_XML_Label.Location = New System.Drawing.Point(794, 98)
        Me.Return_XML_Label.Name = "Return_XML_Label"
        Me.Return_XML_Label.Size = New System.Drawing.Size(64, 13)
        Me.Return_XML_Label.TabIndex = 1
        Me.Return_XML_Label.Text = "Return XML"
        '
        'Return_xml
        '
        Me.Return_xml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Return_xml.Location = New System.Drawing.Point(614, 123)
        Me.Return_xml.Multiline = True
        Me.Return_xml.Name = "Return_xml"
        Me.Return_xml.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Return_xml.Size = New System.Drawing.Size(425, 398)
        Me.Return_xml.TabIndex = 0
        '
        'POST_xml
        '
        Me.POST_xml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.POST_xml.Location = New System.Drawing.Point(3, 123)
        Me.POST_xml.Multiline = True
        Me.POST_xml.Name = "POST_xml"
        Me.POST_xml.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.POST_xml.Size = New System.Drawing.Size(425, 398)
        Me.POST_xml.TabIndex = 0
        '
        'btnTest
        '
        Me.btnTest.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTest.Location = New System.Drawing.Point(473, 123)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(96, 23)
        Me.btnTest.TabIndex = 2
        Me.btnTest.Text = "Test POST"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel3, 3)
        Me.FlowLayoutPanel3.Controls.Add(Me.lbl_Create_New_Portlet)
        Me.FlowLayoutPanel3.Controls.Add(Me.tb_New_Portlet_Name)
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_New_Portlet)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(1036, 24)
        Me.FlowLayoutPanel3.TabIndex = 4
        '
        'lbl_Create_New_Portlet
        '
        Me.lbl_Create_New_Portlet.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_Create_New_Portlet.AutoSize = True
        Me.lbl_Create_New_Portlet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Create_New_Portlet.Location = New System.Drawing.Point(3, 8)
        Me.lbl_Create_New_Portlet.Name = "lbl_Create_New_Portlet"
        Me.lbl_Create_New_Portlet.Size = New System.Drawing.Size(117, 13)
        Me.lbl_Create_New_Portlet.TabIndex = 0
        Me.lbl_Create_New_Portlet.Text = "NEW Portlet Name:"
        Me.lbl_Create_New_Portlet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_New_Portlet_Name
        '
        Me.tb_New_Portlet_Name.Location = New System.Drawing.Point(126, 3)
        Me.tb_New_Portlet_Name.Name = "tb_New_Portlet_Name"
        Me.tb_New_Portlet_Name.Size = New System.Drawing.Size(483, 20)
        Me.tb_New_Portlet_Name.TabIndex = 1
        '
        'btn_New_Portlet
        '
        Me.btn_New_Portlet.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_New_Portlet.Location = New System.Drawing.Point(615, 3)
        Me.btn_New_Portlet.Name = "btn_New_Portlet"
        Me.btn_New_Portlet.Size = New System.Drawing.Size(96, 23)
        Me.btn_New_Portlet.TabIndex = 5
        Me.btn_New_Portlet.Text = "Create_New"
        Me.btn_New_Portlet.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(40, 22)
        Me.btn_Close.Text = "Close"
        Me.btn_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Toolbar
        '
        Me.Toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_btn_Test_POST, Me.ToolStripSeparator1, Me.btn_Close})
        Me.Toolbar.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar.Name = "Toolbar"
        Me.Toolbar.Size = New System.Drawing.Size(1042, 25)
        Me.Toolbar.TabIndex = 7
        Me.Toolbar.Text = "ToolStrip1"
        '
        'Toolbar_btn_Test_POST
        '
        Me.Toolbar_btn_Test_POST.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Toolbar_btn_Test_POST.Image = CType(resources.GetObject("Toolbar_btn_Test_POST.Image"), System.Drawing.Image)
        Me.Toolbar_btn_Test_POST.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_btn_Test_POST.Name = "Toolbar_btn_Test_POST"
        Me.Toolbar_btn_Test_POST.Size = New System.Drawing.Size(64, 22)
        Me.Toolbar_btn_Test_POST.Text = "Test POST"
        '
        'Status
        '
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(42, 17)
        Me.Status.Text = "Ready."
        '
        'Progress
        '
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(100, 16)
        Me.Progress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'Statusbar
        '
        Me.Statusbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Progress, Me.Status})
        Me.Statusbar.Location = New System.Drawing.Point(0, 519)
        Me.Statusbar.Name = "Statusbar"
        Me.Statusbar.Size = New System.Drawing.Size(1042, 22)
        Me.Statusbar.TabIndex = 6
        Me.Statusbar.Text = "StatusStrip1"
        '
        'LORDATIX_Tester
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1042, 541)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Toolbar)
        Me.Controls.Add(Me.Statusbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1058, 580)
        Me.Name = "LORDATIX_Tester"
        Me.Text = "LORDATIX Tester"
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.TimeOutInSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.Toolbar.ResumeLayout(False)
        Me.Toolbar.PerformLayout()
        Me.Statusbar.ResumeLayout(False)
        Me.Statusbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents URI As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Execution_Mode_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Execution_Mode_1 As System.Windows.Forms.RadioButton
    Friend WithEvents TimeOutInSeconds As System.Windows.Forms.NumericUpDown
    Friend WithEvents Post_XML_Label As System.Windows.Forms.Label
    Friend WithEvents Return_XML_Label As System.Windows.Forms.Label
    Friend WithEvents Return_xml As System.Windows.Forms.TextBox
    Friend WithEvents POST_xml As System.Windows.Forms.TextBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents Toolbar_btn_Test_POST As System.Windows.Forms.ToolStripButton
    Friend WithEvents Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Progress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Statusbar As System.Windows.Forms.StatusStrip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbo_Portlets As System.Windows.Forms.ComboBox
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbl_Create_New_Portlet As System.Windows.Forms.Label
    Friend WithEvents tb_New_Portlet_Name As System.Windows.Forms.TextBox
    Friend WithEvents btn_New_Portlet As System.Windows.Forms.Button
End Class
