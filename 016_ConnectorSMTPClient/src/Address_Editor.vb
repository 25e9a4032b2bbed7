''' <summary>
''' Edits one semicolon-separated address list as rows of a single-column grid. On load it builds
''' the table, splits the set address property into rows, binds the grid and flags any cell edit as
''' an unsaved change in red. Saving joins the non-empty cells with semicolons and writes them into
''' the matching address property of Email_Item_Editor, then clears the flag.
''' </summary>
Public Class Address_Editor

    'assigned variables

    Property To_Address As String
    Property BCC_Address As String
    Property CC_Address As String
    Property Column_Name As String


    'load

    'use datatable for datagridview

    Private dt As New DataTable

    Private Sub Main() Handles MyBase.Load
        ' Adds the column only when the table does not already have exactly one, so a repeated
        ' load does not add another; the column takes its name from Column_Name.
        If dt.Columns.Count <> 1 Then
            dt.Columns.Add(Column_Name, GetType(String))
        End If
        Fill_DGV()
        add_Handlers()
    End Sub

    'monitor changes
    Private Sub add_Handlers()
        AddHandler dgv_Addresses.CellEndEdit, AddressOf Address_Changed
    End Sub

    Private Sub Address_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Change_Status.Text = "Configuration Changed"
        Change_Status.ForeColor = Color.Red
    End Sub


    'initial fill of dgv
    Private Sub Fill_DGV()

        Dim sAddresses
        Dim sHeader As String = Nothing

        ' Len of Nothing is 0, so unset properties are skipped, as is a one-character value; the
        ' checks run To, BCC, then CC, so when several are set, the last one wins.
        If Len(To_Address) > 1 Then
            sAddresses = To_Address
            sHeader = "To Address(es)"
        End If
        If Len(BCC_Address) > 1 Then
            sAddresses = BCC_Address
            sHeader = "BCC Address(es)"
        End If
        If Len(CC_Address) > 1 Then
            sAddresses = CC_Address
            sHeader = "CC Address(es)"
        End If


        ' For example, "a@x;b@y" becomes two rows, "a@x" and "b@y".
        For Each s As String In Split(sAddresses, ";")

            dt.Rows.Add(s.ToString)

        Next

        ' Bound after the rows are added, as Mono's grid does not show rows added after binding;
        ' the grid then has Columns(0) for the header.
        dgv_Addresses.DataSource = dt
        If sHeader IsNot Nothing Then dgv_Addresses.Columns(0).HeaderText = sHeader

    End Sub

    'save addresses

    Private Sub ToolbarSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolbar_Save.Click
        Dim sAddresses As String = ""
        dgv_Addresses.CommitEdit(DataGridViewDataErrorContexts.Commit)

        For Each s In dgv_Addresses.Rows

            ' Skips cells that are Nothing, DBNull or empty, such as the grid's blank new row.
            If Not IsNothing(s.cells(0).value) AndAlso Not IsDBNull(s.cells(0).value) AndAlso s.cells(0).value.ToString <> "" Then
                sAddresses = sAddresses & s.cells(0).value.ToString & ";"
            End If

        Next
        If sAddresses.Length > 0 Then
            ' Drops the trailing separator, so "a;b;" becomes "a;b".
            sAddresses = sAddresses.Remove(sAddresses.Length - 1)
        End If

        ' Writes to every address property that was set, so if more than one was given, each
        ' receives the same edited list.
        If Len(To_Address) > 1 And To_Address IsNot Nothing Then
            Email_Item_Editor.To_Address = sAddresses
        End If
        If Len(BCC_Address) > 1 And BCC_Address IsNot Nothing Then
            Email_Item_Editor.BCC_Address = sAddresses
        End If
        If Len(CC_Address) > 1 And CC_Address IsNot Nothing Then
            Email_Item_Editor.CC_Address = sAddresses
        End If

        Change_Status.Text = ""

    End Sub

    Private Sub Toolbar_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Toolbar_Close.Click
        Me.Close()
    End Sub

End Class
