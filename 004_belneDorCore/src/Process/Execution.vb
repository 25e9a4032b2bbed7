Namespace Process
Public Class Execution

    ''' <summary>
    ''' Serves only as a container for the nested types and is never instantiated.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' A default-initialised Execution_Command has None here, because None is 0.
    ''' </summary>
    Public Enum Execution_Return_Type As Integer
        None = 0
        As_XML_String = 1
        As_Data_Table = 2
        ' Names the connectors use for the same two members.
        XML = As_XML_String
        XML_String = As_XML_String
        String_XML = As_XML_String
        Data_As_XML_String = As_XML_String
        DataTable = As_Data_Table
        Data_Table = As_Data_Table
        Data_As_Data_Table = As_Data_Table
    End Enum

    ''' <summary>
    ''' This is a value type, so assignment copies the fields, but Data_DataTable is a reference and
    ''' the copies share one table. Without the constructor, the strings stay Nothing and
    ''' This_Run_Date holds Date's minimum value.
    ''' </summary>
    Public Structure Execution_Command
        ''' <summary>
        ''' What is expected to return as an answer to the Execution Command
        ''' </summary>
        Dim Return_Data_As As Execution_Return_Type
        ''' <summary>
        ''' If there is a failure in the execution should the Execution_Base class continue to try
        ''' </summary>
        Dim Retry_On_Error As Boolean
        ''' <summary>
        ''' If there is an error message, typiclly will be returned in the Data_XML_String as xml and in here as a string
        ''' </summary>
        Dim Error_Message As String
        ''' <summary>
        ''' What time was this executiin run to indicate when to schedule next instance
        ''' </summary>
        Dim This_Run_Date As Date
        ''' <summary>
        ''' How many records returned in total into datatable
        ''' </summary>
        Dim Records_Returned As Integer
        ''' <summary>
        ''' Why string, this is often the reponse from the service, can be plain text, xml etc, can be handled in a child class to clean and re-cast
        ''' </summary>
        Dim Data_XML_String As String
        ''' <summary>
        ''' The complete DataTable of Returned values from Gateways, Sevices and DataProviders
        ''' </summary>
        Dim Data_DataTable As DataTable

        ''' <summary>
        ''' Retry_On_Error is True unless the caller passes False.
        ''' </summary>
        Public Sub New(l_Return_Data_As As Execution_Return_Type, Optional l_Retry_On_Error As Boolean = True)
            Return_Data_As = l_Return_Data_As
            Retry_On_Error = l_Retry_On_Error
            Error_Message = ""
            ' This records local time when the command is created, not when the run finishes.
            This_Run_Date = Now()
            Records_Returned = 0
            Data_XML_String = ""
            Data_DataTable = Nothing
        End Sub

    End Structure

End Class
End Namespace
