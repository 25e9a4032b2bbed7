''' <summary>
''' Lets a user tick days of the week and set a time for each, and converts that choice to and from
''' one delimited string. The Data getter reads the day check boxes and their time pickers from
''' Sunday to Saturday. Its setter calls Clear first, then ticks boxes and sets times from the
''' parsed text. Trigger_Description puts the Data string into a resource text template.
''' </summary>
Public Class Weekly_Day_And_Time_Picker
    ReadOnly Property Trigger_Description() As String
        Get
            ' The replacements run over the whole filled template, so Monday at 9:00 AM and Friday
            ' at 5:00 PM read as "Monday @ 9:00 AM, Friday @ 5:00 PM".
            Return My.Resources.Trigger_Type_Weekly_Description.Replace("{Matrix}", Data.ToString).Replace(My.Resources.Time_Splitter, " @ ").Replace(My.Resources.Day_Splitter, ", ")
        End Get
    End Property

    Property Data() As String
        Get
            ' Each ticked day adds its name, the time splitter, its time and the day splitter; an
            ' unticked day adds nothing, whatever its picker shows.
            Dim Result As String = ""

            If Day_Sunday.Checked Then
                Result &= "Sunday" & My.Resources.Time_Splitter & Time_Sunday(False) & My.Resources.Day_Splitter
            End If

            If Day_Monday.Checked Then
                Result &= "Monday" & My.Resources.Time_Splitter & Time_Monday(False) & My.Resources.Day_Splitter
            End If

            If Day_Tuesday.Checked Then
                Result &= "Tuesday" & My.Resources.Time_Splitter & Time_Tuesday(False) & My.Resources.Day_Splitter
            End If

            If Day_Wednesday.Checked Then
                Result &= "Wednesday" & My.Resources.Time_Splitter & Time_Wednesday(False) & My.Resources.Day_Splitter
            End If

            If Day_Thursday.Checked Then
                Result &= "Thursday" & My.Resources.Time_Splitter & Time_Thursday(False) & My.Resources.Day_Splitter
            End If

            If Day_Friday.Checked Then
                Result &= "Friday" & My.Resources.Time_Splitter & Time_Friday(False) & My.Resources.Day_Splitter
            End If

            If Day_Saturday.Checked Then
                Result &= "Saturday" & My.Resources.Time_Splitter & Time_Saturday(False) & My.Resources.Day_Splitter
            End If

            ' CType to Char keeps only the first character of the splitter resource, and Trim
            ' strips that character from both ends, dropping the separator left after the last
            ' day.
            If Result.EndsWith(My.Resources.Day_Splitter) Then Result = Result.Trim(CType(My.Resources.Day_Splitter, Char))

            Return Result
        End Get
        Set(ByVal value As String)
            ' Because Clear runs first, a day absent from value ends up unticked at 12:00 AM. An
            ' empty value leaves everything cleared, since its single empty piece matches no case.
            Clear()

            For Each Day As String In value.Split(CType(My.Resources.Day_Splitter, Char))
                Dim Split() As String = Day.Split(CType(My.Resources.Time_Splitter, Char))
                ' A day name must match exactly, and an unknown name is skipped; a recognized day
                ' with no time splitter has no Split(1) and throws.
                Select Case Split(0)
                    Case "Sunday"
                        Day_Sunday.Checked = True
                        Time_Sunday(False) = Split(1)
                    Case "Monday"
                        Day_Monday.Checked = True
                        Time_Monday(False) = Split(1)
                    Case "Tuesday"
                        Day_Tuesday.Checked = True
                        Time_Tuesday(False) = Split(1)
                    Case "Wednesday"
                        Day_Wednesday.Checked = True
                        Time_Wednesday(False) = Split(1)
                    Case "Thursday"
                        Day_Thursday.Checked = True
                        Time_Thursday(False) = Split(1)
                    Case "Friday"
                        Day_Friday.Checked = True
                        Time_Friday(False) = Split(1)
                    Case "Saturday"
                        Day_Saturday.Checked = True
                        Time_Saturday(False) = Split(1)
                End Select
            Next
        End Set
    End Property

    Sub Clear()
        ' Only check boxes and Time_Picker controls placed directly in Layout_Main are reset.
        For Each TableItem As Control In Layout_Main.Controls
            Dim CheckItem As CheckBox = TryCast(TableItem, CheckBox)
            Dim PickerItem As Controls.Time_Picker = TryCast(TableItem, Controls.Time_Picker)

            If Not CheckItem Is Nothing Then
                CheckItem.Checked = False
            ElseIf Not PickerItem Is Nothing Then
                PickerItem(False) = "12:00 AM"
            End If
        Next
    End Sub
End Class
