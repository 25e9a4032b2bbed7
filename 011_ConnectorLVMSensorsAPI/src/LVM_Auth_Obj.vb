''' <summary>
''' Holds an authentication reply's status and session id; status is kept in an Integer field behind
''' a String property, so each get and set converts between text and number.
''' </summary>
Public Class LVM_Auth_Obj

    Private o_status As Integer
    Property status As String
        Get
            Return o_status
        End Get
        Set(value As String)
            o_status = value
        End Set
    End Property

    Private o_sessionId As String
    Property sessionId As String
        Get
            Return o_sessionId
        End Get
        Set(value As String)
            o_sessionId = value
        End Set
    End Property


End Class
