Option Strict On
Option Explicit On
Option Infer Off

Imports Connector_AldaTix.Settings
Imports belneDor_Core.Data
Imports belneDor_Core.Data.Logging
Imports belneDor_Core.File
Imports belneDor_Core.Process.Execution
Imports belneDor_Core.Scheduler.Queue
Imports belneDor_Core.Utility

''' <summary>
''' This class is the main class of the connector library.
''' </summary>
Public Class Connector

#Region " Member Variables "

	Private Shared m_Configuration As Settings.Configuration_Data
	Private Shared m_Execution_Command As Execution_Command

#End Region

#Region " Implementation of Interface "

	Public Shared ReadOnly Property Key As String
		Get
			Return My.Resources.Connector_Key
		End Get
	End Property

	''' <summary>
	''' This property is the Connectors Name as defined is System.Conectors
	''' database table
	''' </summary>
	Public Shared ReadOnly Property Name() As String
		Get
			Return My.Resources.Connector_Name
		End Get
	End Property

	''' <summary>
	''' This property is the Connectors Description as defined is System.Conectors
	''' database table
	''' </summary>
	Public Shared ReadOnly Property Description() As String
		Get
			Return My.Resources.Connector_Description
		End Get
	End Property

	''' <summary>
	''' This property is the Connectors Access Type as defined is System.Conectors
	''' database table
	''' </summary>
	Public Shared ReadOnly Property Access_Type() As String
		Get
			Return My.Resources.Connector_Access_Type
		End Get
	End Property

	Public Shared ReadOnly Property Connector_Data() As belneDor_Core.Scheduler.Queue.Connector_Data
		Get
			Return New belneDor_Core.Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, Date.MinValue, "OK", 0)
		End Get
	End Property

	Private Shared ReadOnly Property Output_Path_And_File_Name() As String
		Get
			' The file name follows This_Run_Date, so it reflects any adjustment made by
			' Write_Settings.
			Return XML.Output_Path_And_File_Name(m_Configuration.Output_Folder, m_Configuration.Output_File_Name, m_Execution_Command.This_Run_Date)
		End Get
	End Property

	''' <summary>
	''' This "Display_Configuration_Dialog" method is expected by all connectors.
	''' 
	''' Connector.Configuration is a Windows form used to configure this connector.
	''' </summary>
	Public Shared Function Display_Configuration_Dialog() As System.Windows.Forms.DialogResult
		Dim ret As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.None

		Try
			Using f As New Configuration

				ret = f.ShowDialog()
			End Using

		Catch ex As Exception
			' Any failure to build or show the form is reported as Abort instead of being thrown
			' to the caller.
			ret = System.Windows.Forms.DialogResult.Abort
		End Try

		Return ret
	End Function

	''' <summary>
	''' This method is optional for connectors.
	''' If this method exists in a connector, System.Connectors will
	''' include a "Clear Log" button within the Execute form, and will
	''' call this method when clicked.
	''' </summary>
	Public Shared Function Clear_Log() As Boolean
		' Success means Logging.Clear returned something other than Nothing.
		If Not IsNothing(Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) Then
			Return True
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' This method is optional for connectors.
	''' If this method exists in a connector, System.Connectors will
	''' include a "View Log" button within the Execute form, and will
	''' call this method when clicked.
	''' </summary>
	Public Shared Function View_Log() As System.Data.DataTable
		Return Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
	End Function

	''' <summary>
	''' This method is required for connectors.
	''' It is automatically called by System.Connectors when an entry
	''' in a Job_Schedule requires that it be executed.
	''' </summary>
	Public Shared Function Execute(ByVal Return_Data_As As Execution_Return_Type) As Execution_Command
		Try
			Log_Message_Robust("Execute", "Connector Execution begins.", Log_Entry_Type.Process, "Return_Data_As :: " & Return_Data_As.ToString)
			m_Execution_Command = New Execution_Command(Return_Data_As, True)

			Dim data As System.Data.DataTable

			Dim Error_Message As String = ""
			m_Configuration = Settings.Read(Error_Message)

			' This value is both the end of the request window and the date in the output file
			' name, so it is set before either is built.
			m_Execution_Command.This_Run_Date = Now
			Log_Message_Robust("Execute", "Run Date Set.", Log_Entry_Type.Process, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)

			data = New System.Data.DataTable(m_Configuration.Name_Output_Row)
			Log_Message_Robust("Execute", "Data Object Created.", Log_Entry_Type.Process, "data, DataTable object with name:: " & m_Configuration.Name_Output_Row)

			If m_Configuration.Call_Service Then
				data = Data_From_Service()
				Log_Message_Robust("Execute", "Loaded Data Using Web Service.", Log_Entry_Type.Process, "Records Returned :: " & CStr(If(IsNothing(data), 0, data.Rows.Count)))
			Else
				data = Data_From_Sample()
				Log_Message_Robust("Execute", "Loaded Data Using Sample Row.", Log_Entry_Type.Process, "Records Returned :: " & CStr(If(IsNothing(data), 0, data.Rows.Count)))
			End If

			If Not IsNothing(data) Then
				m_Execution_Command.Records_Returned = data.Rows.Count

				If m_Execution_Command.Records_Returned > 0 Then
					' Fields are transformed before nulls are replaced with "NULL", so the
					' transformation still sees the real nulls.
					Error_Message = Convert.Data_Field_Transformation(m_Configuration.Field_Definition_XML, data)

					If Error_Message.Length > 0 Then
						Throw New Exception(Error_Message)
					End If

					Error_Message = Convert.Data_Protect_From_Nulls(data, "NULL")

					If Error_Message.Length > 0 Then
						Throw New Exception(Error_Message)
					End If

					' This must run before XML.Save, because it can lower This_Run_Date, and
					' Output_Path_And_File_Name builds the file name from that date.
					Write_Settings(data)

					If XML.Save(Output_Path_And_File_Name, m_Configuration.Name_Output_Set, data) Then
						Select Case m_Execution_Command.Return_Data_As
							Case Execution_Return_Type.XML_String
								' Note use of the belneDor_Core.Utility.XML class to load the data to XML.
								m_Execution_Command.Data_XML_String = XML.Read(Output_Path_And_File_Name)
								Log_Message_Robust("Execute", "Returning Data to Caller As XML.", Log_Entry_Type.Process)
							Case Execution_Return_Type.DataTable
								' The caller gets its own copy of the table, separate from the
								' working table this method releases.
								m_Execution_Command.Data_DataTable = data.Copy
								Log_Message_Robust("Execute", "Returning Data to Caller As Data Table.", Log_Entry_Type.Process)
							Case Else
								Log_Message_Robust("Execute", "NOT Returning Data to Caller.", Log_Entry_Type.Process)
						End Select
					Else
						Select Case m_Execution_Command.Return_Data_As
							Case Execution_Return_Type.XML_String
								' When the save fails, an XML caller gets an empty string, while a
								' DataTable caller still receives the data.
								m_Execution_Command.Data_XML_String = ""
							Case Execution_Return_Type.DataTable
								m_Execution_Command.Data_DataTable = data.Copy
						End Select
					End If
				Else
					Log_Message_Robust("Execute", "No Records Returned.", Log_Entry_Type.Process, "Records Returned :: 0")

					' Zero records counts as a failure, so the settings are not rewritten and the
					' same window is requested again next run.
					Throw New Exception(My.Resources.Message_Web_Service_Returned_No_Data)
				End If

				data = Nothing
			Else
				' Data_From_Service returns Nothing on any exception, and that failure ends up
				' here.
				Throw New Exception(My.Resources.Message_Web_Service_Returned_NULL_Data)
			End If

			Log_Message_Robust("Execute", "Connector Execution ends.", Log_Entry_Type.Process, "Completed at :: " & Now.ToString())

		Catch ex As Exception
			Log_Message_Error_Operational("Execute", ex)
		Finally
			' Configuration is cleared after every run, success or failure, so each Execute reads
			' the settings afresh.
			m_Configuration = Nothing
		End Try

		' The command is returned even after a failure, and its Error_Message then holds the
		' logged errors.
		Return m_Execution_Command
	End Function

#End Region

#Region " Helper Methods "

	''' <summary>
	''' Form the XML Request property from the database
	''' XML Request string. The request string has a "token" like
	''' {Start_Time} which is replaced, when executed, with the correct
	''' time for this request.
	''' </summary>
	Private Shared Function SOAP_Request_XML() As String
		Dim Soap_Request As String = m_Configuration.SOAP_Request_XML
		' The request window runs from the stored Last_Run_Date to This_Run_Date, both converted
		' to UTC. A token missing from the template is simply left unreplaced.
		Dim start_time As DateTime = m_Configuration.Last_Run_Date.ToUniversalTime()
		Dim end_time As DateTime = m_Execution_Command.This_Run_Date.ToUniversalTime()

		Return Soap_Request.Replace("{Customer_Key}", m_Configuration.Customer_Key).Replace("{Start_Time}", Convert.Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff(start_time)).Replace("{End_Time}", Convert.Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff(end_time))
	End Function

	''' <summary>
	''' Call the Web Service to Get the Data.
	''' Form the Data Table Created from the
	''' XML Result that is returned.
	''' </summary>
	Private Shared Function Data_From_Service() As System.Data.DataTable
		Dim data As System.Data.DataTable = Nothing

		Try
			Log_Message_Robust("Data_From_Service", "Forming SOAP Request.", Log_Entry_Type.Process)

			Dim SOAP_Request As String = SOAP_Request_XML()

			Log_Message_Robust("Data_From_Service", "Formed SOAP Request.", Log_Entry_Type.Process, "SOAP_Request :: " & SOAP_Request)
			Log_Message_Robust("Data_From_Service", "Fetching SOAP Result.", Log_Entry_Type.Process)

			Dim SOAP_Result As String = belneDor_Core.Web.Service.Post_XML_For_XML_Response_Timeout_Safe(m_Configuration.Service_URI, SOAP_Request, m_Configuration.Username, m_Configuration.Password, "POST", "application/soap+xml;charset=UTF-8", "", 1000)
			Log_Message_Robust("Data_From_Service", "Fetched SOAP Result.", Log_Entry_Type.Process, "SOAP_Result :: Returned")

			' Only one retry is made, and only when the trigger text appears. The retry's result
			' is used whatever it contains.
			If SOAP_Result.Contains(My.Resources.Config_Retry_Web_Service_Trigger) Then
				Log_Message_Robust("Data_From_Service", "Retrying SOAP Result.", Log_Entry_Type.Process)

				SOAP_Result = belneDor_Core.Web.Service.Post_XML_For_XML_Response_Timeout_Safe(m_Configuration.Service_URI, SOAP_Request, m_Configuration.Username, m_Configuration.Password, "POST", "application/soap+xml;charset=UTF-8", "", 1000)
				Log_Message_Robust("Data_From_Service", "Fetched SOAP Result on Retry.", Log_Entry_Type.Process, "SOAP_Result :: Returned")
			End If

			Log_Message_Robust("Data_From_Service", "Creating Data Table", Log_Entry_Type.Process)

			Clean_Up_UCT_Date_Issue(SOAP_Result)
			data = XML.Create_Data_Table_From_XML_String(SOAP_Result, m_Configuration.SOAP_Response_Source_Data_Table_Name)
			' The table is renamed to the output row name so that the saved XML uses that element
			' name whatever the source table was called.
			data.TableName = m_Configuration.Name_Output_Row
			data.AcceptChanges()

		Catch ex As Exception
			Log_Message_Error_Operational("Data_From_Service", ex)
			data = Nothing
		End Try

		If IsNothing(data) Then Log_Message_Robust("Data_From_Service", "Data Table Empty", Log_Entry_Type.Process)

		Return data
	End Function

	''' <summary>
	''' rather than call the web service, we use this sample XML and instead of calling the web service.
	''' </summary>
	Private Shared Function Data_From_Sample() As System.Data.DataTable
		Dim data As System.Data.DataTable = Nothing

		Try
			Dim Sample_XML As String = My.Settings.Sample_Return_XML
			Clean_Up_UCT_Date_Issue(Sample_XML)

			' The sample XML is expected to contain a table already named with the output row
			' name, so no rename is needed.
			data = XML.Create_Data_Table_From_XML_String(Sample_XML, m_Configuration.Name_Output_Row)

		Catch ex As Exception
			Log_Message_Error_Operational("Data_From_Sample", ex)
		End Try

		Return data
	End Function

	''' <summary>
	''' In some XML returned to the Client, the UTC conversion notation at the end of the XML is
	''' wrong.  It includes both a ending "Z" notation AND a + or - UTC offset. This should never
	''' occur. If there is an offset, there should be no "Z".
	''' 
	''' This is an ongoing issue with the aldatix provisioned service that has returns data from
	''' the AldaTix APIs. It happens on two specific XML Fields. In this sub we take the offending
	''' XML and simply remove the trailing "Z" from the date time data of those fields.
	''' </summary>
	Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)
		' Only a "Z" directly before these two closing tags is removed, so
		' "10:15:00-05:00Z</dateTime>" becomes "10:15:00-05:00</dateTime>". This has to run before
		' the string is parsed into a table.
		SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
		SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")
	End Sub

	Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
		Append_Error_Message(Source_Sub, ex.Message)

		Log_Message(Source_Sub, ex.Message, Log_Entry_Type.Error_Operational, ex.StackTrace)
	End Sub

	Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Log_Entry_Type = Log_Entry_Type.Unspecified, Optional ByVal Additional_Data As String = "")
		' Verbose entries depend on m_Configuration being loaded, and they are written only when
		' Robust_Logging is on.
		If m_Configuration.Robust_Logging Then
			Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
		End If
	End Sub

	Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Log_Entry_Type = Log_Entry_Type.Unspecified, Optional ByVal Additional_Data As String = "")
		' This writes whatever the Robust_Logging setting is, so errors are always recorded.
		Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Log_Entry_Item(Name, Source_Sub, Entry_Type, True, Message, Additional_Data))
	End Sub

	Private Shared Sub Write_Settings(ByVal dt As System.Data.DataTable)
		' Value Returned from the Web Service

		' Update Value in Settings File, (used by Web Service and Sample XML Retrievals)
		' if There is a database Insertion time recorded and IF this value is less than
		' the "Next" Run date calculated at the start of the process, then reset that "Next"
		' Run Date value to use this lower value, and use this so that over the course of
		' several runs, the last run date catches up to "This" run date. Otherwise, we
		' set the last run date to be "This" run date.
		Log_Message_Robust("Write_Settings", "Call_Service Value :: ", Log_Entry_Type.Process, m_Configuration.Call_Service.ToString)

		If m_Configuration.Call_Service Then
			' A missing databaseInsertionTime column, or a maximum that is not a date, throws
			' here. Execute then aborts before the file is saved and Last_Run_Date is not
			' advanced.
			Dim Last_Record_Date_Time As Date = Convert.UTC_To_Local_DateTime(CDate(dt.Compute("Max(databaseInsertionTime)", "")))
			Log_Message_Robust("Write_Settings", "Last_Record_Date Value ::", Log_Entry_Type.Process, Last_Record_Date_Time.ToString)

			' The run date is only ever moved back, never forward. For example, a run at 10:00
			' whose newest record was inserted at 09:40 stores 09:40, so the next run's window
			' starts there and catches up over several runs.
			If Last_Record_Date_Time < m_Execution_Command.This_Run_Date Then
				' Reset Next Run Date for this...
				m_Execution_Command.This_Run_Date = Last_Record_Date_Time

				Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Log_Entry_Type.Process, m_Execution_Command.This_Run_Date.ToString)
			End If

			' We now write to the file, the next run date, and we hope (should equal) the last run date.
			' This will enable the connector to catch up to the database next time it runs in the event
			' that it is behind (i.e. it has catchup up a lot of data while it was run archaroo per the schedule).

			m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
			Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Log_Entry_Type.Process, m_Configuration.Last_Run_Date.ToString)

			Dim Error_Message As String = ""
			' A failed save is only logged. The run still saves and returns its data, and the next
			' run reuses the old Last_Run_Date.
			If Not Settings.Save(m_Configuration, Error_Message) Then Log_Message("Write_Settings", "Settings Save Failed.", Log_Entry_Type.Error_Operational)
		End If
	End Sub

	''' <summary>
	''' Append to Error_Message Property of the Execution Command.
	''' </summary>
	Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)
		With m_Execution_Command
			' Multiple errors from one run are kept one per line.
			If .Error_Message.Length > 0 Then .Error_Message &= vbCrLf
			.Error_Message &= Error_Source & " :: " & Error_Message
		End With
	End Sub

	''' <summary>
	''' Private New to Hide default constructor.
	''' </summary>
	Private Sub New()
	End Sub

#End Region

End Class
