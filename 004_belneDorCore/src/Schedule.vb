' Provides a dialog for viewing, adding, editing and deleting the schedule triggers of one
' connector, held as rows of the "Trigger" table in a configuration DataSet that the caller passes
' in. Load_Data must run before the form is used, because it sets the table, the connector key and
' the trigger type list that every other method reads. The first tab lists the connector's rows
' and the second edits one. m_dr_Current tells Save whether to overwrite an existing row or add a
' new one. Each change is written to disk at once, and any successful write makes the form close
' with DialogResult.OK.
Imports belneDor_Core.Scheduler
Imports belneDor_Core.Utility

Public Class Schedule


#Region "Member Variables"
    Private m_Connector_Key As String = ""

    ''' <summary>
    ''' Holds the caller's DataSet itself, so rows changed here are changed for the caller too, and
    ''' Save_To_Disk writes the whole set.
    ''' </summary>
    Private m_ds_Configuration As DataSet = Nothing
    Private m_dt_Triggers As DataTable = Nothing
    ''' <summary>
    ''' The row open in the editor. Nothing means the next Save adds a new row instead of
    ''' overwriting one.
    ''' </summary>
    Private m_dr_Current As DataRow = Nothing

    ''' <summary>
    ''' Set only after a successful write to disk. FormClosing reads it to choose the dialog result.
    ''' </summary>
    Private m_Schedule_Changed As Boolean = False
#End Region
#Region "Calculated Properties"
    ''' <summary>
    ''' Converts the combo box's selected value to a Byte and then to the enum, so it throws if
    ''' nothing is selected. Every editor choice in this form is made from it.
    ''' </summary>
    Private ReadOnly Property Trigger_Type_Code() As Queue.Trigger_Types
        Get
            Return CType(CByte(Trigger_Type.SelectedValue), Queue.Trigger_Types)
        End Get
    End Property
#End Region

#Region "Form Events"

    Private Sub This_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Configure()
    End Sub

    Private Sub Schedule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Tells the caller whether anything was saved, so it can reload the schedule only when
        ' needed. Closing without saving gives Abort.
        If m_Schedule_Changed Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub

    Private Sub Trigger_Type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trigger_Type.SelectedIndexChanged
        Call Display_Trigger_Data_Options()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_Copy_To_Clipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Copy_To_Clipboard.Click
        Call Copy_To_Clipboard()
    End Sub

    Private Sub btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_New.Click
        Call New_Trigger()
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Call Save()
    End Sub

#End Region

#Region "User Interface"

    Private Sub Configure()
        Me.Text = My.Resources.Form_Name_Schedule
        Me.Icon = My.Resources.Schedule

        btn_Close.Text = My.Resources.UI_Button_Close
        btn_Copy_To_Clipboard.Text = My.Resources.UI_Button_Copy_To_Clipboard
        btn_New.Text = My.Resources.UI_Button_New

        Me.Tabs.TabPages(0).Text = My.Resources.UI_Scheduler_Item_List
        Me.Tabs.TabPages(1).Text = My.Resources.UI_Scheduler_Item_Editor

        Data_List.Columns("dc_Delete").HeaderText = My.Resources.UI_Data_List_Header_Delete
        Data_List.Columns("dc_Description").HeaderText = My.Resources.UI_Data_List_Header_Description
        Data_List.Columns("dc_Edit").HeaderText = My.Resources.UI_Data_List_Header_Edit

        lbl_Trigger_Type.Text = My.Resources.UI_Scheduler_Trigger_Type
        lbl_Periodic_Span.Text = My.Resources.UI_Scheduler_Periodic_Span
        lbl_Daily_Times.Text = My.Resources.UI_Scheduler_Daily_Times
        lbl_Weekly_Days.Text = My.Resources.UI_Scheduler_Weekly_Days
        lbl_Monthly_Days.Text = My.Resources.UI_Scheduler_Monthly_Days

        btn_Save.Text = My.Resources.UI_Button_Save

        Statusbar_Information.Text = My.Resources.UI_Statusbar_Information_Ready
    End Sub

    ''' <summary>
    ''' Setting ValueMember and DisplayMember before DataSource, and then SelectedIndex = 0, raises
    ''' SelectedIndexChanged, so the matching editor is already shown when the list appears.
    ''' </summary>
    Public Sub Load_Data(ByVal Connector_Key As String, ByRef ds_Configuration As DataSet)
        m_Connector_Key = Connector_Key
        m_ds_Configuration = ds_Configuration
        m_dt_Triggers = ds_Configuration.Tables("Trigger")

        With Trigger_Type
            .ValueMember = "Code"
            .DisplayMember = "Title"
            .DataSource = Queue.Trigger_Type_Data(False)
            .SelectedIndex = 0
        End With

        Call Refresh_List()
        lbl_Connector_Key.Text = My.Resources.UI_For_Connector & m_Connector_Key
    End Sub

    ''' <summary>
    ''' Hides all four editors and their labels, then shows only the one for the selected type. A
    ''' type code not named in the Select leaves them all hidden.
    ''' </summary>
    Private Sub Display_Trigger_Data_Options()
        lbl_Periodic_Span.Visible = False
        Periodic_Span.Visible = False
        lbl_Daily_Times.Visible = False
        Daily_Times.Visible = False
        lbl_Weekly_Days.Visible = False
        Weekly_Days.Visible = False
        lbl_Monthly_Days.Visible = False
        Monthly_Days.Visible = False

        Select Case Trigger_Type_Code
            Case Queue.Trigger_Types.Periodic_Minutes, _
                 Queue.Trigger_Types.Periodic_Hours, _
                 Queue.Trigger_Types.Periodic_Days
                lbl_Periodic_Span.Visible = True
                ' One span control serves minutes, hours and days, so it is given the type code to
                ' know which unit it edits.
                Periodic_Span.Periodic_Mode = Trigger_Type_Code
                Periodic_Span.Visible = True
            Case Queue.Trigger_Types.Daily
                lbl_Daily_Times.Visible = True
                Daily_Times.Visible = True
            Case Queue.Trigger_Types.Weekly
                lbl_Weekly_Days.Visible = True
                Weekly_Days.Visible = True
            Case Queue.Trigger_Types.Monthly
                lbl_Monthly_Days.Visible = True
                Monthly_Days.Visible = True
        End Select
    End Sub

#End Region

#Region "Data List Management"
    Private Sub Refresh_List()
        Dim dv As New DataView(m_dt_Triggers)
        ' Single quotes are doubled so the key can sit inside the filter's quoted literal. For
        ' example, a key of ab'c becomes Connector_Key='ab''c'.
        dv.RowFilter = "Connector_Key='" & m_Connector_Key.Replace("'", "''") & "'"

        With Data_List
            .AutoGenerateColumns = False
            ' A DataView follows its table, so rows that are later added or deleted show up in the
            ' grid without a further refresh. Turning off generated columns keeps the grid to its
            ' designer columns.
            .DataSource = dv
        End With

        dv = Nothing
    End Sub
    ''' <summary>
    ''' A row is identified by connector, type code and data joined with "~". For example, connector
    ''' A, type code 2 and data 08:00 give "A~2~08:00". The overloads must build the same text so a
    ''' grid row and a table row can be matched.
    ''' </summary>
    Private Function Row_Key(ByVal l_Connector_Key As String, ByVal l_Trigger_Type As String, ByVal l_Trigger_Data As String) As String
        Return l_Connector_Key & "~" & l_Trigger_Type & "~" & l_Trigger_Data
    End Function
    Private Function Row_Key(ByVal dr As DataRow) As String
        Return dr.Item("Connector_Key").ToString() & "~" & dr.Item("Trigger_Type").ToString() & "~" & dr.Item("Trigger_Data").ToString()
    End Function
