''' <summary>
''' Shows a checkbox list of field names and reports the checked ones as a comma-joined string, with
''' Save and Close returning OK or Cancel. Configure runs from Load and from both Selected_Fields
''' accessors, so the list is filled before it is read or checked.
''' </summary>
Public Class Field_Picker
    Public Property Conversion_To_Apply As String = ""
    Public Property Fields As List(Of String)
    Public Property Selected_Fields As String
        Get
            Configure()
            Dim i As String = ""
            For x As Integer = 0 To Field_Selector.CheckedItems.Count - 1
                i &= Field_Selector.CheckedItems(x).ToString & ","
            Next
            ' Checked "A" and "B" build "A,B,", which becomes "A,B"; with none checked the result
            ' is "".
            If i.EndsWith(",") Then i = i.Trim(","c)
            Return i
        End Get
        Set(value As String)
            Configure()
            ' Names not in the list are skipped, and existing checks are never cleared, so setting
            ' only adds checks.
            For Each Downloaded_Field As String In value.Split(","c)
                If Field_Selector.Items.Contains(Downloaded_Field) Then
                    For x As Integer = 0 To Field_Selector.Items.Count - 1
                        If Field_Selector.Items(x).ToString = Downloaded_Field Then Field_Selector.SetItemChecked(x, True)
                    Next
                End If
            Next
        End Set
    End Property
    Private Sub Field_Picker_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Configure()
    End Sub
    Private Sub btn_Save_Click(sender As System.Object, e As System.EventArgs) Handles btn_Save.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles btn_Close.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub Configure()
        Me.Text = My.Resources.UI_Select_Fields & Conversion_To_Apply
        With Field_Selector.Items
            ' Filling only an empty list stops repeated calls from adding items twice; Fields must
            ' be set before the first call.
            If .Count = 0 Then
                For Each Item As String In Fields
                    .Add(Item)
                Next
            End If
        End With
    End Sub
End Class
