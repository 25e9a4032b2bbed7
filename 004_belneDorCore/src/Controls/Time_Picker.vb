' Wraps a spin-style time picker so a time of day passes in and out as text in 12-hour or 24-hour
' form, with the check box marking whether a time is set. Clock_Format picks the CustomFormat used
' both for display and for the text Data produces. Show_Check and Default_Checked both go through
' one helper that reapplies the check box and the checked state. Reading Data gives empty text
' when unchecked, and writing it checks the box only for parsable input.
Namespace Controls

Public Class Time_Picker
    Inherits System.Windows.Forms.DateTimePicker

    Private Const Format_12_Hour_Clock As String = "hh:mm tt"
    Private Const Format_24_Hour_Clock As String = "HH:mm"
    Private Const Clock_Time_Default As String = "12:00 AM"

    Private m_Clock_Format As Clock_Formats = Clock_Formats.Clock_12_Hour_AM_PM
    Private m_Suffix_Returned_Data As String = ","
    Private m_Show_Check As Boolean = True
    Private m_Default_Checked As Boolean = True

    Public Property Clock_Format() As Clock_Formats
        Get
            Return m_Clock_Format
        End Get
        Set(ByVal value As Clock_Formats)
            ' Changing the format only affects the display and the text Data produces; the stored
            ' Value is unchanged.
            If value = Clock_Formats.Clock_12_Hour_AM_PM Then
                MyBase.CustomFormat = Format_12_Hour_Clock
            Else
                MyBase.CustomFormat = Format_24_Hour_Clock
            End If
            m_Clock_Format = value
        End Set
    End Property

    Public Property Suffix_Returned_Data() As String
        Get
            Return m_Suffix_Returned_Data
        End Get
        Set(ByVal value As String)
            m_Suffix_Returned_Data = value
        End Set
    End Property

    Public Property Show_Check() As Boolean
        Get
            Return m_Show_Check
        End Get
        Set(ByVal value As Boolean)
            m_Show_Check = value
            ' With the check box hidden the user cannot check it again, so the picker is forced to
            ' checked; otherwise Data would return empty text that could not be changed from the
            ' control.
            If Not m_Show_Check Then
                m_Default_Checked = True
            End If
            Configure_Check_Box_And_Checked_State()
        End Set
    End Property

    Public Property Default_Checked() As Boolean
        Get
            Return m_Default_Checked
        End Get
        Set(ByVal value As Boolean)
            m_Default_Checked = value
            Configure_Check_Box_And_Checked_State()
        End Set
    End Property

    Default Public Property Data(ByVal With_Suffix As Boolean) As String
        Get
            If MyBase.Checked Then
                ' In 24-hour mode a value of 3:30 PM yields "15:30", or "15:30," with the default
                ' suffix.
                Dim Result As String = MyBase.Value.ToString(MyBase.CustomFormat)
                If With_Suffix Then
                    Result &= m_Suffix_Returned_Data
                End If
                Return Result
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            Dim Check_State As Boolean = False
            ' Unparsable input, including empty text, resets the time to midnight and unchecks the
            ' box; With_Suffix has no effect when writing.
            If Not IsDate(value) Then
                value = Clock_Time_Default
                Check_State = False
            Else
                Check_State = True
            End If
            ' The time is reformatted with the current CustomFormat and joined to today's date
            ' before parsing, so the stored Value always carries today's date.
            MyBase.Value = CDate(Now.ToString(My.Resources.Date_Format_yyyy_MM_dd) & " " & CDate(value).ToString(MyBase.CustomFormat))
            MyBase.Checked = Check_State
        End Set
    End Property

    Private Sub Configure_Check_Box_And_Checked_State()
        MyBase.ShowCheckBox = m_Show_Check
        MyBase.Checked = m_Default_Checked
    End Sub

    Public Sub New()
        'Set to AM/PM Default
        MyBase.CustomFormat = Format_12_Hour_Clock
        MyBase.Format = DateTimePickerFormat.Custom
        MyBase.Value = CDate(Now.ToString(My.Resources.Date_Format_yyyy_MM_dd) & " " & Clock_Time_Default)
        MyBase.ShowUpDown = True
        MyBase.SetAutoSizeMode(System.Windows.Forms.AutoSizeMode.GrowAndShrink)
        Me.Width = 100
        Configure_Check_Box_And_Checked_State()
    End Sub

    Public Enum Clock_Formats As Byte
        Clock_12_Hour_AM_PM = 0
        Clock_24_Hour = 1
    End Enum

End Class

End Namespace