#End Region

    Private Sub Selected_Tab_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabs.SelectedIndexChanged
        ' Both conditions are always evaluated, because And does not short-circuit.
        If Tabs.SelectedIndex = 1 And Data_List.RowCount > 0 Then
            Dim drFound As DataRow = Nothing
            Dim iRow As Integer = 0

            ' Walks the table rows in table order and, for each one, scans the grid. The result is
            ' the first table row that appears in the grid, not the grid's selected row. The grid
            ' shows only this connector's rows, so the connector key of this form stands in for
            ' the grid row's key.
            For Each drTry As DataRow In m_dt_Triggers.Rows
                iRow = 0
                Do While iRow < Data_List.RowCount
                    If Row_Key(drTry) = Row_Key(m_Connector_Key, _
                                Data_List.Rows(iRow).Cells("dc_Trigger_Type").Value.ToString(), _
                                Data_List.Rows(iRow).Cells("dc_Trigger_Data").Value.ToString()) Then
                        drFound = drTry
                        Exit Do
                    End If
                    iRow += 1
                Loop
                If Not IsNothing(drFound) Then Exit For
            Next

            Call Populate_Editor(drFound)
        End If
    End Sub

#Region "Data List Events"
    Private Sub Data_List_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Data_List.CellClick
        ' Index -1 is a header cell, so clicks on headers are ignored.
        If e.ColumnIndex > -1 And e.RowIndex > -1 Then
            Dim drFound As DataRow = Nothing

            For Each drTry As DataRow In m_dt_Triggers.Rows
                If Row_Key(drTry) = Row_Key(m_Connector_Key, _
                            Data_List.Rows(e.RowIndex).Cells("dc_Trigger_Type").Value.ToString(), _
                            Data_List.Rows(e.RowIndex).Cells("dc_Trigger_Data").Value.ToString()) Then
                    drFound = drTry
                    Exit For
                End If
            Next

            Select Case Data_List.Columns(e.ColumnIndex).Name
                Case "dc_Delete"
                    If MsgBox(My.Resources.Message_Confirm_Delete, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, My.Resources.Title_Confirm_Delete) = MsgBoxResult.Yes Then
                        ' Calling AcceptChanges right after Delete removes the row from the table
                        ' for good, so the view and the grid drop it before the file is written.
                        drFound.Delete()
                        m_dt_Triggers.AcceptChanges()

                        Call Save_To_Disk()
                    End If
                Case "dc_Edit"
                    Call Populate_Editor(drFound)
            End Select

            drFound = Nothing
        End If
    End Sub
    Private Sub Data_List_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Data_List.CellDoubleClick
        If e.ColumnIndex > -1 And e.RowIndex > -1 Then
            ' Double-clicking the delete column does not open the editor. Deleting stays with the
            ' single click and its confirmation.
            If Data_List.Columns(e.ColumnIndex).Name <> "dc_Delete" Then
                Dim drFound As DataRow = Nothing

                For Each drTry As DataRow In m_dt_Triggers.Rows
                    If Row_Key(drTry) = Row_Key(m_Connector_Key, _
                                Data_List.Rows(e.RowIndex).Cells("dc_Trigger_Type").Value.ToString(), _
                                Data_List.Rows(e.RowIndex).Cells("dc_Trigger_Data").Value.ToString()) Then
                        drFound = drTry
                        Exit For
                    End If
                Next

                Call Populate_Editor(drFound)
                drFound = Nothing
            End If
        End If
    End Sub
