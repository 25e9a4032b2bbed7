''' <summary>
''' A user control that turns a set of checked days of the month plus a time into one string and
''' parses such a string back. The Data getter walks Day_01 to Day_31 in order, joins the checked
''' day numbers with Day_Splitter, then appends Time_Splitter and the At_Time(False) value. The Data
''' setter calls Clear first, ticks the boxes named in the day part, and passes the time part to
''' At_Time(False). Trigger_Description builds its text from Data, and Clear resets the boxes and
''' the time that both directions depend on.
''' </summary>
Public Class Monthly_Day_And_Time_Picker
#Region "Variables"
    Public ReadOnly Property Trigger_Description As String
        Get
            ' Data is placed into the {Matrix} slot first, and the splitters are replaced
            ' afterwards, so any splitter text inside the template itself is also replaced. For
            ' days 1 and 15 at 9:00 AM, the slot shows "1, 15 @ 9:00 AM".
            Return My.Resources.Trigger_Type_Monthly_Description.Replace("{Matrix}", Me.Data.ToString()).Replace(My.Resources.Time_Splitter, " @ ").Replace(My.Resources.Day_Splitter, ", ")
        End Get
    End Property

    ''' <summary>
    '''     Returns a string of data that can be used to populate this control.
    ''' </summary>
    ''' <returns>String.</returns>
    Public Property Data As String
        Get
            ' Days are appended in ascending order no matter which order they were ticked in, and
            ' each is followed by a splitter, so the last one leaves a trailing splitter.
            Dim Output As String = ""

            If Day_01.Checked = True Then
                Output &= "1" & My.Resources.Day_Splitter
            End If
            If Day_02.Checked = True Then
                Output &= "2" & My.Resources.Day_Splitter
            End If
            If Day_03.Checked = True Then
                Output &= "3" & My.Resources.Day_Splitter
            End If
            If Day_04.Checked = True Then
                Output &= "4" & My.Resources.Day_Splitter
            End If
            If Day_05.Checked = True Then
                Output &= "5" & My.Resources.Day_Splitter
            End If
            If Day_06.Checked = True Then
                Output &= "6" & My.Resources.Day_Splitter
            End If
            If Day_07.Checked = True Then
                Output &= "7" & My.Resources.Day_Splitter
            End If
            If Day_08.Checked = True Then
                Output &= "8" & My.Resources.Day_Splitter
            End If
            If Day_09.Checked = True Then
                Output &= "9" & My.Resources.Day_Splitter
            End If
            If Day_10.Checked = True Then
                Output &= "10" & My.Resources.Day_Splitter
            End If
            If Day_11.Checked = True Then
                Output &= "11" & My.Resources.Day_Splitter
            End If
            If Day_12.Checked = True Then
                Output &= "12" & My.Resources.Day_Splitter
            End If
            If Day_13.Checked = True Then
                Output &= "13" & My.Resources.Day_Splitter
            End If
            If Day_14.Checked = True Then
                Output &= "14" & My.Resources.Day_Splitter
            End If
            If Day_15.Checked = True Then
                Output &= "15" & My.Resources.Day_Splitter
            End If
            If Day_16.Checked = True Then
                Output &= "16" & My.Resources.Day_Splitter
            End If
            If Day_17.Checked = True Then
                Output &= "17" & My.Resources.Day_Splitter
            End If
            If Day_18.Checked = True Then
                Output &= "18" & My.Resources.Day_Splitter
            End If
            If Day_19.Checked = True Then
                Output &= "19" & My.Resources.Day_Splitter
            End If
            If Day_20.Checked = True Then
                Output &= "20" & My.Resources.Day_Splitter
            End If
            If Day_21.Checked = True Then
                Output &= "21" & My.Resources.Day_Splitter
            End If
            If Day_22.Checked = True Then
                Output &= "22" & My.Resources.Day_Splitter
            End If
            If Day_23.Checked = True Then
                Output &= "23" & My.Resources.Day_Splitter
            End If
            If Day_24.Checked = True Then
                Output &= "24" & My.Resources.Day_Splitter
            End If
            If Day_25.Checked = True Then
                Output &= "25" & My.Resources.Day_Splitter
            End If
            If Day_26.Checked = True Then
                Output &= "26" & My.Resources.Day_Splitter
            End If
            If Day_27.Checked = True Then
                Output &= "27" & My.Resources.Day_Splitter
            End If
            If Day_28.Checked = True Then
                Output &= "28" & My.Resources.Day_Splitter
            End If
            If Day_29.Checked = True Then
                Output &= "29" & My.Resources.Day_Splitter
            End If
            If Day_30.Checked = True Then
                Output &= "30" & My.Resources.Day_Splitter
            End If
            If Day_31.Checked = True Then
                Output &= "31" & My.Resources.Day_Splitter
            End If

            ' CChar keeps only the first character of Day_Splitter, and Trim strips it from both
            ' ends. If no day is checked, Output is empty, the test fails, and the result begins
            ' directly with Time_Splitter.
            If Output.EndsWith(My.Resources.Day_Splitter) Then
                Output = Output.Trim(CChar(My.Resources.Day_Splitter))
            End If

            ' The time part is always appended, even when no day is checked, so the setter's
            ' Trigger_Data(1) can find it in any string this getter produced.
            Output &= My.Resources.Time_Splitter & Me.At_Time(False)
            Return Output
        End Get

        Set(value As String)
            ' Clearing first makes sure that days missing from value end up unticked, rather than
            ' keeping their earlier state.
            Me.Clear()

            ' The split uses only the first character of Time_Splitter. Index 0 holds the day list
            ' and index 1 the time. A value with no splitter yields a single element, so the read
            ' at Trigger_Data(1) below throws IndexOutOfRangeException. A Nothing value throws
            ' before the split.
            Dim Trigger_Data() As String = value.Split(CChar(My.Resources.Time_Splitter))

            For Each s In Trigger_Data(0).Split(CChar(My.Resources.Day_Splitter))
                ' Tokens are compared as exact strings, so forms such as "01", " 1" or an empty
                ' token match no case and are skipped silently. An empty day list therefore ticks
                ' nothing.
                Select Case s
                    Case "1"
                        Me.Day_01.Checked = True
                    Case "2"
                        Me.Day_02.Checked = True
                    Case "3"
                        Me.Day_03.Checked = True
                    Case "4"
                        Me.Day_04.Checked = True
                    Case "5"
                        Me.Day_05.Checked = True
                    Case "6"
                        Me.Day_06.Checked = True
                    Case "7"
                        Me.Day_07.Checked = True
                    Case "8"
                        Me.Day_08.Checked = True
                    Case "9"
                        Me.Day_09.Checked = True
                    Case "10"
                        Me.Day_10.Checked = True
                    Case "11"
                        Me.Day_11.Checked = True
                    Case "12"
                        Me.Day_12.Checked = True
                    Case "13"
                        Me.Day_13.Checked = True
                    Case "14"
                        Me.Day_14.Checked = True
                    Case "15"
                        Me.Day_15.Checked = True
                    Case "16"
                        Me.Day_16.Checked = True
                    Case "17"
                        Me.Day_17.Checked = True
                    Case "18"
                        Me.Day_18.Checked = True
                    Case "19"
                        Me.Day_19.Checked = True
                    Case "20"
                        Me.Day_20.Checked = True
                    Case "21"
                        Me.Day_21.Checked = True
                    Case "22"
                        Me.Day_22.Checked = True
                    Case "23"
                        Me.Day_23.Checked = True
                    Case "24"
                        Me.Day_24.Checked = True
                    Case "25"
                        Me.Day_25.Checked = True
                    Case "26"
                        Me.Day_26.Checked = True
                    Case "27"
                        Me.Day_27.Checked = True
                    Case "28"
                        Me.Day_28.Checked = True
                    Case "29"
                        Me.Day_29.Checked = True
                    Case "30"
                        Me.Day_30.Checked = True
                    Case "31"
                        Me.Day_31.Checked = True
                End Select
            Next

            ' Only the second part is used. Any text after a further Time_Splitter character lands
            ' in later elements and is ignored.
            Me.At_Time(False) = Trigger_Data(1)
        End Set
    End Property

#End Region
#Region "Subroutines/Functions"
    ''' <summary>
    '''     Resets the state of the controls on this usercontrol to the default state.
    ''' </summary>
    Public Sub Clear()
        ' Only direct children of Main_Flow are visited. TryCast yields Nothing for controls that
        ' are not check boxes, so those are left alone, and boxes nested deeper are not reset.
        For Each C As Control In Me.Main_Flow.Controls
            Dim CB As CheckBox = TryCast(C, CheckBox)
            If CB IsNot Nothing Then
                CB.Checked = False
            End If
        Next

        ' Midnight is the reset time, so the getter still appends a time part after a Clear with
        ' no later assignment.
        Me.At_Time(False) = "12:00 AM"
    End Sub
#End Region
#Region "Events"
    Private Sub Monthly_Day_And_Time_Picker_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The note text comes from resources at Load rather than from the designer, so it follows
        ' the resource file's current culture.
        lbl_Note.Text = My.Resources.UI_Note_Trigger_Type_Monthly
    End Sub
#End Region
End Class
