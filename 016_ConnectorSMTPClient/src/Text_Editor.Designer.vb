<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Text_Editor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Text_Editor))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Toolbar_Save = New System.Windows.Forms.ToolStripButton()
        Me.Toolbar_Close = New System.Windows.Forms.ToolStripButton()
        Me.lbl_Status = New System.Windows.Forms.ToolStripLabel()
        Me.Change_Status = New System.Windows.Forms.ToolStripLabel()
        Me.lbl_Change_State = New System.Windows.Forms.ToolStripLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.rtb_Text = New System.Windows.Forms.RichTextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txt_PlaceHolders = New System.Windows.Forms.RichTextBox()
        Me.Toolbar_Show_Placeholders = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Save, Me.Toolbar_Close, Me.lbl_Status, Me.Change_Status, Me.lbl_Change_State, Me.Toolbar_Show_Placeholders})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(660, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.Toolbar_Close.Image = CType(resources.GetObject("Toolbar_Close.Image"), System.Drawing.Image)
        Me.Toolbar_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_Close.Name = "Toolbar_Close"
        Me.Toolbar_Close.Size = New System.Drawing.Size(56, 22)
        Me.Toolbar_Close.Text = "Close"
        '
        'lbl_Status
        '
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(0, 22)
        '
        'Change_Status
        '
        Me.Change_Status.Name = "Change_Status"
        Me.Change_Status.Size = New System.Drawing.Size(0, 22)
        '
        'lbl_Change_State
        '
        Me.lbl_Change_State.Name = "lbl_Change_State"
        Me.lbl_Change_State.Size = New System.Drawing.Size(0, 22)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 388)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(660, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'rtb_Text
        '
        Me.rtb_Text.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtb_Text.Location = New System.Drawing.Point(3, 49)
        Me.rtb_Text.Name = "rtb_Text"
        Me.rtb_Text.Size = New System.Drawing.Size(621, 289)
        Me.rtb_Text.TabIndex = 4
        Me.rtb_Text.Text = ""
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txt_PlaceHolders, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rtb_Text, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(627, 341)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'txt_PlaceHolders
        '
        Me.txt_PlaceHolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_PlaceHolders.Location = New System.Drawing.Point(3, 3)
        Me.txt_PlaceHolders.Name = "txt_PlaceHolders"
        Me.txt_PlaceHolders.Size = New System.Drawing.Size(621, 40)
        Me.txt_PlaceHolders.TabIndex = 5
        Me.txt_PlaceHolders.Text = "{System Time}    Use this to insert the System Time in the sent email." & Global.Microsoft.VisualBasic.ChrW(10) & "{Job Name}    Use this to insert the Job Name from the Configuration " & _
            "Screen in the sent email." & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Toolbar_Show_Placeholders
        '
        Me.Toolbar_Show_Placeholders.Image = CType(resources.GetObject("Toolbar_Show_Placeholders.Image"), System.Drawing.Image)
        Me.Toolbar_Show_Placeholders.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbar_Show_Placeholders.Name = "Toolbar_Show_Placeholders"
        Me.Toolbar_Show_Placeholders.Size = New System.Drawing.Size(126, 22)
        Me.Toolbar_Show_Placeholders.Text = "Show Placeholders"
        '
        'Text_Editor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 410)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(526, 384)
        Me.Name = "Text_Editor"
        Me.Text = "Text Editor"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Toolbar_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Toolbar_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_Status As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Change_Status As System.Windows.Forms.ToolStripLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents rtb_Text As System.Windows.Forms.RichTextBox
    Friend WithEvents lbl_Change_State As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Toolbar_Show_Placeholders As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txt_PlaceHolders As System.Windows.Forms.RichTextBox
End Class
