''' <summary>
''' Keeps the connector's settings in an XML file as one row of a DataSet table named Connector, and
''' converts that row to and from Configuration_Data. Read creates the file when it is missing, then
''' repairs what it loaded: absent columns are added, an empty table gets a default row and null
''' cells get defaults, before the row's text is converted to typed fields. Save reloads the file,
''' applies the same repairs, fills blank fields, overwrites row 0 and writes the file back with its
''' schema, so the file must exist (Read creates it) before Save can succeed. Neither method throws;
''' both report failures through Error_Message.
''' </summary>
Public Class Settings

	Private Sub New()
	End Sub

#Region "Structures"

	''' <summary>
	''' In-memory form of the Connector row. Read uses the parameterless form, so strings start as
	''' Nothing, Booleans as False and Last_Run_Date as Date.MinValue until the row overwrites them;
	''' the two-argument constructor sets working defaults instead, such as a Last_Run_Date of 09:45
	''' when built at 10:00.
	''' </summary>
	Public Structure Configuration_Data

		Dim Active As Boolean

		Dim Configured As Boolean
		Dim Service_URI As String

		Dim Customer_Key As String

		Dim Username As String
		Dim Password As String

		Dim Last_Run_Date As Date

		Dim Call_Service As Boolean

		Dim Robust_Logging As Boolean

		Dim Output_Folder As String

		Dim Company As String

		Sub New(ByVal l_Service_URI As String, ByVal l_Customer_Key As String)

			Me.Configured = False
			Me.Service_URI = l_Service_URI
			Me.Customer_Key = l_Customer_Key

			Me.Username = ""
			Me.Password = ""

			Me.Last_Run_Date = Now.AddMinutes(-15)

			Me.Call_Service = False

			Me.Robust_Logging = False

			Me.Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop

			Me.Company = ""

		End Sub

	End Structure

#End Region

#Region "Public Functions"

	''' <summary>
	''' Returns the settings from row 0. On any exception the message goes into Error_Message and
	''' the structure comes back filled only up to the failing step, so callers must check
	''' Error_Message rather than trust the result.
	''' </summary>
	Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data

		Dim l_Configuration As New Configuration_Data

		Try

			Dim Configuration_File As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

			' On first run this writes the structure plus one default row, so the ReadXml below
			' has a file to load.
			If My.Computer.FileSystem.FileExists(Configuration_File) = False Then

				Create(Configuration_File)

			End If

			Dim l_DataSet As New DataSet("Configuration")

			l_DataSet.ReadXml(Configuration_File)

			Dim l_Connector_DataTable As DataTable

			l_Connector_DataTable = l_DataSet.Tables("Connector")

			' Adds columns an older file lacks; if the file has no Connector table at all, the
			' table is Nothing, this call throws and the Catch handles it.
			Ensure_Structure_Table(l_Connector_DataTable)

			If l_Connector_DataTable.Rows.Count = 0 Then

				Create_Default_Row(l_Connector_DataTable)

			End If

			Dim l_Connector_DataRow As DataRow

			l_Connector_DataRow = l_Connector_DataTable.Rows(0)

			' Must come before the conversions, because CBool and CDate throw on DBNull cells such
			' as those in columns just added.
			Ensure_Structure_Row(l_Connector_DataRow)

			l_Configuration.Configured = CBool(l_Connector_DataRow("Configured"))

			l_Configuration.Service_URI = l_Connector_DataRow("Service_URI").ToString

			' Only an empty string falls back here; unlike Protect_Configuration there is no Trim,
			' so a whitespace-only URI is kept.
			If l_Configuration.Service_URI.Length = 0 Then

				l_Configuration.Service_URI = My.Settings.Service_URI

			End If

			l_Configuration.Username = l_Connector_DataRow("Username").ToString
			l_Configuration.Password = l_Connector_DataRow("Password").ToString

			' The cell holds text, and CDate parses it with the current culture.
			l_Configuration.Last_Run_Date = CDate(l_Connector_DataRow("Last_Run_Date"))

			l_Configuration.Call_Service = CBool(l_Connector_DataRow("Call_Service"))

			l_Configuration.Robust_Logging = CBool(l_Connector_DataRow("Robust_Logging"))

			l_Configuration.Output_Folder = l_Connector_DataRow("Output_Folder").ToString

			l_Configuration.Company = l_Connector_DataRow("Company").ToString


			l_Connector_DataRow = Nothing
			l_Connector_DataTable = Nothing

			Ensure_Last_Run_Date(l_Configuration)

		Catch ex As Exception

			Error_Message = "Settings.Read() == " & ex.Message

		End Try

		Return l_Configuration

	End Function

	''' <summary>
	''' Writes every stored field into row 0 and rewrites the whole file. It does not create the
	''' file, so a missing file makes ReadXml throw and the function returns False with the message
	''' set.
	''' </summary>
	Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean

		Dim Success As Boolean = True

		Try

			Dim Configuration_File As String = belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name(My.Resources.Connector_Name)

			Dim m_DataSet As New DataSet("Configuration")

			m_DataSet.ReadXml(Configuration_File)

			Dim m_Connector_DataTable As DataTable

			m_Connector_DataTable = m_DataSet.Tables("Connector")

			Ensure_Structure_Table(m_Connector_DataTable)

			If m_Connector_DataTable.Rows.Count = 0 Then

				Create_Default_Row(m_Connector_DataTable)

			End If

			Dim m_Connector_DataRow As DataRow

			m_Connector_DataRow = m_Connector_DataTable.Rows(0)

			Ensure_Structure_Row(m_Connector_DataRow)

			' m_Configuration is ByVal, so the blanks filled here change only this copy, never the
			' caller's structure.
			Protect_Configuration(m_Configuration)

			m_Connector_DataRow("Configured") = m_Configuration.Configured
			m_Connector_DataRow("Service_URI") = m_Configuration.Service_URI
			m_Connector_DataRow("Username") = m_Configuration.Username
			m_Connector_DataRow("Password") = m_Configuration.Password
			m_Connector_DataRow("Last_Run_Date") = m_Configuration.Last_Run_Date.ToString(My.Resources.Date_Format_yyyy_MM_dd_HH_mm_dd_ss_fff)
			m_Connector_DataRow("Call_Service") = m_Configuration.Call_Service
			m_Connector_DataRow("Robust_Logging") = m_Configuration.Robust_Logging
			m_Connector_DataRow("Output_Folder") = m_Configuration.Output_Folder
			m_Connector_DataRow("Company") = m_Configuration.Company

			m_Connector_DataRow.AcceptChanges()

			m_DataSet.AcceptChanges()

			' WriteSchema embeds the column definitions, so the next ReadXml rebuilds the same
			' table before loading its row.
			m_DataSet.WriteXml(Configuration_File, XmlWriteMode.WriteSchema)

			m_Connector_DataRow = Nothing
			m_Connector_DataTable = Nothing


		Catch ex As Exception

			Error_Message = "Settings.Save() == " & ex.Message

			Success = False

		End Try

		Return Success

	End Function

#End Region

#Region "Private Functions"

	''' <summary>
	''' Adds each of the nine columns by name only, which makes every column a String; typed values
	''' are stored as text.
	''' </summary>
	Private Shared Function Create_Connector_Structure() As DataSet

		Dim m_DataSet As New DataSet

		Dim m_DataTable As DataTable
		Dim m_DataColumnCollection As DataColumnCollection

		m_DataTable = New DataTable("Connector")

		m_DataColumnCollection = m_DataTable.Columns

		m_DataColumnCollection.Add("Configured")
		m_DataColumnCollection.Add("Service_URI")
		
		m_DataColumnCollection.Add("Username")
		m_DataColumnCollection.Add("Password")
		
		m_DataColumnCollection.Add("Last_Run_Date")

		m_DataColumnCollection.Add("Call_Service")

		m_DataColumnCollection.Add("Robust_Logging")

		m_DataColumnCollection.Add("Output_Folder")

		m_DataColumnCollection.Add("Company")

		m_DataTable.AcceptChanges()

		m_DataSet.Tables.Add(m_DataTable)

		Return m_DataSet

	End Function

	''' <summary>
	''' Treats empty or whitespace-only Service_URI and Output_Folder as blank and replaces them, so
	''' Save never writes those two cells empty.
	''' </summary>
	Private Shared Sub Protect_Configuration(ByRef m_Configuration As Configuration_Data)

		If Trim(m_Configuration.Service_URI).Length = 0 Then

			m_Configuration.Service_URI = My.Settings.Service_URI

		End If

		If Trim(m_Configuration.Output_Folder).Length = 0 Then

			m_Configuration.Output_Folder = My.Computer.FileSystem.SpecialDirectories.Desktop

		End If

	End Sub

	''' <summary>
	''' Username and Password start empty here, while Ensure_Structure_Row fills null ones from
	''' My.Settings.
	''' </summary>
	Private Shared Sub Create_Default_Row(ByRef dt As DataTable)

		Dim dr As DataRow

		dr = dt.NewRow()

		dr("Configured") = My.Settings.Configured
		dr("Service_URI") = My.Settings.Service_URI
		dr("Username") = ""
		dr("Password") = ""
		dr("Last_Run_Date") = Now.AddMinutes(-15)
		dr("Call_Service") = My.Settings.Call_Service
		dr("Robust_Logging") = My.Settings.Robust_Logging
		dr("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
		dr("Company") = My.Settings.Company

		dt.Rows.Add(dr)

		dt.AcceptChanges()

	End Sub

	Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)

		Dim l_DataSet As New DataSet
		l_DataSet = Create_Connector_Structure()

		Dim l_Connector_DataTable As DataTable

		l_Connector_DataTable = l_DataSet.Tables(0)

		Create_Default_Row(l_Connector_DataTable)

		l_DataSet.DataSetName = "Configuration"

		l_DataSet.AcceptChanges()

		l_DataSet.WriteXml(Configuration_Path_And_File_Name, XmlWriteMode.WriteSchema)

	End Sub

	''' <summary>
	''' Adds each missing column; existing rows get DBNull in it, which Ensure_Structure_Row then
	''' fills. Running it on a complete table changes nothing.
	''' </summary>
	Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)

		With dt.Columns

			If .Contains("Configured") = False Then

				.Add("Configured")

			End If

			If .Contains("Service_URI") = False Then

				.Add("Service_URI")

			End If

			If .Contains("Username") = False Then

				.Add("Username")

			End If

			If .Contains("Password") = False Then

				.Add("Password")

			End If

			If .Contains("Last_Run_Date") = False Then

				.Add("Last_Run_Date")

			End If

			If .Contains("Call_Service") = False Then

				.Add("Call_Service")

			End If

			If .Contains("Robust_Logging") = False Then

				.Add("Robust_Logging")

			End If

			If .Contains("Output_Folder") = False Then

				.Add("Output_Folder")

			End If

			If .Contains("Company") = False Then

				.Add("Company")

			End If


		End With

		dt.AcceptChanges()

	End Sub

	''' <summary>
	''' Replaces only DBNull cells; a cell holding any text, even an empty string, is left as it is.
	''' </summary>
	Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)

		With dr

			If IsDBNull(.Item("Configured")) Then .Item("Configured") = My.Settings.Configured
			If IsDBNull(.Item("Service_URI")) Then .Item("Service_URI") = My.Settings.Service_URI
			If IsDBNull(.Item("Username")) Then .Item("Username") = My.Settings.Username
			If IsDBNull(.Item("Password")) Then .Item("Password") = My.Settings.Password
			If IsDBNull(.Item("Last_Run_Date")) Then .Item("Last_Run_Date") = Now.AddMinutes(-15)
			If IsDBNull(.Item("Call_Service")) Then .Item("Call_Service") = My.Settings.Call_Service
			If IsDBNull(.Item("Robust_Logging")) Then .Item("Robust_Logging") = My.Settings.Robust_Logging
			If IsDBNull(.Item("Output_Folder")) Then .Item("Output_Folder") = My.Computer.FileSystem.SpecialDirectories.Desktop
			If IsDBNull(.Item("Company")) Then .Item("Company") = My.Settings.Company

		End With

	End Sub

	''' <summary>
	''' When the date is Date.MinValue it becomes fifteen minutes before now and is saved; Save's
	''' result and message are discarded, so Read returns the corrected date even if the write
	''' fails.
	''' </summary>
	Private Shared Sub Ensure_Last_Run_Date(ByRef l_Configuration As Configuration_Data)

		If l_Configuration.Last_Run_Date = Date.MinValue Then

			l_Configuration.Last_Run_Date = Now.AddMinutes(-15)

			Save(l_Configuration)

		End If

	End Sub

#End Region


End Class
