<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class License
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
        Me.lbl_Client_Name = New System.Windows.Forms.Label
        Me.lbl_Contact_Email = New System.Windows.Forms.Label
        Me.lbl_Key_Code = New System.Windows.Forms.Label
        Me.txt_Client_Name = New System.Windows.Forms.TextBox
        Me.txt_Contact_Email = New System.Windows.Forms.TextBox
        Me.txt_Key_Code = New System.Windows.Forms.TextBox
        Me.btn_Save = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Client_Name
        '
        Me.lbl_Client_Name.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Client_Name.Name = "lbl_Client_Name"
        Me.lbl_Client_Name.Size = New System.Drawing.Size(100, 20)
        '
        'lbl_Contact_Email
        '
        Me.lbl_Contact_Email.Location = New System.Drawing.Point(12, 45)
        Me.lbl_Contact_Email.Name = "lbl_Contact_Email"
        Me.lbl_Contact_Email.Size = New System.Drawing.Size(100, 20)
        '
        'lbl_Key_Code
        '
        Me.lbl_Key_Code.Location = New System.Drawing.Point(12, 75)
        Me.lbl_Key_Code.Name = "lbl_Key_Code"
        Me.lbl_Key_Code.Size = New System.Drawing.Size(100, 20)
        '
        'txt_Client_Name
        '
        Me.txt_Client_Name.Location = New System.Drawing.Point(118, 12)
        Me.txt_Client_Name.Name = "txt_Client_Name"
        Me.txt_Client_Name.Size = New System.Drawing.Size(300, 20)
        '
        'txt_Contact_Email
        '
        Me.txt_Contact_Email.Location = New System.Drawing.Point(118, 42)
        Me.txt_Contact_Email.Name = "txt_Contact_Email"
        Me.txt_Contact_Email.Size = New System.Drawing.Size(300, 20)
        '
        'txt_Key_Code
        '
        Me.txt_Key_Code.Location = New System.Drawing.Point(118, 72)
        Me.txt_Key_Code.Name = "txt_Key_Code"
        Me.txt_Key_Code.Size = New System.Drawing.Size(300, 20)
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(262, 105)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(343, 105)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        '
        'License
        '
        Me.AcceptButton = Me.btn_Save
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(430, 140)
        Me.Controls.Add(Me.lbl_Client_Name)
        Me.Controls.Add(Me.lbl_Contact_Email)
        Me.Controls.Add(Me.lbl_Key_Code)
        Me.Controls.Add(Me.txt_Client_Name)
        Me.Controls.Add(Me.txt_Contact_Email)
        Me.Controls.Add(Me.txt_Key_Code)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.btn_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "License"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Client_Name As System.Windows.Forms.Label
    Friend WithEvents lbl_Contact_Email As System.Windows.Forms.Label
    Friend WithEvents lbl_Key_Code As System.Windows.Forms.Label
    Friend WithEvents txt_Client_Name As System.Windows.Forms.TextBox
    Friend WithEvents txt_Contact_Email As System.Windows.Forms.TextBox
    Friend WithEvents txt_Key_Code As System.Windows.Forms.TextBox
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
