<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Email_Item_Editor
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
        Me.lbl_To = New System.Windows.Forms.Label
        Me.txt_To = New System.Windows.Forms.TextBox
        Me.btn_To = New System.Windows.Forms.Button
        Me.lbl_CC = New System.Windows.Forms.Label
        Me.txt_CC = New System.Windows.Forms.TextBox
        Me.btn_CC = New System.Windows.Forms.Button
        Me.lbl_BCC = New System.Windows.Forms.Label
        Me.txt_BCC = New System.Windows.Forms.TextBox
        Me.btn_BCC = New System.Windows.Forms.Button
        Me.lbl_Subject = New System.Windows.Forms.Label
        Me.txt_Subject = New System.Windows.Forms.TextBox
        Me.btn_Subject = New System.Windows.Forms.Button
        Me.lbl_Body = New System.Windows.Forms.Label
        Me.txt_Body = New System.Windows.Forms.TextBox
        Me.btn_Body = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_To, txt_To, btn_To
        '
        Me.lbl_To.Location = New System.Drawing.Point(12, 15)
        Me.lbl_To.Name = "lbl_To"
        Me.lbl_To.Size = New System.Drawing.Size(60, 20)
        Me.lbl_To.Text = "To"
        Me.txt_To.Location = New System.Drawing.Point(78, 12)
        Me.txt_To.Name = "txt_To"
        Me.txt_To.Size = New System.Drawing.Size(420, 20)
        Me.btn_To.Location = New System.Drawing.Point(504, 11)
        Me.btn_To.Name = "btn_To"
        Me.btn_To.Size = New System.Drawing.Size(30, 23)
        Me.btn_To.Text = "..."
        '
        'lbl_CC, txt_CC, btn_CC
        '
        Me.lbl_CC.Location = New System.Drawing.Point(12, 45)
        Me.lbl_CC.Name = "lbl_CC"
        Me.lbl_CC.Size = New System.Drawing.Size(60, 20)
        Me.lbl_CC.Text = "CC"
        Me.txt_CC.Location = New System.Drawing.Point(78, 42)
        Me.txt_CC.Name = "txt_CC"
        Me.txt_CC.Size = New System.Drawing.Size(420, 20)
        Me.btn_CC.Location = New System.Drawing.Point(504, 41)
        Me.btn_CC.Name = "btn_CC"
        Me.btn_CC.Size = New System.Drawing.Size(30, 23)
        Me.btn_CC.Text = "..."
        '
        'lbl_BCC, txt_BCC, btn_BCC
        '
        Me.lbl_BCC.Location = New System.Drawing.Point(12, 75)
        Me.lbl_BCC.Name = "lbl_BCC"
        Me.lbl_BCC.Size = New System.Drawing.Size(60, 20)
        Me.lbl_BCC.Text = "BCC"
        Me.txt_BCC.Location = New System.Drawing.Point(78, 72)
        Me.txt_BCC.Name = "txt_BCC"
        Me.txt_BCC.Size = New System.Drawing.Size(420, 20)
        Me.btn_BCC.Location = New System.Drawing.Point(504, 71)
        Me.btn_BCC.Name = "btn_BCC"
        Me.btn_BCC.Size = New System.Drawing.Size(30, 23)
        Me.btn_BCC.Text = "..."
        '
        'lbl_Subject, txt_Subject, btn_Subject
        '
        Me.lbl_Subject.Location = New System.Drawing.Point(12, 105)
        Me.lbl_Subject.Name = "lbl_Subject"
        Me.lbl_Subject.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Subject.Text = "Subject"
        Me.txt_Subject.Location = New System.Drawing.Point(78, 102)
        Me.txt_Subject.Name = "txt_Subject"
        Me.txt_Subject.Size = New System.Drawing.Size(420, 20)
        Me.btn_Subject.Location = New System.Drawing.Point(504, 101)
        Me.btn_Subject.Name = "btn_Subject"
        Me.btn_Subject.Size = New System.Drawing.Size(30, 23)
        Me.btn_Subject.Text = "..."
        '
        'lbl_Body, txt_Body, btn_Body
        '
        Me.lbl_Body.Location = New System.Drawing.Point(12, 135)
        Me.lbl_Body.Name = "lbl_Body"
        Me.lbl_Body.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Body.Text = "Body"
        Me.txt_Body.Location = New System.Drawing.Point(78, 132)
        Me.txt_Body.Name = "txt_Body"
        Me.txt_Body.Size = New System.Drawing.Size(420, 120)
        Me.txt_Body.Multiline = True
        Me.btn_Body.Location = New System.Drawing.Point(504, 131)
        Me.btn_Body.Name = "btn_Body"
        Me.btn_Body.Size = New System.Drawing.Size(30, 23)
        Me.btn_Body.Text = "..."
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(459, 262)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.Text = "OK"
        '
        'Email_Item_Editor
        '
        Me.AcceptButton = Me.btn_OK
        Me.ClientSize = New System.Drawing.Size(546, 297)
        Me.Controls.Add(Me.lbl_To)
        Me.Controls.Add(Me.txt_To)
        Me.Controls.Add(Me.btn_To)
        Me.Controls.Add(Me.lbl_CC)
        Me.Controls.Add(Me.txt_CC)
        Me.Controls.Add(Me.btn_CC)
        Me.Controls.Add(Me.lbl_BCC)
        Me.Controls.Add(Me.txt_BCC)
        Me.Controls.Add(Me.btn_BCC)
        Me.Controls.Add(Me.lbl_Subject)
        Me.Controls.Add(Me.txt_Subject)
        Me.Controls.Add(Me.btn_Subject)
        Me.Controls.Add(Me.lbl_Body)
        Me.Controls.Add(Me.txt_Body)
        Me.Controls.Add(Me.btn_Body)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Email_Item_Editor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Item Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_To As System.Windows.Forms.Label
    Friend WithEvents txt_To As System.Windows.Forms.TextBox
    Friend WithEvents btn_To As System.Windows.Forms.Button
    Friend WithEvents lbl_CC As System.Windows.Forms.Label
    Friend WithEvents txt_CC As System.Windows.Forms.TextBox
    Friend WithEvents btn_CC As System.Windows.Forms.Button
    Friend WithEvents lbl_BCC As System.Windows.Forms.Label
    Friend WithEvents txt_BCC As System.Windows.Forms.TextBox
    Friend WithEvents btn_BCC As System.Windows.Forms.Button
    Friend WithEvents lbl_Subject As System.Windows.Forms.Label
    Friend WithEvents txt_Subject As System.Windows.Forms.TextBox
    Friend WithEvents btn_Subject As System.Windows.Forms.Button
    Friend WithEvents lbl_Body As System.Windows.Forms.Label
    Friend WithEvents txt_Body As System.Windows.Forms.TextBox
    Friend WithEvents btn_Body As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
