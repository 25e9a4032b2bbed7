' Keeps one connector's settings as the first row of a "Connector" table inside an XML DataSet
' file. The file's path comes from
' belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name, keyed by the connector name
' resource. Read creates the file with defaults when it is missing, adds any absent columns, and
' fills DBNull cells from My.Settings before copying row 0 into a Configuration_Data value. Save
' reloads the same file, fills blank strings with defaults, overwrites row 0 and writes the whole
' DataSet back. Both methods report failures through an optional ByRef message instead of
' throwing, and Read can itself call Save through Ensure_Last_Run_Date.
Imports System.IO
Imports System.Configuration

Public Class Settings

#Region " Management of the application's configuration data. "

#Region " Configuration structure. "

    ''' <summary>
    ''' In-memory copy of every setting that Read and Save move to and from the row. Adding a
    ''' setting means touching this structure, Create_Connector_Structure, Ensure_Structure_Table,
    ''' Ensure_Structure_Row, Create_Default_Row, Read and Save together.
    ''' </summary>
    Public Structure Configuration_Data
        Dim Configured As Boolean

        Dim Service_URI As String
        Dim Customer_Key As String
        Dim Username As String
        Dim Password As String

        Dim Name_Output_Set As String
        Dim Name_Output_Row As String
        Dim Last_Run_Date As Date

        Dim Call_Service As Boolean
        Dim Robust_Logging As Boolean

        Dim Output_Folder As String
        Dim Output_File_Name As String
        Dim SOAP_Request_XML As String
        Dim SOAP_Response_Source_Data_Table_Name As String
        Dim Field_Definition_XML As String

        ''' <summary>
        ''' Defaults set here apply only when this constructor is called. Read uses the
        ''' parameterless form, so none of these values reach its result. Output_File_Name comes
        ''' from a resource here, whereas the file-based defaults use My.Settings.Output_File_Name.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)

            Configured = False

            Service_URI = l_Service_URI
            Customer_Key = l_Customer_Key
            Username = ""
            Password = ""

            Name_Output_Set = "Set"
            Name_Output_Row = "Row"
            Last_Run_Date = Now.AddMinutes(-15)

            Call_Service = False
            Robust_Logging = False

            Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop
            Output_File_Name = My.Resources.Config_Output_File_Name
            SOAP_Request_XML = ""
            SOAP_Response_Source_Data_Table_Name = "result"
            Field_Definition_XML = ""

        End Sub

    End Structure

#End Region

    ''' <summary>
    ''' Private so the class cannot be instantiated; all work goes through the shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data

        ' A structure's parameterless New zero-fills every field: strings are Nothing, booleans
        ' False and Last_Run_Date is Date.MinValue. That is what the caller receives, partly
        ' filled, if an exception stops Read early.
        Dim l_Configuration As New Configuration_Data

        Try

            ' Make sure the configuration file exists.
            Dim l_Configuration_Path_And_File_Name As String = _
                 belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            ' Creating the file first lets the ReadXml below succeed on the very first run.
            If My.Computer.FileSystem.FileExists(l_Configuration_Path_And_File_Name) = False Then
                Create(l_Configuration_Path_And_File_Name)
            End If

            ' Load the configuration data.
            Dim l_Data_Set As New DataSet("Configuration")
            l_Data_Set.ReadXml(l_Configuration_Path_And_File_Name)
            ' The DataTableCollection indexer returns Nothing when the file has no "Connector"
            ' table. The next call then raises, and the error comes back in Error_Message.
            Dim l_Data_Table As DataTable = l_Data_Set.Tables("Connector")

            ' Ensure column structure.
            Ensure_Structure_Table(l_Data_Table)
            ' A default row added here exists only in memory; Read does not write it unless
            ' Ensure_Last_Run_Date later calls Save.
            If l_Data_Table.Rows.Count = 0 Then
                Create_Default_Row(l_Data_Table)
            End If

            ' Extract our configuration data.
            Dim l_Data_Row As DataRow = l_Data_Table.Rows(0)
            ' Only after this call is every cell non-DBNull, so the ToString and implicit
            ' conversions below can run.
            Ensure_Structure_Row(l_Data_Row)

            ' Populate our configuration structure.
            With l_Configuration
                ' Cells are strings, because columns created by Add(name) or inferred by ReadXml
                ' hold text. "True" converts implicitly to a Boolean, but unconvertible text
                ' throws and ends Read.
                .Configured = l_Data_Row("Configured")

                .Service_URI = l_Data_Row("Service_URI").ToString
                ' Only Service_URI falls back to a default when blank on read; other empty strings
                ' are returned as they are.
                If .Service_URI.Length = 0 Then
                    .Service_URI = My.Settings.Service_URI
                End If
                .Customer_Key = l_Data_Row("Customer_Key").ToString
                .Username = l_Data_Row("Username").ToString
                .Password = l_Data_Row("Password").ToString

                .Name_Output_Set = l_Data_Row("Name_Output_Set").ToString
                .Name_Output_Row = l_Data_Row("Name_Output_Row").ToString
                ' The stored text is converted back to a Date here. It must therefore be in a form
                ' the conversion accepts, such as the pattern Save writes.
                .Last_Run_Date = l_Data_Row("Last_Run_Date")

                .Call_Service = l_Data_Row("Call_Service")
                .Robust_Logging = l_Data_Row("Robust_Logging")

                .Output_Folder = l_Data_Row("Output_Folder").ToString
                .Output_File_Name = l_Data_Row("Output_File_Name").ToString
                .SOAP_Request_XML = l_Data_Row("SOAP_Request_XML").ToString
                .SOAP_Response_Source_Data_Table_Name = l_Data_Row("SOAP_Response_Source_Data_Table_Name").ToString
                .Field_Definition_XML = l_Data_Row("Field_Definition_XML").ToString
            End With

            ' Clean up.
            l_Data_Row = Nothing
            l_Data_Table = Nothing

            ' Ensure Last_Run_Date.
            Ensure_Last_Run_Date(l_Configuration)

        Catch ex As Exception
            ' The exception is swallowed; callers must inspect Error_Message, because a value is
            ' always returned.
            Error_Message = "Settings.Read() == " & ex.Message
        End Try

        Return l_Configuration

    End Function

    ''' <summary>
    ''' m_Configuration is passed ByVal, so the defaults Protect_Configuration fills in change only
    ''' this copy, not the caller's structure.
    ''' </summary>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, _
                                Optional ByRef Error_Message As String = "") As Boolean

        Dim l_OK As Boolean = True

        Try

            ' Get object references.
            Dim l_Configuration_Path_And_File_Name As String = _
                 belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            ' Load the configuration data.
            Dim l_Data_Set As New DataSet("Configuration")
            ' Unlike Read, Save does not create a missing file; ReadXml then throws and Save
            ' returns False with the message.
            l_Data_Set.ReadXml(l_Configuration_Path_And_File_Name)

            Dim l_Data_Table As DataTable = l_Data_Set.Tables("Connector")

            ' Ensure column structure.
            Ensure_Structure_Table(l_Data_Table)

            If l_Data_Table.Rows.Count = 0 Then
                Create_Default_Row(l_Data_Table)
            End If

            Dim l_Data_Row As DataRow = l_Data_Table.Rows(0)

            Ensure_Structure_Row(l_Data_Row)

            ' Insert column data from configuration.
            Protect_Configuration(m_Configuration)

            With l_Data_Row
                .Item("Configured") = m_Configuration.Configured

                .Item("Service_URI") = m_Configuration.Service_URI
                .Item("Customer_Key") = m_Configuration.Customer_Key
                .Item("Username") = m_Configuration.Username
                .Item("Password") = m_Configuration.Password

                .Item("Name_Output_Set") = m_Configuration.Name_Output_Set
                .Item("Name_Output_Row") = m_Configuration.Name_Output_Row
                ' The date is stored with the pattern held in a resource so Read can convert it
                ' back from text.
                .Item("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)

                .Item("Call_Service") = m_Configuration.Call_Service
                .Item("Robust_Logging") = m_Configuration.Robust_Logging

                .Item("Output_Folder") = m_Configuration.Output_Folder
                .Item("Output_File_Name") = m_Configuration.Output_File_Name
                .Item("SOAP_Request_XML") = m_Configuration.SOAP_Request_XML
                .Item("SOAP_Response_Source_Data_Table_Name") = m_Configuration.SOAP_Response_Source_Data_Table_Name
                .Item("Field_Definition_XML") = m_Configuration.Field_Definition_XML

                ' AcceptChanges only clears the row's change state; WriteXml still writes the
                ' current values.
                .AcceptChanges()
            End With

            ' Save data set.
            l_Data_Set.WriteXml(l_Configuration_Path_And_File_Name)

            ' Clean up.
            l_Data_Row = Nothing
            l_Data_Table = Nothing

        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            l_OK = False
        End Try

        Return l_OK

    End Function

    ''' <summary>
    ''' Add(name) with no type creates String columns, so every setting is stored as text. The
    ''' column list must match Ensure_Structure_Table.
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataTable

        Dim l_Data_Table As New DataTable("Connector")

        With l_Data_Table.Columns
            .Add("Configured")
            .Add("Service_URI")
            .Add("Customer_Key")
            .Add("Username")
            .Add("Password")

            .Add("Name_Output_Set")
            .Add("Name_Output_Row")
            .Add("Last_Run_Date")

            .Add("Call_Service")
            .Add("Robust_Logging")

            .Add("Output_Folder")
            .Add("Output_File_Name")
            .Add("SOAP_Request_XML")
            .Add("SOAP_Response_Source_Data_Table_Name")
            .Add("Field_Definition_XML")
        End With

        l_Data_Table.AcceptChanges()

        Return l_Data_Table

    End Function

    ''' <summary>
    ''' Only string settings are defaulted here, and whitespace-only values count as blank.
    ''' Customer_Key, Username, Password and the booleans are written as given. A Nothing string
    ''' makes Trim throw, which Save catches and reports.
    ''' </summary>
    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)
        With m_Configuration
            If .Service_URI.Trim.Length = 0 Then
                .Service_URI = My.Settings.Service_URI
            End If
            If .Name_Output_Set.Trim.Length = 0 Then
                .Name_Output_Set = My.Settings.Name_Output_Set
            End If
            If .Name_Output_Row.Trim.Length = 0 Then
                .Name_Output_Row = My.Settings.Name_Output_Row
            End If

            If .Output_Folder.Trim.Length = 0 Then
                .Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop
            End If
            If .Output_File_Name.Trim.Length = 0 Then
                .Output_File_Name = My.Settings.Output_File_Name
            End If
            If .SOAP_Request_XML.Trim.Length = 0 Then
                .SOAP_Request_XML = My.Settings.SOAP_Request_Template
            End If
            If .SOAP_Response_Source_Data_Table_Name.Trim.Length = 0 Then
                .SOAP_Response_Source_Data_Table_Name = My.Settings.SOAP_Response_Source_Data_Table_Name
            End If

            If .Field_Definition_XML.Trim.Length = 0 Then
                .Field_Definition_XML = My.Settings.Field_Definition_XML
            End If
        End With
    End Sub

    ''' <summary>
    ''' Customer_Key, Username and Password start empty here, whereas Ensure_Structure_Row fills
    ''' DBNull cells for them from My.Settings.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        Dim dr As DataRow = dt.NewRow

        With dr
            .Item("Configured") = My.Settings.Configured

            .Item("Service_URI") = My.Settings.Service_URI
            .Item("Customer_Key") = ""
            .Item("Username") = ""
            .Item("Password") = ""

            .Item("Name_Output_Set") = My.Settings.Name_Output_Set
            .Item("Name_Output_Row") = My.Settings.Name_Output_Row
            ' Sets the last run 15 minutes before now; for example, a first run at 10:00 stores
            ' 09:45.
            .Item("Last_Run_Date") = Now.AddMinutes(-15)

            .Item("Call_Service") = My.Settings.Call_Service
            .Item("Robust_Logging") = My.Settings.Robust_Logging

            .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            .Item("Output_File_Name") = My.Settings.Output_File_Name
            .Item("SOAP_Request_XML") = My.Settings.SOAP_Request_Template
            .Item("SOAP_Response_Source_Data_Table_Name") = My.Settings.SOAP_Response_Source_Data_Table_Name
            .Item("Field_Definition_XML") = My.Settings.Field_Definition_XML
        End With

        dt.Rows.Add(dr)
        ' Marks the new row unchanged; the row is still written by any later WriteXml.
        dt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Called only by Read when the file does not exist, and it writes the file at once.
    ''' </summary>
    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)

        ' Create a blank config file with default values.
        Dim l_Data_Table As DataTable = Create_Connector_Structure()
        Create_Default_Row(l_Data_Table)

        ' Create an empty data set.
        Dim l_Data_Set As New DataSet("Configuration")

        ' Add in pre-configured data table.
        l_Data_Set.Tables.Add(l_Data_Table)
        l_Data_Set.AcceptChanges()

        ' Save data set.
        l_Data_Set.WriteXml(Configuration_Path_And_File_Name)

        ' Clean up.
        l_Data_Table = Nothing

    End Sub

    ''' <summary>
    ''' Brings files written before a setting existed up to the current column list. New columns
    ''' hold DBNull in the existing row until Ensure_Structure_Row fills them.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)

        With dt.Columns
            If Not .Contains("Configured") Then
                .Add("Configured")
            End If
            If Not .Contains("Service_URI") Then
                .Add("Service_URI")
            End If
            If Not .Contains("Customer_Key") Then
                .Add("Customer_Key")
            End If
            If Not .Contains("Username") Then
                .Add("Username")
            End If
            If Not .Contains("Password") Then
                .Add("Password")
            End If

            If Not .Contains("Name_Output_Set") Then
                .Add("Name_Output_Set")
            End If
            If Not .Contains("Name_Output_Row") Then
                .Add("Name_Output_Row")
            End If
            If Not .Contains("Last_Run_Date") Then
                .Add("Last_Run_Date")
            End If

            If Not .Contains("Call_Service") Then
                .Add("Call_Service")
            End If
            If Not .Contains("Robust_Logging") Then
                .Add("Robust_Logging")
            End If

            If Not .Contains("Output_Folder") Then
                .Add("Output_Folder")
            End If
            If Not .Contains("Output_File_Name") Then
                .Add("Output_File_Name")
            End If
            If Not .Contains("SOAP_Request_XML") Then
                .Add("SOAP_Request_XML")
            End If
            If Not .Contains("SOAP_Response_Source_Data_Table_Name") Then
                .Add("SOAP_Response_Source_Data_Table_Name")
            End If
            If Not .Contains("Field_Definition_XML") Then
                .Add("Field_Definition_XML")
            End If
        End With

        dt.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Only DBNull cells are replaced; empty strings already in the file are left as they are. An
    ''' element absent from a row's XML loads as DBNull, so it is filled here.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)

        With dr
            If IsDBNull(.Item("Configured")) Then
                .Item("Configured") = My.Settings.Configured
            End If

            If IsDBNull(.Item("Service_URI")) Then
                .Item("Service_URI") = My.Settings.Service_URI
            End If
            If IsDBNull(.Item("Customer_Key")) Then
                .Item("Customer_Key") = My.Settings.Customer_Key
            End If
            If IsDBNull(.Item("Username")) Then
                .Item("Username") = My.Settings.Username
            End If
            If IsDBNull(.Item("Password")) Then
                .Item("Password") = My.Settings.Password
            End If

            If IsDBNull(.Item("Name_Output_Set")) Then
                .Item("Name_Output_Set") = My.Settings.Name_Output_Set
            End If
            If IsDBNull(.Item("Name_Output_Row")) Then
                .Item("Name_Output_Row") = My.Settings.Name_Output_Row
            End If
            If IsDBNull(.Item("Last_Run_Date")) Then
                ' Same 15-minute offset as Create_Default_Row and the structure constructor.
                .Item("Last_Run_Date") = Now.AddMinutes(-15)
            End If

            If IsDBNull(.Item("Call_Service")) Then
                .Item("Call_Service") = My.Settings.Call_Service
            End If
            If IsDBNull(.Item("Robust_Logging")) Then
                .Item("Robust_Logging") = My.Settings.Robust_Logging
            End If

            If IsDBNull(.Item("Output_Folder")) Then
                .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
            End If
            If IsDBNull(.Item("Output_File_Name")) Then
                .Item("Output_File_Name") = My.Settings.Output_File_Name
            End If
            If IsDBNull(.Item("SOAP_Request_XML")) Then
                .Item("SOAP_Request_XML") = My.Settings.SOAP_Request_Template
            End If
            If IsDBNull(.Item("SOAP_Response_Source_Data_Table_Name")) Then
                .Item("SOAP_Response_Source_Data_Table_Name") = My.Settings.SOAP_Response_Source_Data_Table_Name
            End If

            If IsDBNull(.Item("Field_Definition_XML")) Then
                .Item("Field_Definition_XML") = My.Settings.Field_Definition_XML
            End If
        End With
    End Sub

    ''' <summary>
    ''' Date.MinValue only arises when the stored date converts to that value. The corrected date is
    ''' then persisted so the next Read sees it.
    ''' </summary>
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        ' Ensure Last_Run_Date.
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            ' Save's result and message are ignored, so a failed write still leaves the corrected
            ' date in the returned configuration. Save also writes back every other field, with
            ' blank strings replaced by defaults.
            Save(l_Configuration)
        End If
    End Sub

#End Region

End Class
