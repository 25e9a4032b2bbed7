<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.lbl_Product = New System.Windows.Forms.Label
        Me.btn_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Product
        '
        Me.lbl_Product.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Product.Name = "lbl_Product"
        Me.lbl_Product.Size = New System.Drawing.Size(260, 40)
        '
        'btn_Close
        '
        Me.btn_Close.Location = New System.Drawing.Point(197, 65)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(75, 23)
        '
        'About
        '
        Me.AcceptButton = Me.btn_Close
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(284, 100)
        Me.Controls.Add(Me.lbl_Product)
        Me.Controls.Add(Me.btn_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Product As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
