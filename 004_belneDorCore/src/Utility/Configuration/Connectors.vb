Namespace Utility.Configuration

Public Class Connectors

#Region " Public Methods "

    ''' <summary>
    ''' Builds the settings path in the all-users application data folder and creates its Connectors
    ''' subfolder if needed. For example, "Mail" gives ...\Connectors\Mail.xml.
    ''' </summary>
    Public Shared Function File_Path_And_Name(ByVal Connector_Name As String) As String

        Dim rv As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Connectors\"
        If Not My.Computer.FileSystem.DirectoryExists(rv) Then My.Computer.FileSystem.CreateDirectory(rv)
        rv = rv & Connector_Name & ".xml"

        Return rv

    End Function

    ''' <summary>
    ''' Same folder as the settings file, with "_Log.xml" appended. For example, "Mail" gives
    ''' ...\Connectors\Mail_Log.xml.
    ''' </summary>
    Public Shared Function File_Path_And_Name_Log_File(ByVal Connector_Name As String) As String

        Dim rv As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\Connectors\"
        If Not My.Computer.FileSystem.DirectoryExists(rv) Then My.Computer.FileSystem.CreateDirectory(rv)
        rv = rv & Connector_Name & "_Log.xml"

        Return rv

    End Function

#End Region

#Region " Constructor "

    Private Sub New()
    End Sub

#End Region

End Class

End Namespace
