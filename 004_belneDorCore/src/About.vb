''' <summary>
''' Shows the product name and version of the running program.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.Form_Name_About
        lbl_Product.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString
        btn_Close.Text = My.Resources.UI_Button_Close
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
