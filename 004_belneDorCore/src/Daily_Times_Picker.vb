''' <summary>
''' Combines six time pickers into one delimited daily schedule string and splits such a string back
''' into them, and describes the schedule through a resource template with the separators shown as
''' commas.
''' </summary>
Public Class Daily_Times_Picker

    ReadOnly Property Trigger_Description() As String
        Get
            Return My.Resources.Trigger_Type_Daily_Description.Replace("{Matrix}", Data.ToString).Replace(My.Resources.Time_Splitter, ", ")
        End Get
    End Property

    Property Data() As String
        Get
            Dim Result As String = ""
            Result &= Time_01.Data(False) & My.Resources.Time_Splitter
            Result &= Time_02.Data(False) & My.Resources.Time_Splitter
            Result &= Time_03.Data(False) & My.Resources.Time_Splitter
            Result &= Time_04.Data(False) & My.Resources.Time_Splitter
            Result &= Time_05.Data(False) & My.Resources.Time_Splitter
            Result &= Time_06.Data(False) & My.Resources.Time_Splitter
            ' Each picker adds a separator even when it is unchecked and empty, so leading and
            ' trailing separators are trimmed, while empty slots in between remain as adjacent
            ' separators; only the first character of Time_Splitter is trimmed.
            If Result.EndsWith(My.Resources.Time_Splitter) Then
                Result = Result.Trim(CChar(My.Resources.Time_Splitter))
            End If
            Return Result
        End Get
        Set(ByVal value As String)
            Clear()
            Dim Parts() As String = value.Split(CChar(My.Resources.Time_Splitter))
            ' Fewer than six parts are padded with empty text, which leaves those pickers
            ' unchecked at midnight; any parts beyond six are ignored.
            If Parts.Length < 6 Then
                ReDim Preserve Parts(0 To 5)
                For I As Integer = 0 To 5
                    If IsNothing(Parts(I)) Then
                        Parts(I) = ""
                    End If
                Next I
            End If
            Time_01.Data(False) = Parts(0)
            Time_02.Data(False) = Parts(1)
            Time_03.Data(False) = Parts(2)
            Time_04.Data(False) = Parts(3)
            Time_05.Data(False) = Parts(4)
            Time_06.Data(False) = Parts(5)
        End Set
    End Property

    Sub Clear()
        For Each Picker As Control In Me.Main_Flow.Controls
            If TypeOf Picker Is Controls.Time_Picker Then
                ' "12:00 AM" parses as a date, so cleared pickers end up checked at midnight.
                DirectCast(Picker, Controls.Time_Picker).Data(False) = "12:00 AM"
            End If
        Next Picker
    End Sub

End Class
