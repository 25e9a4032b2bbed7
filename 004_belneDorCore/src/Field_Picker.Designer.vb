<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Field_Picker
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
        Me.Field_Selector = New System.Windows.Forms.CheckedListBox
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.btn_Save = New System.Windows.Forms.ToolStripButton
        Me.btn_Close = New System.Windows.Forms.ToolStripButton
        Me.ToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Field_Selector
        '
        Me.Field_Selector.CheckOnClick = True
        Me.Field_Selector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Field_Selector.FormattingEnabled = True
        Me.Field_Selector.Location = New System.Drawing.Point(0, 0)
        Me.Field_Selector.Name = "Field_Selector"
        Me.Field_Selector.Size = New System.Drawing.Size(389, 246)
        Me.Field_Selector.TabIndex = 0
        Me.Field_Selector.ThreeDCheckBoxes = True
        '
        'ToolBar
        '
        Me.ToolBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Save, Me.btn_Close})
        Me.ToolBar.Location = New System.Drawing.Point(0, 246)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(389, 25)
        Me.ToolBar.TabIndex = 1
        Me.ToolBar.Text = "ToolStrip1"
        '
        'btn_Save
        '
        Me.btn_Save.Image = My.Resources.Resources.save
        Me.btn_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(106, 22)
        Me.btn_Save.Text = "Save and Close"
        '
        'btn_Close
        '
        Me.btn_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Close.Image = My.Resources.Resources.close
        Me.btn_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(138, 22)
        Me.btn_Close.Text = "Close without Saving"
        Me.btn_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'Field_Picker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.Field_Selector)
        Me.Controls.Add(Me.ToolBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Field_Picker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select to :: "
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Field_Selector As System.Windows.Forms.CheckedListBox
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Close As System.Windows.Forms.ToolStripButton
End Class
