''' <summary>
''' Edits the addresses, subject and body of one mail job. The Configuration grid opens the default
''' instance; Address_Editor and Text_Editor write their results back into it.
''' </summary>
Public Class Email_Item_Editor

    ''' <summary>
    ''' These properties carry values both ways: the caller sets them before ShowDialog, Load copies
    ''' them into the text boxes, and OK copies the boxes back.
    ''' </summary>
    Property To_Address As String = ""
    Property CC_Address As String = ""
    Property BCC_Address As String = ""
    Property Subject As String = ""
    Property Body As String = ""

    Private Sub Email_Item_Editor_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Show_Values()
    End Sub

    Private Sub Show_Values()
        txt_To.Text = To_Address
        txt_CC.Text = CC_Address
        txt_BCC.Text = BCC_Address
        txt_Subject.Text = Subject
        txt_Body.Text = Body
    End Sub

    Private Sub Take_Values()
        To_Address = txt_To.Text
        CC_Address = txt_CC.Text
        BCC_Address = txt_BCC.Text
        Subject = txt_Subject.Text
        Body = txt_Body.Text
    End Sub

    Private Sub btn_Address_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_To.Click, btn_CC.Click, btn_BCC.Click
        ' The typed text is taken into the properties first, so it is not lost when Show_Values
        ' reloads the boxes after the sub-editor closes.
        Take_Values()
        Dim Editor As New Address_Editor
        If sender Is btn_To Then
            Editor.Column_Name = "To"
            Editor.To_Address = To_Address
        ElseIf sender Is btn_CC Then
            Editor.Column_Name = "CC"
            Editor.CC_Address = CC_Address
        Else
            Editor.Column_Name = "BCC"
            Editor.BCC_Address = BCC_Address
        End If
        ' The sub-editor's dialog result is ignored. Show_Values then shows whatever the
        ' properties hold.
        Editor.ShowDialog()
        Editor.Dispose()
        Show_Values()
    End Sub

    Private Sub btn_Text_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Subject.Click, btn_Body.Click
        Take_Values()
        Dim Editor As New Text_Editor
        ' The subject and body are both passed in either way, and boo_Subject is True only when
        ' the Subject button was clicked.
        Editor.boo_Subject = sender Is btn_Subject
        Editor.Subject = Subject
        Editor.Body = Body
        Editor.ShowDialog()
        Editor.Dispose()
        Show_Values()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click
        Take_Values()
        ' Properties may already hold changes from the sub-editor buttons even if the dialog is
        ' cancelled, but Configuration reads them back only on OK.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
