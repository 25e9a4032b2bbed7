Imports System.Windows.Forms
Imports System.Reflection

Namespace Utility

''' <summary>
''' Each connector is a "Connector.&lt;key&gt;.dll" beside the application. Its root namespace is
''' read from its types, and the static members of "&lt;root&gt;Connector" or the form
''' "&lt;root&gt;Configuration" are then called through reflection. Execute, Log_View and Log_Clear
''' first require the key to be listed in My.Settings.Connectors, but Display_Configuration_Dialog
''' and Enumerate_Connectors do not check it.
''' </summary>
Public Class Connector

#Region " Private Methods "

    Private Shared Function Assembly_Instance(ByVal Connector_Key As String) As Assembly

        ' For example, key "Mail" loads "<application folder>\Connector.Mail.dll".
        Return Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Connector." & Connector_Key & ".dll")

    End Function

    ''' <summary>
    ''' Skips types whose full name contains "VB$A" and takes the first remaining full name up to
    ''' and including its first dot. For example, "Root.Connector" gives "Root.", so callers can
    ''' append a type name. With no dot InStr returns 0 and the result is "". If no type qualifies,
    ''' the index runs past the end and throws.
    ''' </summary>
    Private Shared Function Assembly_Fully_Quanified_Root_Name(ByRef Connector_Assembly_Instance As Assembly) As String

        Dim l_Type_Index As Integer = 0
        While Connector_Assembly_Instance.GetTypes()(l_Type_Index).FullName.Contains("VB$A")
            l_Type_Index += 1
        End While
        Dim rv As String = Connector_Assembly_Instance.GetTypes()(l_Type_Index).FullName
        rv = rv.Substring(0, InStr(rv, ".", CompareMethod.Text))

        Return rv

    End Function

    Private Shared Function Assembly_Type(ByRef Connector_Assembly_Instance As Assembly, ByVal Fully_Quanified_Type_Name As String) As System.Type

        Return Connector_Assembly_Instance.GetType(Fully_Quanified_Type_Name)

    End Function

    ''' <summary>
    ''' Finds only public static methods. A missing name returns Nothing, so the later Invoke throws
    ''' and the caller's Catch handles it.
    ''' </summary>
    Private Shared Function Assembly_Static_Method(ByRef Connector_Assembly_Instance_Type As Type, ByVal Method_Name As String) As MethodInfo

        Return Connector_Assembly_Instance_Type.GetMethod(Method_Name, BindingFlags.Static Or BindingFlags.Public)

    End Function

    Private Shared Function Assembly_Static_Property(ByRef Connector_Assembly_Instance_Type As Type, ByVal Property_Name As String) As PropertyInfo

        Return Connector_Assembly_Instance_Type.GetProperty(Property_Name, BindingFlags.Static Or BindingFlags.Public)

    End Function

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Creates "&lt;root&gt;Configuration" through its parameterless constructor, shows it modally,
    ''' disposes it and returns its result. Any failure, including a DLL that cannot be found, gives
    ''' Abort.
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog(ByVal Connector_Key As String) As DialogResult

        Dim rv As DialogResult = DialogResult.None
        Try
            Dim l_Connector_Assembly_Instance As Assembly = Assembly_Instance(Connector_Key)
            Dim l_Configuration_Form As String = Assembly_Fully_Quanified_Root_Name(l_Connector_Assembly_Instance) & "Configuration"
            Dim fmConfiguration As Form = CType(Activator.CreateInstance(l_Connector_Assembly_Instance.GetType(l_Configuration_Form)), Form)
            rv = fmConfiguration.ShowDialog
            fmConfiguration.Dispose()
            l_Connector_Assembly_Instance = Nothing
        Catch ex As Exception
            rv = DialogResult.Abort
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Calls the connector's static Execute with the requested return type and returns its
    ''' Execution_Command. On any failure the default command is returned with Error_Message set.
    ''' </summary>
    Public Shared Function Execute(ByVal Connector_Key As String, ByVal Return_Data_As As Process.Execution.Execution_Return_Type) As Process.Execution.Execution_Command

        Dim rv As New Process.Execution.Execution_Command(Process.Execution.Execution_Return_Type.None, True)

        Try
            If My.Settings.Connectors.Contains(Connector_Key) Then
                Dim l_Connector_Assembly_Instance As Assembly = Assembly_Instance(Connector_Key)
                Dim l_Connector_Type As Type = Assembly_Type(l_Connector_Assembly_Instance, Assembly_Fully_Quanified_Root_Name(l_Connector_Assembly_Instance) & "Connector")
                Dim l_Connector_Execute_Method As MethodInfo = Assembly_Static_Method(l_Connector_Type, "Execute")
                ' Invoke wraps anything the connector throws in TargetInvocationException. The
                ' first Catch unwraps it so Error_Message carries the connector's own message.
                rv = CType(l_Connector_Execute_Method.Invoke(Nothing, New Object() {Return_Data_As}), Process.Execution.Execution_Command)
            Else
                ' Keys not listed in settings fail with the resource message, with {Connector_Key}
                ' replaced by the key.
                Throw New Exception(My.Resources.Error_Connector_Unsupported.Replace("{Connector_Key}", Connector_Key))
            End If
        Catch ex As TargetInvocationException When ex.InnerException IsNot Nothing
            rv.Error_Message = ex.InnerException.Message
        Catch ex As Exception
            rv.Error_Message = ex.Message
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Returns whatever the connector's View_Log gives. Every failure, an unlisted key included,
    ''' yields Nothing, just as a connector returning Nothing would.
    ''' </summary>
    Public Shared Function Log_View(ByVal Connector_Key As String) As DataTable

        Dim rv As DataTable = Nothing

        Try
            If My.Settings.Connectors.Contains(Connector_Key) Then
                Dim l_Connector_Assembly_Instance As Assembly = Assembly_Instance(Connector_Key)
                Dim l_Connector_Type As Type = Assembly_Type(l_Connector_Assembly_Instance, Assembly_Fully_Quanified_Root_Name(l_Connector_Assembly_Instance) & "Connector")
                Dim l_Connector_Log_Method As MethodInfo = Assembly_Static_Method(l_Connector_Type, "View_Log")
                rv = CType(l_Connector_Log_Method.Invoke(Nothing, New Object() {}), DataTable)
            Else
                Throw New Exception(My.Resources.Error_Connector_Unsupported.Replace("{Connector_Key}", Connector_Key))
            End If
        Catch ex As Exception
            rv = Nothing
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Returns the result of the connector's Clear_Log. Unlisted keys and any other failure give
    ''' False.
    ''' </summary>
    Public Shared Function Log_Clear(ByVal Connector_Key As String) As Boolean

        Dim rv As Boolean = True

        Try
            If My.Settings.Connectors.Contains(Connector_Key) Then
                Dim l_Connector_Assembly_Instance As Assembly = Assembly_Instance(Connector_Key)
                Dim l_Connector_Type As Type = Assembly_Type(l_Connector_Assembly_Instance, Assembly_Fully_Quanified_Root_Name(l_Connector_Assembly_Instance) & "Connector")
                Dim l_Connector_Log_Method As MethodInfo = Assembly_Static_Method(l_Connector_Type, "Clear_Log")
                rv = CType(l_Connector_Log_Method.Invoke(Nothing, New Object() {}), Boolean)
            Else
                Throw New Exception(My.Resources.Error_Connector_Unsupported.Replace("{Connector_Key}", Connector_Key))
            End If
        Catch ex As Exception
            rv = False
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Loads every top-level "Connector.*.dll" in the application folder and reads each one's
    ''' static Connector_Data property. A DLL that fails any step is skipped on its own. A failure
    ''' of the folder search itself returns Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function Enumerate_Connectors() As List(Of Scheduler.Queue.Connector_Data)

        Dim rv As New List(Of Scheduler.Queue.Connector_Data)
        Try
            Dim l_Root_Path As String = My.Application.Info.DirectoryPath
            For Each s As String In My.Computer.FileSystem.GetFiles(l_Root_Path, FileIO.SearchOption.SearchTopLevelOnly, "Connector.*.dll")

                Try
                    Dim l_Connector_Assembly_Instance As Assembly = Assembly.LoadFrom(s)
                    Dim l_Connector_Type As Type = Assembly_Type(l_Connector_Assembly_Instance, Assembly_Fully_Quanified_Root_Name(l_Connector_Assembly_Instance) & "Connector")
                    Dim l_Connector_Status_Property As PropertyInfo = Assembly_Static_Property(l_Connector_Type, "Connector_Data")
                    ' The property is not indexed, so an empty index array is passed.
                    rv.Add(CType(l_Connector_Status_Property.GetValue(Nothing, New Object() {}), Scheduler.Queue.Connector_Data))
                Catch ex As Exception
                    ' Libraries that are not valid connectors are skipped.
                End Try

            Next
        Catch ex As Exception
            rv = Nothing
        End Try

        Return rv

    End Function

#End Region

#Region " Constructor "

    Private Sub New()
    End Sub

#End Region

End Class

End Namespace
