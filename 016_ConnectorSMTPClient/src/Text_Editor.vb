''' <summary>
''' Edits either an email subject or an email body in one rich text box, chosen by boo_Subject,
''' which must be set along with Subject or Body before the form loads. Loading copies the chosen
''' text in and sets the window title; later edits flag the label as pending. Saving writes the text
''' to Email_Item_Editor's Subject or Body and clears the flag.
''' </summary>
Public Class Text_Editor

#Region "Public Variables"


    ''' <summary>
    ''' Read both at load and at save, so changing it after load would save into the other field.
    ''' </summary>
    Public Property boo_Subject As Boolean
    Public Property Subject As String = ""
    Public Property Body As String = ""

#End Region


    Private Sub Text_Editor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Start()
    End Sub

    Private Sub Start()

        Try
            ' The handler is attached before the text is loaded below, so loading the text also
            ' raises Configuration_Changed; the label is cleared again after the load.
            Add_Handlers()
            lbl_Change_State.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        txt_PlaceHolders.Visible = False
        txt_PlaceHolders.Enabled = False

        If boo_Subject = True Then
            Me.Text = "Subject Editor"
            rtb_Text.Text = Subject
        Else
            Me.Text = "Email Body Editor"
            rtb_Text.Text = Body
        End If
        lbl_Change_State.Text = ""

    End Sub
    Private Sub Add_Handlers()
        AddHandler rtb_Text.TextChanged, AddressOf Configuration_Changed
    End Sub

    ''' <summary>
    ''' Leaves this form's own Subject and Body unchanged; only Email_Item_Editor receives the
    ''' edited text.
    ''' </summary>
    Private Sub Save() Handles Toolbar_Save.Click
        If boo_Subject = True Then
            Email_Item_Editor.Subject = rtb_Text.Text
        Else
            Email_Item_Editor.Body = rtb_Text.Text
        End If
        lbl_Change_State.Text = ""
    End Sub

#Region "Change Events"
    Private Sub Configuration_Changed(sender As Object, e As EventArgs)
        lbl_Change_State.Text = "Changes Pending."
        lbl_Change_State.ForeColor = System.Drawing.Color.Red
    End Sub
#End Region

    Private Sub Toolbar_Show_Placeholders_Click(sender As Object, e As EventArgs) Handles Toolbar_Show_Placeholders.Click
        txt_PlaceHolders.Enabled = True
        txt_PlaceHolders.Visible = True
        txt_PlaceHolders.ReadOnly = True
    End Sub

    Private Sub Toolbar_Close_Click(sender As Object, e As EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub
End Class
