' Restricts a numeric spinner to whole-number intervals whose upper bound depends on the chosen
' periodic trigger unit, and renders the chosen interval as readable text. Setting Periodic_Mode
' resets the base Maximum, Data reads the committed value, and Trigger_Description fills a
' resource template from both.
Namespace Controls

Public Class Periodic_Picker
    Inherits System.Windows.Forms.NumericUpDown

    Private m_Periodic_Mode As Scheduler.Queue.Trigger_Types = Scheduler.Queue.Trigger_Types.Periodic_Minutes
    Private m_Maximum_Value As Integer = 120

    Public Property Periodic_Mode() As Scheduler.Queue.Trigger_Types
        Get
            Return m_Periodic_Mode
        End Get
        Set(ByVal value As Scheduler.Queue.Trigger_Types)
            m_Periodic_Mode = value
            ' Minutes cap at 120, hours at 24 and days at 31; any other trigger type falls to 365.
            Select Case m_Periodic_Mode
                Case Scheduler.Queue.Trigger_Types.Periodic_Minutes : m_Maximum_Value = 120
                Case Scheduler.Queue.Trigger_Types.Periodic_Hours : m_Maximum_Value = 24
                Case Scheduler.Queue.Trigger_Types.Periodic_Days : m_Maximum_Value = 31
                Case Else : m_Maximum_Value = 365
            End Select
            MyBase.Maximum = m_Maximum_Value
        End Set
    End Property

    Public ReadOnly Property Trigger_Description() As String
        Get
            Dim Result As String = ""
            ' Modes other than minutes, hours or days leave the unit empty. With Data = 5 in hour
            ' mode the unit becomes "Hours", and both placeholders in the resource text are
            ' filled.
            Select Case Periodic_Mode
                Case Scheduler.Queue.Trigger_Types.Periodic_Minutes : Result = "Minute"
                Case Scheduler.Queue.Trigger_Types.Periodic_Hours : Result = "Hour"
                Case Scheduler.Queue.Trigger_Types.Periodic_Days : Result = "Day"
            End Select
            If Data > 1 Then
                Result &= "s"
            End If
            Return My.Resources.Trigger_Type_Periodic_Description.Replace("{Span}", Data.ToString).Replace("{Period}", Result)
        End Get
    End Property

    Public Property Data() As Integer
        Get
            ' Commits typed text first; Mono does not commit it when the focus moves on.
            MyBase.ValidateEditText()
            Return MyBase.Value
        End Get
        Set(ByVal value As Integer)
            MyBase.Value = value
        End Set
    End Property

    Public Sub Clear()
        MyBase.Value = 1
    End Sub

    Public Sub New()
        ' With Minimum 1 and no decimal places, Value stays a positive whole number, so the
        ' Integer Data and Clear's reset to 1 always fit the range.
        MyBase.Minimum = 1
        MyBase.Maximum = m_Maximum_Value
        MyBase.DecimalPlaces = 0
        MyBase.Value = 1
        MyBase.Increment = 1
        Me.Width = 100
    End Sub

End Class

End Namespace
