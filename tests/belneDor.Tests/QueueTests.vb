Imports belneDor_Core.Scheduler

Public Class QueueTests

    ''' <summary>
    ''' Builds the smallest configuration Run_Connectors needs: one connector Key1 with its last run
    ''' date, and one trigger whose type is stored as the enum's byte value in text.
    ''' </summary>
    Private Shared Function Queue_With(Trigger_Type As Queue.Trigger_Types, Trigger_Data As String, Last_Run_Date As DateTime) As DataSet
        Dim ds As New DataSet("Configuration")
        Dim dt_Connector As DataTable = ds.Tables.Add("Connector")
        dt_Connector.Columns.Add("Connector_Key")
        dt_Connector.Columns.Add("Last_Run_Date")
        dt_Connector.Rows.Add("Key1", Last_Run_Date.ToString("yyyy-MM-dd HH:mm:ss"))
        Dim dt_Trigger As DataTable = ds.Tables.Add("Trigger")
        dt_Trigger.Columns.Add("Connector_Key")
        dt_Trigger.Columns.Add("Trigger_Type")
        dt_Trigger.Columns.Add("Trigger_Data")
        dt_Trigger.Rows.Add("Key1", CByte(Trigger_Type).ToString, Trigger_Data)
        Return ds
    End Function

    <Fact>
    Public Sub Periodic_Trigger_Is_Due_Only_After_Its_Span()
        Dim Last As New DateTime(2026, 12, 15, 8, 0, 0)
        Dim ds As DataSet = Queue_With(Queue.Trigger_Types.Periodic_Minutes, "30", Last)
        ' Last run at 08:00 with a 30-minute span: 08:29 is not due and 08:30 is, so the span
        ' counts as elapsed at exactly 30 minutes.
        Assert.Empty(Queue.Run_Connectors(Last.AddMinutes(29), ds))
        Assert.Equal({"Key1"}, Queue.Run_Connectors(Last.AddMinutes(30), ds))
    End Sub

    <Fact>
    Public Sub Daily_Trigger_Takes_The_First_Time_After_The_Last_Run()
        Dim Last As New DateTime(2026, 12, 15, 7, 0, 0)
        ' Times are separated by "~". After a 07:00 run, 06:00 has already passed and the next
        ' time is 10:00, so 09:59 returns nothing and 10:00 returns Key1.
        Dim ds As DataSet = Queue_With(Queue.Trigger_Types.Daily, "06:00 AM~10:00 AM", Last)
        Assert.Empty(Queue.Run_Connectors(New DateTime(2026, 12, 15, 9, 59, 0), ds))
        Assert.Equal({"Key1"}, Queue.Run_Connectors(New DateTime(2026, 12, 15, 10, 0, 0), ds))
    End Sub

    <Fact>
    Public Sub Weekly_And_Monthly_Triggers_Fire_As_The_Pickers_Write_Them()
        ' 2026-12-15 is a Tuesday; the pickers write day~time|day~time and day|day~time.
        Dim Now_Date As New DateTime(2026, 12, 15, 10, 5, 0)
        Dim Last As DateTime = Now_Date.AddDays(-1)
        ' Days are separated by "|" with the time after "~". Tuesday 10:00 lies between the last
        ' run a day earlier and now; Monday 09:00 came before that run, and Wednesday is not
        ' reached.
        Assert.Equal({"Key1"}, Queue.Run_Connectors(Now_Date, Queue_With(Queue.Trigger_Types.Weekly, "Monday~09:00 AM|Tuesday~10:00 AM", Last)))
        Assert.Empty(Queue.Run_Connectors(Now_Date, Queue_With(Queue.Trigger_Types.Weekly, "Monday~09:00 AM|Wednesday~10:00 AM", Last)))
        ' Monthly day 15 at 10:00 falls inside the same window, and day 16 does not.
        Assert.Equal({"Key1"}, Queue.Run_Connectors(Now_Date, Queue_With(Queue.Trigger_Types.Monthly, "1|15~10:00 AM", Last)))
        Assert.Empty(Queue.Run_Connectors(Now_Date, Queue_With(Queue.Trigger_Types.Monthly, "1|16~10:00 AM", Last)))
    End Sub

    <Fact>
    Public Sub Monthly_Picker_Keeps_The_Time_Set_After_Clear()
        ' Controls are found by name anywhere in the picker's tree of child controls.
        Dim Picker As New belneDor_Core.Monthly_Day_And_Time_Picker
        Picker.Clear()
        CType(Picker.Controls.Find("Day_15", True)(0), Windows.Forms.CheckBox).Checked = True
        CType(Picker.Controls.Find("At_Time", True)(0), Windows.Forms.DateTimePicker).Value = Today.AddHours(6)
        ' Data is the checked day, then "~", then the picked time in hh:mm AM/PM form.
        Assert.Equal("15~06:00 AM", Picker.Data)
    End Sub

End Class