#End Region

#Region "Trigger Management"
    Private Sub Populate_Editor(ByRef dr As DataRow)
        Dim sData As String

        ' The tab is shown first, as in New_Trigger: showing it loads the first listed entry,
        ' which this entry then replaces.
        Tabs.SelectedIndex = 1
        m_dr_Current = dr
        With dr
            ' The type is set first so that Trigger_Type_Code below reads this row's type, and so
            ' that the matching editor is made visible.
            Trigger_Type.SelectedValue = CByte(.Item("Trigger_Type"))
            sData = .Item("Trigger_Data").ToString()
            Select Case Trigger_Type_Code
                Case Queue.Trigger_Types.Periodic_Minutes, _
                     Queue.Trigger_Types.Periodic_Hours, _
                     Queue.Trigger_Types.Periodic_Days
                    ' Periodic data is stored as the text of an integer, which is what Save writes
                    ' with Periodic_Span.Data.ToString().
                    Periodic_Span.Data = CType(sData, Integer)
                Case Queue.Trigger_Types.Daily
                    Daily_Times.Data = sData
                Case Queue.Trigger_Types.Weekly
                    Weekly_Days.Data = sData
                Case Queue.Trigger_Types.Monthly
                    Monthly_Days.Data = sData
            End Select
        End With
    End Sub

    Private Sub New_Trigger()
        ' The tab is shown first: showing it loads a listed entry into the editor, which the lines
        ' below then clear, so Save adds a new entry.
        Tabs.SelectedIndex = 1
        ' Clearing the current row, after the tab switch has loaded one, is what sends the next
        ' Save into the add branch.
        m_dr_Current = Nothing
        Trigger_Type.SelectedIndex = 0
        ' Set directly from the first type code, along with a span of 1, so the span control
        ' starts from a known mode and value even when selecting index 0 raises no change event.
        Periodic_Span.Periodic_Mode = Trigger_Type_Code
        Periodic_Span.Value = 1
        Daily_Times.Clear()
        Weekly_Days.Clear()
        Monthly_Days.Clear()
    End Sub

    Private Sub Save()
        Try
            Dim sData As String = ""
            Dim sDescription As String = ""

            ' Reads the data and description from the editor for the selected type only. For a
            ' type not named here, both stay empty.
            Select Case Trigger_Type_Code
                Case Queue.Trigger_Types.Periodic_Minutes, _
                     Queue.Trigger_Types.Periodic_Hours, _
                     Queue.Trigger_Types.Periodic_Days
                    sData = Periodic_Span.Data.ToString()
                    sDescription = Periodic_Span.Trigger_Description
                Case Queue.Trigger_Types.Daily
                    sData = Daily_Times.Data
                    sDescription = Daily_Times.Trigger_Description
                Case Queue.Trigger_Types.Weekly
                    sData = Weekly_Days.Data
                    sDescription = Weekly_Days.Trigger_Description
                Case Queue.Trigger_Types.Monthly
                    sData = Monthly_Days.Data
                    sDescription = Monthly_Days.Trigger_Description
            End Select

            If Not IsNothing(m_dr_Current) Then
                ' Overwrites the open row in place and accepts the change. Clearing m_dr_Current
                ' afterwards means a second Save without reopening a row adds a new one.
                With m_dr_Current
                    .Item("Trigger_Type") = CByte(Trigger_Type_Code)
                    .Item("Trigger_Data") = sData
                    .Item("Description") = sDescription
                    .AcceptChanges()
                End With

                Call Save_To_Disk()
                m_dr_Current = Nothing
            Else
                Dim blnExists As Boolean = False

                ' Builds the key from the type code's Byte text, the same form the stored column
                ' gives, so that an identical connector, type and data is found as a duplicate.
                For Each dr As DataRow In m_dt_Triggers.Rows
                    If Row_Key(dr) = Row_Key(m_Connector_Key, CByte(Trigger_Type_Code).ToString(), sData) Then
                        blnExists = True
                        Exit For
                    End If
                Next

                If blnExists Then
                    MsgBox(My.Resources.Message_Schedule_Item_Already_Exists, MsgBoxStyle.Information, My.Resources.Title_Schedule_Item_Already_Exists)
                Else
                    With m_dt_Triggers
                        Dim dr As DataRow = .NewRow()

                        dr.Item("Connector_Key") = m_Connector_Key
                        dr.Item("Description") = sDescription
                        dr.Item("Trigger_Type") = CByte(Trigger_Type_Code)
                        dr.Item("Trigger_Data") = sData

                        .Rows.Add(dr)
                        .AcceptChanges()
                    End With

                    Call Save_To_Disk()
                End If
            End If
        Catch xUnhandled As Exception
            MsgBox(xUnhandled.Message)
        End Try

        ' Returns to the list in every case: after a save, a duplicate warning or an error.
        Tabs.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Public, and returns True only when the write succeeds.
    ''' </summary>
    Public Function Save_To_Disk() As Boolean
        Dim blnResult As Boolean = True

        Try
            ' The queue reports failure as a non-empty message rather than by throwing. The
            ' message is raised as an exception here so that it shares the catch below.
            Dim sResult As String = Queue.Save_From_Data_Set(m_ds_Configuration)
            If sResult.Length > 0 Then
                Throw New Exception(sResult)
            End If

            m_Schedule_Changed = True
        Catch xUnhandled As Exception
            MsgBox(xUnhandled.Message)
            blnResult = False
        End Try

        Return blnResult
    End Function

#End Region

    Private Sub Copy_To_Clipboard()
        ' Hands the grid and the status bar to the shared helper, which does the copying and
        ' reports it.
        Call UI.Copy_To_Clipboard(Data_List, Statusbar_Information)
    End Sub

End Class
