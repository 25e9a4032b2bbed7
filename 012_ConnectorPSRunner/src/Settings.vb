''' <summary>
''' Keeps this connector's settings in an XML file holding two tables: a single-row "Connector"
''' table of flags and a last run date, and a "BAT_Table" of scheduled item rows. Read finds the
''' file path, creates the file with default rows if it is missing, adds missing columns and null
''' values, and copies the result into a Configuration_Data. Save reads the file again, overwrites
''' the Connector row, replaces the BAT_Table rows with the caller's named rows, and writes the file
''' with its schema. Read can call Save through Ensure_Last_Run_Date. The class has a private
''' constructor, so callers use only the shared members.
''' </summary>
Public Class Settings
    ''' <summary>
    ''' As a structure, this is copied on assignment. When it is built with no arguments, as Read
    ''' does, BAT_Table is Nothing, the flags are False and Last_Run_Date is Date.MinValue until
    ''' Read fills them.
    ''' </summary>
    Public Structure Configuration_Data
        Public Configured As Boolean
        Public Customer_Key As String
        Public Last_Run_Date As Date
        Public Call_Service As Boolean
        Public Robust_Logging As Boolean
        Public BAT_Table As DataTable

        ''' <summary>
        ''' Builds a detached BAT_Table whose columns match the ones Create_Connector_Structure
        ''' writes to the file, so that Save's per-column copy finds every name.
        ''' </summary>
        Public Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)
            Me.Configured = False
            Me.Customer_Key = l_Customer_Key
            ' Uses the same fifteen-minutes-back default as Create_Default_Row and
            ' Ensure_Structure_Row.
            Me.Last_Run_Date = Now.AddMinutes(-15)
            Me.Call_Service = False
            Me.Robust_Logging = False
            Me.BAT_Table = New DataTable
            With Me.BAT_Table
                .Columns.Add("This_Item_Name", Type.GetType("System.String"))
                .Columns.Add("Active", Type.GetType("System.String"))
                .Columns.Add("Scheduling_Frequency", Type.GetType("System.String"))
                .Columns.Add("Every n", Type.GetType("System.String"))
                ' Column defaults apply to rows later made with NewRow on this table.
                .Columns("Every n").DefaultValue = "1"
                .Columns.Add("PS File", Type.GetType("System.String"))
                .Columns.Add("Arguments", GetType(String))
                .Columns.Add("Last_Run_Date", GetType(String))
                .Columns("Last_Run_Date").DefaultValue = Format(Now.AddDays(-7), "yyyyMMdd HH.mm.ss.fff").ToString
            End With
        End Sub
    End Structure

    ''' <summary>
    ''' Read never throws. A failure is reported through Error_Message, and the structure is
    ''' returned as far as it was filled. If the failure happens before BAT_Table is assigned,
    ''' BAT_Table is still Nothing.
    ''' </summary>
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data
        Dim l_Configuration As New Configuration_Data
        Try
            Dim l_Configuration_Path_And_File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)
            ' A new file gets one default Connector row and one blank BAT_Table row, so the table
            ' lookups below find both tables.
            If Not My.Computer.FileSystem.FileExists(l_Configuration_Path_And_File_Name) Then
                Create(l_Configuration_Path_And_File_Name)
            End If

            Dim DS As New DataSet("Configuration")
            DS.ReadXml(l_Configuration_Path_And_File_Name)
            Dim DT As DataTable = DS.Tables("Connector")
            Dim BAT_Table As DataTable = DS.Tables("BAT_Table")

            ' Columns must exist before DR is indexed, or a file lacking one would throw below.
            Ensure_Structure_Table(DT)
            If DT.Rows.Count = 0 Then Create_Default_Row(DT)

            ' A blank row here has no name, so Save's copy loop will not write it back.
            If BAT_Table.Rows.Count = 0 Then
                Create_Default_Row2(BAT_Table)
            End If
            Dim DR As DataRow = DT.Rows(0)

            Ensure_Structure_Row(DR)
            ' Each cell is an Object converted implicitly. A value that cannot convert, such as
            ' text where a Boolean is expected, throws and ends in the Catch.
            l_Configuration.Configured = DR("Configured")
            l_Configuration.Last_Run_Date = DR("Last_Run_Date")
            l_Configuration.Call_Service = DR("Call_Service")
            l_Configuration.Robust_Logging = DR("Robust_Logging")
            ' The caller receives the DataSet's own DataTable instance, not a copy of its rows.
            l_Configuration.BAT_Table = BAT_Table

            DR = Nothing
            DT = Nothing

            ' Acts only when the stored date came back as Date.MinValue.
            Ensure_Last_Run_Date(l_Configuration)
        Catch ex As Exception
            Error_Message = "Settings.Read() == " & ex.Message
        End Try

        Return l_Configuration
    End Function

    ''' <summary>
    ''' Returns False and sets Error_Message on any failure. The file must already exist, because
    ''' ReadXml throws otherwise; Read creates it.
    ''' </summary>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean
        Dim Result As Boolean = True

        Try
            Dim l_Configuration_Path_And_File_Name As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

            Dim DS As New DataSet("Configuration")

            DS.ReadXml(l_Configuration_Path_And_File_Name)

            Dim DT As DataTable = DS.Tables("Connector")
            Dim BAT_Table As DataTable = DS.Tables("BAT_Table")


            Ensure_Structure_Table(DT)
            If DT.Rows.Count = 0 Then Create_Default_Row(DT)

            Dim DR As DataRow = DT.Rows(0)

            Ensure_Structure_Row(DR)

            Protect_Configuration(m_Configuration)

            DR("Configured") = m_Configuration.Configured
            ' The date is stored as text in the resource format, and Read turns it back into a
            ' Date through implicit conversion.
            DR("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)
            DR("Call_Service") = m_Configuration.Call_Service
            DR("Robust_Logging") = m_Configuration.Robust_Logging
            DR.AcceptChanges()

            ' The file's rows are dropped and refilled by column name from the caller's table. A
            ' file column missing from the source row throws, and Save returns False.
            BAT_Table.Clear()

            For Each Source_Row In m_Configuration.BAT_Table.Rows
                Dim NewRow As DataRow = BAT_Table.NewRow
                For Each DC As DataColumn In BAT_Table.Columns   '----Assign row content to new DT, one item at a time
                    NewRow(DC.ColumnName) = Source_Row(DC.ColumnName)
                Next DC

                ' Rows with an empty This_Item_Name are skipped and never reach the file.
                If NewRow("This_Item_Name").ToString = "" Then '----Don't add rows unless we have a name
                Else
                    BAT_Table.Rows.Add(NewRow)
                End If
            Next

            Dim Index As Integer = 0                           '----remove any items without a name -- odd rows that could not be over-ridden by the update
            While Index < (BAT_Table.Rows.Count - 1)
                If BAT_Table.Rows(Index)("This_Item_Name").ToString = "" Then
                    BAT_Table.Rows.Remove(BAT_Table.Rows(Index))
                Else
                    Index += 1
                End If
            End While

            BAT_Table.AcceptChanges()
            ' The table is detached and added back to the same DataSet before writing.
            DS.Tables.Remove("BAT_Table")
            DS.Tables.Add(BAT_Table)
            DS.AcceptChanges()

            ' Writing the schema keeps the column definitions, so the next ReadXml rebuilds the
            ' same tables.
            DS.WriteXml(l_Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)

            DR = Nothing
            DT = Nothing
            BAT_Table = Nothing
            DS = Nothing
        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            Result = False
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' The Connector columns are added without a type, so they hold strings. That is why Read
    ''' depends on conversions when it fills the structure.
    ''' </summary>
    Private Shared Function Create_Connector_Structure() As DataSet
        Dim DS As New DataSet
        Dim DT As New DataTable("Connector")
        With DT.Columns
            .Add("Configured")
            .Add("Last_Run_Date")
            .Add("Call_Service")
            .Add("Robust_Logging")
        End With
        DT.AcceptChanges()
        DS.Tables.Add(DT)

        Dim BAT_Table As New DataTable("BAT_Table")
        With BAT_Table
            .Columns.Add("This_Item_Name", Type.GetType("System.String"))
            .Columns.Add("Active", Type.GetType("System.String"))
            .Columns.Add("Scheduling_Frequency", Type.GetType("System.String"))
            .Columns.Add("Every n", Type.GetType("System.String"))
            .Columns("Every n").DefaultValue = "1"
            .Columns.Add("PS File", Type.GetType("System.String"))
            .Columns.Add("Arguments", GetType(String))
            .Columns.Add("Last_Run_Date", GetType(String))
            .Columns("Last_Run_Date").DefaultValue = Format(Now.AddDays(-7), "yyyyMMdd HH.mm.ss.fff").ToString
            .AcceptChanges()
        End With
        DS.Tables.Add(BAT_Table)

        Return DS
    End Function

    Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)


    End Sub

    ''' <summary>
    ''' Flag defaults come from the application settings, and the date is set fifteen minutes before
    ''' now.
    ''' </summary>
    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        Dim Wrk_dr As DataRow = dt.NewRow()
        Wrk_dr("Configured") = My.Settings.Configured
        With Wrk_dr
            .Item("Last_Run_Date") = Now.AddMinutes(-15)
            .Item("Call_Service") = My.Settings.Call_Service
            .Item("Robust_Logging") = My.Settings.Robust_Logging
        End With
        dt.Rows.Add(Wrk_dr)
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The row has no name. When the table comes from Create_Connector_Structure, the row gets only
    ''' the column defaults: "Every n" is "1", Last_Run_Date is seven days back, and every other
    ''' cell is DBNull.
    ''' </summary>
    Private Shared Sub Create_Default_Row2(ByRef dt As DataTable)
        Dim Wrk_dr As DataRow = dt.NewRow()
        dt.Rows.Add(Wrk_dr)
        dt.AcceptChanges()
    End Sub

    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)
        Dim DS As New DataSet
        DS = Create_Connector_Structure()

        Dim DT As DataTable = DS.Tables(0)
        Create_Default_Row(DT)

        DT = DS.Tables(1)
        Create_Default_Row2(DT)

        ' Sets the root element name written to the XML.
        DS.DataSetName = "Configuration"

        DS.AcceptChanges()
        DS.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Added columns are untyped strings whose existing cells are DBNull. Ensure_Structure_Row
    ''' fills those cells afterwards.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)
        With dt.Columns
            If Not .Contains("Configured") Then .Add("Configured")
            If Not .Contains("Last_Run_Date") Then .Add("Last_Run_Date")
            If Not .Contains("Call_Service") Then .Add("Call_Service")
            If Not .Contains("Robust_Logging") Then .Add("Robust_Logging")
        End With
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Fills only DBNull cells and leaves an empty string as it is. From Read these fills stay in
    ''' memory; they reach the file only when Save runs.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            If IsDBNull(.Item("Configured")) Then
                .Item("Configured") = My.Settings.Configured
            End If

            If IsDBNull(.Item("Last_Run_Date")) Then
                .Item("Last_Run_Date") = Now.AddMinutes(-15)
            End If

            If IsDBNull(.Item("Call_Service")) Then
                .Item("Call_Service") = My.Settings.Call_Service
            End If

            If IsDBNull(.Item("Robust_Logging")) Then
                .Item("Robust_Logging") = My.Settings.Robust_Logging
            End If

        End With
    End Sub

    ''' <summary>
    ''' Save's return value and error message are ignored here, so a failed write leaves the reset
    ''' date only in memory.
    ''' </summary>
    Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)
        If l_Configuration.Last_Run_Date = Date.MinValue Then
            l_Configuration.Last_Run_Date = Now.AddMinutes(-15)
            Save(l_Configuration)
        End If

    End Sub

    ''' <summary>
    ''' The private constructor stops instances from being created, since every member is shared.
    ''' </summary>
    Private Sub New()

    End Sub

End Class
