Imports System.Xml
Imports System.Xml.XPath
Imports System.Text
Imports belneDor_Core.Data
Imports belneDor_Core.Data.Logging
Imports belneDor_Core.Process.Execution

Partial Public Class Connector

    ''' <summary>
    ''' Data_From_Service selects the parser from this value.
    ''' </summary>
    Public Enum File_Type
        ACI_RNS_96A = 0
        ACI_RNS_97B = 1
    End Enum

    ''' <summary>
    ''' Combines the head, body and tail fields in one flat structure.
    ''' </summary>
    Public Structure Struc_ACI_RNS_D96A

#Region "Header"

        'UNB - Interchange Header(UNB Dynamic Syntax Identifier)
        Public UNB_Syntax_Indentifier As String
        'UNB - Interchange Header(UNB Dynamic Syntax Identifier)
        Public UNB_Syntax_Version As String
        'UNB - Interchange Header(UNB Sender ID) - ACD Code
        Public UNB_Sender_ID As String
        'UNB - Interchange Header(UNB Sender Mailbox ID)
        Public UNB_Sender_Mailbox_ID As String
        'UNB - Interchange Header(UNB Recipient ID)   
        Public UNB_Recipient_ID As String
        'UNB - Interchange Header(UNB Recipient Mailbox ID)
        Public UNB_Recipient_Mailbox_ID As String
        'UNB - Interchange Header(UNB Preparation Date)
        Public UNB_Preparation_Date As String
        'UNB - Interchange Header(UNB Preparation Time)
        Public UNB_Preparation_Time As String
        'UNB - Interchange Header(UNB Interchange Reference Number)
        Public UNB_Interchange_Reference_Number As String
        'UNB - Interchange Header(UNB Application Reference)
        Public UNB_App_Reference As String
        'UNG - Functional Group Header(UNG Functional Group ID)
        Public UNG_Functional_Group_ID As String
        'UNG - Functional Group Header(UNG Sender ID)
        Public UNG_Sender_ID As String
        'UNG - Functional Group Header(UNG Recipient ID)
        Public UNG_Recipient_ID As String
        'UNG - Functional Group Header(UNG Preparation Date)
        Public UNG_Preparation_Date As String
        'UNG - Functional Group Header(UNG Preparation Time)
        Public UNG_Preparation_Time As String
        'UNG - Functional Group Header(UNG Reference Number)
        Public UNG_Reference_Number As String
        'UNG - Functional Group Header(UNG Controlling Agency)
        Public UNG_Controlling_Agency As String
        'UNG - Functional Group Header(UNG Message Version Number)
        Public UNG_Message_Version_Number As String
        'UNG - Functional Group Header(UNG Message Release Number)
        Public UNG_Message_Release_Number As String
        'UNH - Message Header(UNH Message Reference Number)
        Public UNH_Message_Reference_Number As String
        'UNH - Message Header(UNH Message Type)
        Public UNH_Message_Type As String
        'UNH - Message Header(UNH Message Version Number)
        Public UNH_Message_Version_Number As String
        'UNH - Message Header(UNH Message Release Number)
        Public UNH_Message_Release_Number As String
        'UNH - Message Header(UNH Controlling Agency)
        Public UNH_Controlling_Agency As String

#End Region

        'BGM - Beginning of Message(Document/ Message Name)
        Public BGM_Document_Message_Name As String
        'BGM - Beginning of Message(Document/ Message Number)
        Public BGM_Document_Message_Number As String
        'BGM - Beginning of Message(Message Function)
        Public BGM_Message_Function As String
        'LOC - Function/ Place Identification(Location Qualifier)
        Public LOC_Location_Qualifier As String
        'LOC - Function/ Place Identification(Release Office Number)
        Public LOC_Release_Office_Number As String

        'LOC - Function/ Place Identification(Code List Qualifier)
        Public LOC_Code_List_Qualifier As String

        'LOC - Function/ Place Identification(Warehouse Code)
        Public LOC_Warehouse_Code As String

        'DTM - Date/ Time/Period(Date/Time/Period Qualifier)
        Public DTM_Date_Time_Qualifier As String

        'DTM - Date/ Time/Period(Date/Time/ Period)
        Public DTM_Date_Time As String
        'DTM - Date/ Time/Period(Date/Time Period Format Qualifier)
        Public DTM_Date_Time_Format_Qualifier As String

        'GIS - General Indicator(Processing Indicator)
        Public GIS_Processing_Indicator As String

        'FTX - Free Text(Text Subject Qualifier)
        Public FTX_Text_Subject_Qualifier As String

        'FTX - Free Text(Text)
        Public FTX_Text_Subject_Text As String

        'EQD - Equipment Details(Equipment Qualifier)
        Public EQD_Equipment_Qualifier As String

        'EQD - Equipment Details(Equipment ID)   
        Public EQD_Equipment_ID As String

        'ERP - Error Point Details(Message)
        Public ERP_Message As String

        'ERP - Error Point Details(Message Sub Item)
        Public ERP_Message_Sub_Item As String

        'ERP - Error Point Details(Message Item Number)
        Public ERP_Message_Item_Number As String

        'ERC - Application Error Information(Error)
        Public ERC_Error As String

        'RFF - Reference(Reference Number)
        Public RFF_Reference_Number As String

        'RFF - Reference(Reference Qualifier)
        Public RFF_Reference_Qualifier As String

#Region "Tail"

        'UNT - Message Trailer(Number of Segments in a Message)
        Public UNT_Number_Segments As String
        'UNT - Message Trailer(UNH Message Reference Number)
        Public UNT_Message_Reference_Number As String
        'UNE - Functional Group Trailer(Number of Messages)
        Public UNE_Number_Messages As String
        'UNE - Functional Group Trailer(Functional Group Reference Number)
        Public UNE_Functional_Group_Reference_Number As String
        'UNZ - Interchange Trailer(Interchange Control Count)
        Public UNZ_Interchange_Control_Count As String
        'UNZ - Interchange Trailer(Interchange Control Reference Number)
        Public UNZ_Interchange_Control_Reference_Number As String

#End Region

    End Structure

    ''' <summary>
    ''' Holds one message, from UNH to UNT. A repeated segment inside one message keeps only its
    ''' last occurrence, because each assignment overwrites the one before.
    ''' </summary>
    Public Structure Struc_ACI_RNS_D96A_Body

#Region "Header"

        'UNH - Message Header(UNH Message Reference Number)
        Public UNH_Message_Reference_Number As String
        'UNH - Message Header(UNH Message Type)
        Public UNH_Message_Type As String
        'UNH - Message Header(UNH Message Version Number)
        Public UNH_Message_Version_Number As String
        'UNH - Message Header(UNH Message Release Number)
        Public UNH_Message_Release_Number As String
        'UNH - Message Header(UNH Controlling Agency)
        Public UNH_Controlling_Agency As String

#End Region

        'BGM - Beginning of Message(Document/ Message Name)
        Public BGM_Document_Message_Name As String
        'BGM - Beginning of Message(Document/ Message Number)
        Public BGM_Document_Message_Number As String
        'BGM - Beginning of Message(Message Function)
        Public BGM_Message_Function As String
        'LOC - Function/ Place Identification(Location Qualifier)
        Public LOC_Location_Qualifier As String
        'LOC - Function/ Place Identification(Release Office Number)
        Public LOC_Release_Office_Number As String

        'LOC - Function/ Place Identification(Code List Qualifier)
        Public LOC_Code_List_Qualifier As String

        'LOC - Function/ Place Identification(Warehouse Code)
        Public LOC_Warehouse_Code As String

        'DTM - Date/ Time/Period(Date/Time/Period Qualifier)
        Public DTM_Date_Time_Qualifier As String

        'DTM - Date/ Time/Period(Date/Time/ Period)
        Public DTM_Date_Time As String
        'DTM - Date/ Time/Period(Date/Time Period Format Qualifier)
        Public DTM_Date_Time_Format_Qualifier As String

        'GIS - General Indicator(Processing Indicator)
        Public GIS_Processing_Indicator As String

        'FTX - Free Text(Text Subject Qualifier)
        Public FTX_Text_Subject_Qualifier As String

        'FTX - Free Text(Text)
        Public FTX_Text_Subject_Text As String

        'EQD - Equipment Details(Equipment Qualifier)
        Public EQD_Equipment_Qualifier As String

        'EQD - Equipment Details(Equipment ID)   
        Public EQD_Equipment_ID As String

        'ERP - Error Point Details(Message)
        Public ERP_Message As String

        'ERP - Error Point Details(Message Sub Item)
        Public ERP_Message_Sub_Item As String

        'ERP - Error Point Details(Message Item Number)
        Public ERP_Message_Item_Number As String

        'ERC - Application Error Information(Error)
        Public ERC_Error As String

        'RFF - Reference(Reference Number)
        Public RFF_Reference_Number As String

        'RFF - Reference(Reference Qualifier)
        Public RFF_Reference_Qualifier As String

#Region "Tail"

        'UNT - Message Trailer(Number of Segments in a Message)
        Public UNT_Number_Segments As String
        'UNT - Message Trailer(UNH Message Reference Number)
        Public UNT_Message_Reference_Number As String

#End Region

    End Structure

    ''' <summary>
    ''' Holds the interchange and group header values. Each file has one, and it is shared by every
    ''' message in that file.
    ''' </summary>
    Public Structure Struc_ACI_RNS_D96A_Head

#Region "Header"

        'UNB - Interchange Header(UNB Dynamic Syntax Identifier)
        Public UNB_Syntax_Indentifier As String
        'UNB - Interchange Header(UNB Dynamic Syntax Identifier)
        Public UNB_Syntax_Version As String
        'UNB - Interchange Header(UNB Sender ID) - ACD Code
        Public UNB_Sender_ID As String
        'UNB - Interchange Header(UNB Sender Mailbox ID)
        Public UNB_Sender_Mailbox_ID As String
        'UNB - Interchange Header(UNB Recipient ID)   
        Public UNB_Recipient_ID As String
        'UNB - Interchange Header(UNB Recipient Mailbox ID)
        Public UNB_Recipient_Mailbox_ID As String
        'UNB - Interchange Header(UNB Preparation Date)
        Public UNB_Preparation_Date As String
        'UNB - Interchange Header(UNB Preparation Time)
        Public UNB_Preparation_Time As String
        'UNB - Interchange Header(UNB Interchange Reference Number)
        Public UNB_Interchange_Reference_Number As String
        'UNB - Interchange Header(UNB Application Reference)
        Public UNB_App_Reference As String
        'UNG - Functional Group Header(UNG Functional Group ID)
        Public UNG_Functional_Group_ID As String
        'UNG - Functional Group Header(UNG Sender ID)
        Public UNG_Sender_ID As String
        'UNG - Functional Group Header(UNG Recipient ID)
        Public UNG_Recipient_ID As String
        'UNG - Functional Group Header(UNG Preparation Date)
        Public UNG_Preparation_Date As String
        'UNG - Functional Group Header(UNG Preparation Time)
        Public UNG_Preparation_Time As String
        'UNG - Functional Group Header(UNG Reference Number)
        Public UNG_Reference_Number As String
        'UNG - Functional Group Header(UNG Controlling Agency)
        Public UNG_Controlling_Agency As String
        'UNG - Functional Group Header(UNG Message Version Number)
        Public UNG_Message_Version_Number As String
        'UNG - Functional Group Header(UNG Message Release Number)
        Public UNG_Message_Release_Number As String

#End Region

    End Structure

    ''' <summary>
    ''' Holds the group and interchange trailer values. Each file has one, and it is repeated in
    ''' every RNS element.
    ''' </summary>
    Public Structure Struc_ACI_RNS_D96A_Tail

#Region "Tail"

        'UNE - Functional Group Trailer(Number of Messages)
        Public UNE_Number_Messages As String
        'UNE - Functional Group Trailer(Functional Group Reference Number)
        Public UNE_Functional_Group_Reference_Number As String
        'UNZ - Interchange Trailer(Interchange Control Count)
        Public UNZ_Interchange_Control_Count As String
        'UNZ - Interchange Trailer(Interchange Control Reference Number)
        Public UNZ_Interchange_Control_Reference_Number As String

#End Region

    End Structure

    ''' <summary>
    ''' Shared state for one run. Execute sets both, and the Finally block clears the configuration
    ''' once the run ends.
    ''' </summary>
    Private Shared m_Configuration As Settings.Configuration_Data
    Private Shared m_Execution_Command As Execution_Command

    Public Shared ReadOnly Property Key As String
        Get
            Return My.Resources.Connector_Key
        End Get
    End Property

    Public Shared ReadOnly Property Name As String
        Get
            Return My.Resources.Connector_Name
        End Get
    End Property

    Public Shared ReadOnly Property Description As String
        Get
            Return My.Resources.Connector_Description
        End Get
    End Property

    Public Shared ReadOnly Property Access_Type As String
        Get
            Return My.Resources.Connector_Access_Type
        End Get
    End Property

    Public Shared ReadOnly Property Connector_Data As belneDor_Core.Scheduler.Queue.Connector_Data
        Get
            ' A new Connector_Data object is built on every access.
            Return New belneDor_Core.Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, Date.MinValue, "OK", 0)
        End Get
    End Property

    ''' <summary>
    ''' Any exception while opening the form gives Abort, so callers always receive a DialogResult.
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog() As DialogResult
        Dim r_Result As DialogResult = DialogResult.None

        Try

            Dim frm_Configuration As New Configuration
            r_Result = frm_Configuration.ShowDialog()

        Catch ex As Exception
            r_Result = DialogResult.Abort
        End Try

        Return r_Result
    End Function

    ''' <summary>
    ''' Returns True when Logging.Clear returns anything other than Nothing.
    ''' </summary>
    Public Shared Function Clear_Log() As Boolean
        If Not IsNothing(Logging.Clear(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function View_Log() As DataTable
        Return Logging.Read(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)
    End Function

    Public Shared Function Execute(ByVal Return_Data_As As Execution_Return_Type) As Execution_Command

        Try
            ' This entry is written before the settings for this run are read, so Robust_Logging
            ' comes from whatever m_Configuration holds at this point.
            Log_Message_Robust("Execute", "Connector Execution begins.", Log_Entry_Type.Execution, "Return_Data_As :: " & Return_Data_As.ToString())

            'Create an instance of Execution_Command
            m_Execution_Command = New Execution_Command(Return_Data_As, True)

            'Read the connector's settings
            m_Configuration = Settings.Read("")

            'Set the run date to today 
            m_Execution_Command.This_Run_Date = Now()
            Log_Message_Robust("Execute", "Run Date Set.", Log_Entry_Type.Execution, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)

            'Extract from data source
            Dim Parsed_Data As String = ""
            Dim All_Files() As String

            ' GetFiles reads only the top level of the folder, so files already moved into the
            ' Source and Converted subfolders are not picked up again. The list is taken once, so
            ' files that arrive during the run wait for the next run.
            All_Files = IO.Directory.GetFiles(m_Configuration.Source_Folder.ToString())

            'If cofiguration option to call service is checked
            If m_Configuration.Call_Service = True Then
                ' An exception from the folder or file operations jumps to the outer Catch, which
                ' ends the loop, so later files in the list wait for the next run. Parse errors
                ' are caught inside Data_From_Service and do not stop the loop.
                For Each File In All_Files
                    'Parse the file into XML
                    Parsed_Data = Data_From_Service(File.ToString())
                    Log_Message_Robust("Execute", "Returned from Data_From_Service", Log_Entry_Type.Execution, "File:: " & File.ToString())
                    'Move the file into the source folder
                    If Not System.IO.Directory.Exists(String.Concat(m_Configuration.Source_Folder, "\Source\")) Then
                        ' The archive and output folders are created on first use under the source
                        ' folder.
                        System.IO.Directory.CreateDirectory(String.Concat(m_Configuration.Source_Folder, "\Source\"))
                    End If

                    If Not System.IO.Directory.Exists(String.Concat(m_Configuration.Source_Folder, "\Converted\")) Then
                        System.IO.Directory.CreateDirectory(String.Concat(m_Configuration.Source_Folder, "\Converted\"))
                    End If

                    If System.IO.File.Exists(String.Concat(m_Configuration.Source_Folder, "\Source\", IO.Path.GetFileName(File))) = True Then
                        System.IO.File.Delete(String.Concat(m_Configuration.Source_Folder, "\Source\", IO.Path.GetFileName(File)))
                    End If

                    ' File.Move throws when the destination already exists, so an earlier archived
                    ' copy with the same name is deleted first and the newest file always replaces
                    ' it.
                    IO.File.Move(File, String.Concat(m_Configuration.Source_Folder, "\Source\", IO.Path.GetFileName(File)))

                    'Write the parsed data to the converted folder
                    belneDor_Core.Utility.XML.Write_XML_To_Disk(String.Concat(m_Configuration.Source_Folder, "\Converted\"), String.Concat(IO.Path.GetFileName(File), ".xml"), Parsed_Data)


                    Log_Message_Robust("Execute", "Moved File", Log_Entry_Type.Execution, "File:: " & File.ToString())
                Next File
                Log_Message_Robust("Execute", "Parsed RNS to XML.", Log_Entry_Type.Execution, "Records Returned :: NA")
            Else
                Log_Message_Robust("Execute", "Call_Service False", Log_Entry_Type.Execution, "")
            End If

            ' This entry is reached only when no exception escaped the steps above.
            Log_Message_Robust("Execute", "Connector Execution ends.", Log_Entry_Type.Execution, "Completed at :: " & Now.ToString())

            'If an error was encountered
        Catch ex As Exception
            ' The exception is recorded in the command's error text as well as in the log.
            Log_Message_Error_Operational("Execute", ex)
        Finally
            'Remove the settings file from memory
            m_Configuration = Nothing
        End Try

        ' The command is returned even after an error. Errors are carried in its Error_Message,
        ' which Append_Error_Message fills.
        Return m_Execution_Command

    End Function

    Private Shared Function Data_From_Service(ByVal file_Path As String) As String

        Dim SB_String_Builder As New Text.StringBuilder
        SB_String_Builder.Clear()

        Try

            Dim File_Read As String = IO.File.ReadAllText(file_Path)

            'Split here
            Dim File_Array() As String = Split(File_Read, "'")

            Dim File_Ready_For_Align As String = ""

            ' Any file type without a parser throws NotImplementedException. This is caught below,
            ' so the result is an empty string.
            Select Case Get_Document_Type(File_Array)
                Case File_Type.ACI_RNS_96A
                    File_Ready_For_Align = Parse_ACI_RNS_96A(File_Array)
                Case File_Type.ACI_RNS_97B
                    File_Ready_For_Align = Parse_ACI_RNS_97B(File_Array)
                Case Else
                    Throw New NotImplementedException
            End Select
            Return File_Ready_For_Align.ToString()

        Catch ex As Exception
            ' On any failure the error is logged, added to the command's error text, and the empty
            ' builder is returned, so callers always get a string.
            Log_Message_Error_Operational("Data_From_Service", ex)
        End Try

        Return SB_String_Builder.ToString()

    End Function

    ''' <summary>
    ''' No parser is written for this type (Get_Document_Type never returns it), so it is treated
    ''' as any type without a parser.
    ''' </summary>
    Private Shared Function Parse_ACI_RNS_97B(ByVal file_Array() As String) As String
        Throw New NotImplementedException
    End Function

    Private Shared Function Parse_ACI_RNS_96A(ByVal file_Array() As String) As String
        Dim Split_Array() As String

        'Declare a structure of Struc_ACI_RNS_D96A with the name Parsed_ACI_RNS_D96A_Structure
        Dim Parsed_ACI_RNS_D96A_Structure_Head As New Struc_ACI_RNS_D96A_Head
        ' This grows by one entry for each UNH. Every later body segment writes into the last
        ' entry, so a segment belongs to the most recent UNH before it.
        Dim Parsed_ACI_RNS_D96A_Structure_Body() As Struc_ACI_RNS_D96A_Body
        Dim This_Body As Struc_ACI_RNS_D96A_Body
        Dim Parsed_ACI_RNS_D96A_Structure_Tail As New Struc_ACI_RNS_D96A_Tail
        Dim SplitArray_Status_Array() As String
        'Initialize counter variables
        Dim Array_index As Integer = 0
        Dim Split_Index As Integer = 0
        Dim File_Line As String
        'Loop through data until File_Array counter variable is equal to File_Array total records
        While Array_index <= file_Array.Count - 1
            'Split here, without the line break that may follow the segment terminator
            Split_Array = Split(file_Array(Array_index).TrimStart(ControlChars.Cr, ControlChars.Lf), "+")
            Split_Index = 0
            'Loop through data until Split_Index counter variable is equal to Split_Array total records
            While Split_Index <= Split_Array.Count - 1
                'If Split_Array variable is "UNB" then do the following
                File_Line = Split_Array(Split_Index).ToString()
                Select Case File_Line
                    Case "UNB"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        If Split_Array(1).ToString().Contains(":") Then
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Syntax_Indentifier = Split(Split_Array(1), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Syntax_Version = Split(Split_Array(1), ":")(1).ToString()
                        Else
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Syntax_Indentifier = Split(Split_Array(1), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Syntax_Version = ""
                        End If
                        'set sender id
                        If Split_Array(2).ToString().Contains(":") Then
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Sender_ID = Split(Split_Array(2), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Sender_Mailbox_ID = Split(Split_Array(2), ":")(1).ToString()
                        Else
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Sender_ID = Split(Split_Array(2), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Sender_Mailbox_ID = ""
                        End If
                        'set recipiend id
                        If Split_Array(3).ToString().Contains(":") Then
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Recipient_ID = Split(Split_Array(3), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Recipient_Mailbox_ID = Split(Split_Array(3), ":")(1).ToString()
                        Else
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Recipient_ID = Split(Split_Array(3), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Recipient_Mailbox_ID = ""
                        End If

                        If Split_Array(4).ToString().Contains(":") Then
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Preparation_Date = Split(Split_Array(4), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Preparation_Time = Split(Split_Array(4), ":")(1).ToString()
                        Else
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Preparation_Date = Split(Split_Array(4), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Preparation_Time = ""
                        End If

                        If file_Array(Array_index).Contains("++") Then
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Interchange_Reference_Number = Split_Array(5).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_App_Reference = Split_Array.Last.ToString
                        Else
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_Interchange_Reference_Number = Split(Split_Array(5), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNB_App_Reference = ""
                        End If

                    Case "UNG"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Head.UNG_Functional_Group_ID = Split_Array(1).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Head.UNG_Sender_ID = Split_Array(2).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Head.UNG_Recipient_ID = Split_Array(3).ToString()

                        If Split_Array(4).ToString().Contains(":") Then
                            Parsed_ACI_RNS_D96A_Structure_Head.UNG_Preparation_Date = Split(Split_Array(4), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNG_Preparation_Time = Split(Split_Array(4), ":")(1).ToString()
                        Else
                            Parsed_ACI_RNS_D96A_Structure_Head.UNG_Preparation_Date = Split(Split_Array(4), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNG_Preparation_Time = ""
                        End If

                        Parsed_ACI_RNS_D96A_Structure_Head.UNG_Reference_Number = Split_Array(5).ToString()
                        ' The controlling agency is not taken from the segment and is always
                        ' stored as an empty string. The UNG needs at least eight elements,
                        ' because the version and release are read from element 7.
                        Parsed_ACI_RNS_D96A_Structure_Head.UNG_Controlling_Agency = ""

                        If Split_Array(7).ToString().Contains(":") Then
                            Parsed_ACI_RNS_D96A_Structure_Head.UNG_Message_Version_Number = Split(Split_Array(7), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNG_Message_Release_Number = Split(Split_Array(7), ":")(1).ToString()
                        Else
                            Parsed_ACI_RNS_D96A_Structure_Head.UNG_Message_Version_Number = Split(Split_Array(7), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Head.UNG_Message_Release_Number = ""
                        End If

                    Case "UNH"
                        This_Body = New Struc_ACI_RNS_D96A_Body
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        This_Body.UNH_Message_Reference_Number = Split_Array(1).ToString()
                        ' The last element must have at least four components. "CUSRES:D:96A:UN"
                        ' gives type CUSRES, version D, release 96A and agency UN. Fewer
                        ' components throw IndexOutOfRangeException.
                        This_Body.UNH_Message_Type = Split(Split_Array.Last.ToString(), ":")(0).ToString()
                        This_Body.UNH_Message_Version_Number = Split(Split_Array.Last.ToString(), ":")(1).ToString()
                        This_Body.UNH_Message_Release_Number = Split(Split_Array.Last.ToString(), ":")(2).ToString()
                        This_Body.UNH_Controlling_Agency = Split(Split_Array.Last.ToString(), ":")(3).ToString()

                        'Add the new structure to the existing structure arrary
                        If Parsed_ACI_RNS_D96A_Structure_Body Is Nothing Then
                            ReDim Parsed_ACI_RNS_D96A_Structure_Body(0)
                            Parsed_ACI_RNS_D96A_Structure_Body(0) = This_Body
                        Else
                            ReDim Preserve Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Count)
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1) = This_Body
                        End If

                    ' Body segments index the last body entry. A BGM, LOC, DTM, GIS, FTX, EQD,
                    ' ERP, ERC, RFF or UNT segment before the first UNH finds the array still
                    ' Nothing and throws.
                    Case "BGM"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure

                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).BGM_Document_Message_Name = Right(Split_Array(1).ToString(), Len(Split_Array(1).ToString()) - 3)
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).BGM_Document_Message_Number = Split_Array(2).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).BGM_Message_Function = Split_Array.Last.ToString

                    Case "LOC"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).LOC_Location_Qualifier = Split_Array(1).ToString()

                        SplitArray_Status_Array = Split(Split_Array(2).ToString(), ":")

                        ' Only 1, 2 or 4 components are accepted. Any other count throws, which
                        ' ends parsing of the whole file. With four components, the third is not
                        ' stored and the warehouse code is taken from the last component.
                        If SplitArray_Status_Array.Count = 1 Then
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).LOC_Release_Office_Number = Split(Split_Array(2).ToString(), ":")(0).ToString()
                        ElseIf SplitArray_Status_Array.Count = 2 Then
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).LOC_Release_Office_Number = Split(Split_Array(2).ToString(), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).LOC_Code_List_Qualifier = Split(Split_Array(2).ToString(), ":")(1).ToString()
                        ElseIf SplitArray_Status_Array.Count = 4 Then
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).LOC_Release_Office_Number = Split(Split_Array(2).ToString(), ":")(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).LOC_Code_List_Qualifier = Split(Split_Array(2).ToString(), ":")(1).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).LOC_Warehouse_Code = Split(Split_Array(2).ToString(), ":").Last.ToString()
                        Else
                            Throw New NotImplementedException
                        End If

                    Case "DTM"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).DTM_Date_Time_Qualifier = Split(Split_Array(1).ToString(), ":")(0).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).DTM_Date_Time = Split(Split_Array(1).ToString(), ":")(1).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).DTM_Date_Time_Format_Qualifier = Split(Split_Array(1).ToString(), ":")(2).ToString()

                    Case "GIS"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).GIS_Processing_Indicator = Split_Array.Last.ToString()

                    Case "FTX"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).FTX_Text_Subject_Qualifier = Split_Array(1).ToString()

                        ' One component is stored as it is. Two are joined with a space, so
                        ' "PART1:PART2" becomes "PART1 PART2". Three or more throw.
                        If Split(Split_Array.Last.ToString(), ":").Count = 1 Then
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).FTX_Text_Subject_Text = Split(Split_Array.Last.ToString(), ":")(0).ToString()
                        ElseIf Split(Split_Array.Last.ToString(), ":").Count = 2 Then
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).FTX_Text_Subject_Text = Split(Split_Array.Last.ToString(), ":")(0).ToString() & " " & Split(Split_Array.Last.ToString(), ":")(1).ToString()
                        Else
                            Throw New NotImplementedException
                        End If

                    Case "EQD"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).EQD_Equipment_Qualifier = Split_Array(1).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).EQD_Equipment_ID = Split_Array.Last.ToString

                    Case "ERP"

                        Dim SplitArray_Array() As String = Split(Split_Array(1).ToString(), ":")

                        ' Two components map to the message and the sub-item.
                        If SplitArray_Array.Count = 2 Then
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).ERP_Message = SplitArray_Array(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).ERP_Message_Sub_Item = SplitArray_Array(1).ToString()
                        ElseIf SplitArray_Array.Count = 3 Then
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).ERP_Message = SplitArray_Array(0).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).ERP_Message_Sub_Item = SplitArray_Array(1).ToString()
                            Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).ERP_Message_Item_Number = SplitArray_Array(2).ToString()
                        Else
                            Throw New NotImplementedException
                        End If

                    Case "ERC"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).ERC_Error = Split_Array.Last.ToString()

                    Case "RFF"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).RFF_Reference_Number = Split(Split_Array(1).ToString(), ":").Last.ToString()
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).RFF_Reference_Qualifier = Split(Split_Array(1).ToString(), ":")(0).ToString()

                    Case "UNT"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).UNT_Number_Segments = Split_Array(1).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Body(Parsed_ACI_RNS_D96A_Structure_Body.Length - 1).UNT_Message_Reference_Number = Split_Array(2).ToString()

                    ' Head and tail values are single slots. A second UNB, UNG, UNE or UNZ in the
                    ' same file overwrites the first.
                    Case "UNE"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Tail.UNE_Number_Messages = Split_Array(1).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Tail.UNE_Functional_Group_Reference_Number = Split_Array(2).ToString()

                    Case "UNZ"
                        'Assign Split_Array data to Parsed_ACI_RNS_D96A_Structure
                        Parsed_ACI_RNS_D96A_Structure_Tail.UNZ_Interchange_Control_Count = Split_Array(1).ToString()
                        Parsed_ACI_RNS_D96A_Structure_Tail.UNZ_Interchange_Control_Reference_Number = Split_Array(2).ToString()

                End Select
                'Increment Split_Index counter variable by 1
                Split_Index += 1
            End While
            'Increment Array_index counter variable by 1
            Array_index += 1
        End While


        ' Every RNS element is wrapped in a single xml root so that the output is one document.
        Parse_ACI_RNS_96A = "<?xml version=" & """" & "1.0" & """" & " encoding=" & """" & "UTF-8" & """" & " standalone=" & """" & "yes" & """" & "?><xml>"

        ' The parsed file becomes one RNS element per UNH message. The single head and tail are
        ' copied into every one of them, so a file with three messages gives three RNS elements
        ' that repeat the same UNB, UNG, UNE and UNZ values. If the file has no UNH, the body
        ' array stays Nothing and this line throws. The caller catches that and returns an empty
        ' string.
        For Array_index = 0 To Parsed_ACI_RNS_D96A_Structure_Body.Length - 1
            Parse_ACI_RNS_96A &= convert_D96A_Structure_To_XML(Parsed_ACI_RNS_D96A_Structure_Head, Parsed_ACI_RNS_D96A_Structure_Body(Array_index), Parsed_ACI_RNS_D96A_Structure_Tail)
        Next

        Parse_ACI_RNS_96A = Parse_ACI_RNS_96A.ToString() & "</xml>"


    End Function

    Private Shared Function convert_D96A_Structure_To_XML(ByVal structure_Head As Struc_ACI_RNS_D96A_Head, ByVal structure_Body As Struc_ACI_RNS_D96A_Body, ByVal structure_Tail As Struc_ACI_RNS_D96A_Tail) As String
        Dim i As Integer
        Dim SB_String_Builder As String = "<RNS>" & vbNewLine
        'Get object name through reflection
        Dim structure_head_field() = structure_Head.GetType.GetFields
        Dim structure_body_field() = structure_Body.GetType.GetFields
        Dim structure_tail_field() = structure_Tail.GetType.GetFields

        For i = 0 To structure_head_field.Length - 1
            'Create node name
            SB_String_Builder &= "<" & structure_head_field(i).Name.ToString & ">" & Xml_Text(structure_head_field(i).GetValue(structure_Head)) & "</" & structure_head_field(i).Name.ToString & ">" & vbNewLine
        Next

        For i = 0 To structure_body_field.Length - 1
            'Create node name
            SB_String_Builder &= "<" & structure_body_field(i).Name.ToString & ">" & Xml_Text(structure_body_field(i).GetValue(structure_Body)) & "</" & structure_body_field(i).Name.ToString & ">" & vbNewLine
        Next

        For i = 0 To structure_tail_field.Length - 1
            'Create node name
            SB_String_Builder &= "<" & structure_tail_field(i).Name.ToString & ">" & Xml_Text(structure_tail_field(i).GetValue(structure_Tail)) & "</" & structure_tail_field(i).Name.ToString & ">" & vbNewLine
        Next

        convert_D96A_Structure_To_XML = SB_String_Builder & "</RNS>"

    End Function

    ''' <summary>
    ''' Fields never assigned are Nothing, and Convert.ToString turns them into an empty string, so
    ''' they become empty elements. SecurityElement.Escape replaces &lt;, &gt;, &amp;, quotes and
    ''' apostrophes, so segment text cannot break the markup.
    ''' </summary>
    Private Shared Function Xml_Text(ByVal value As Object) As String
        Return System.Security.SecurityElement.Escape(System.Convert.ToString(value))
    End Function

    ''' <summary>
    ''' Takes any structure and writes its public fields as one RNS element. Any failure shows a
    ''' message box and returns an empty string.
    ''' </summary>
    Private Shared Function convert_D96A_Structure_To_XML(ByVal struc As Object) As String

        Try
            Dim i As Integer

            Dim SB_String_Builder As String = "<RNS>" & vbNewLine

            'Get object name through reflection
            Dim fields() = struc.GetType.GetFields

            For i = 0 To fields.Length - 1
                'Create node name
                SB_String_Builder &= "<" & fields(i).Name.ToString & ">" & Xml_Text(fields(i).GetValue(struc)) & "</" & fields(i).Name.ToString & ">" & vbNewLine
            Next

            SB_String_Builder &= "</RNS>"

            convert_D96A_Structure_To_XML = SB_String_Builder

        Catch ex As Exception
            MsgBox(ex)
            convert_D96A_Structure_To_XML = ""
        End Try

    End Function

    Private Shared Function Get_Document_Type(ByVal file_Array() As String) As File_Type

        Get_Document_Type = File_Type.ACI_RNS_96A

        ' Reads the second segment, so a file with fewer than two segments throws here. The result
        ' starts as ACI_RNS_96A and is set to the same value when the header matches.
        If file_Array(1).Split("+")(1).ToString = "CUSRES" And file_Array(1).Split("+").Last.ToString = "D:96A" Then
            Get_Document_Type = File_Type.ACI_RNS_96A
        End If

    End Function

    ''' <summary>
    ''' Removes a trailing Z only from text that ends right before these two closing tags, so the
    ''' values are no longer marked as UTC. Other elements are left unchanged.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)
        SOAP_Result = SOAP_Result.Replace("Z</databaseInsertionTime>", "</databaseInsertionTime>")
        SOAP_Result = SOAP_Result.Replace("Z</dateTime>", "</dateTime>")
    End Sub


#Region "Event Logging"

    ''' <summary>
    ''' Adds the message to the command's error text and writes a log entry with the stack trace. It
    ''' needs m_Execution_Command to exist.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
        Append_Error_Message(Source_Sub, ex.Message)
        Log_Message(Source_Sub, ex.Message, Log_Entry_Type.Error_Operational, ex.StackTrace)
    End Sub

    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Log_Entry_Type = Log_Entry_Type.Unspecified, Optional ByVal Additional_Data As String = "")
        ' Reads m_Configuration, so it relies on settings having been loaded. Entries are written
        ' only when Robust_Logging is on.
        If m_Configuration.Robust_Logging = True Then
            Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
        End If
    End Sub

    ''' <summary>
    ''' The entry is always written as Priority, whatever Entry_Type is passed.
    ''' </summary>
    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Log_Entry_Type = Log_Entry_Type.Unspecified, Optional ByVal Additional_Data As String = "")
        Logging.Write(belneDor_Core.Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Logging.Log_Entry_Item(Name, Source_Sub, Log_Entry_Type.Priority, True, Message, Additional_Data))
    End Sub

#End Region

    ''' <summary>
    ''' Every member is Shared, so the private constructor stops instances from being created.
    ''' </summary>
    Private Sub New()

    End Sub

    Private Shared Sub Write_Settings(ByVal dt As DataTable)
        Log_Message_Robust("Write_Settings", "Call_Service Value :: ", Log_Entry_Type.Execution, m_Configuration.Call_Service.ToString)

        ' if it was poll_service
        If m_Configuration.Call_Service = True Then
            ' With no rows, Max returns DBNull, and CDate then throws. The largest insertion time
            ' is converted from UTC to local time before it is compared.
            Dim Last_Record_Date As Date = belneDor_Core.Utility.Convert.UTC_To_Local_DateTime(CDate(dt.Compute("Max(databaseInsertionTime)", "")))

            Log_Message_Robust("Write_Settings", "Last_Record_Date Value ::", Log_Entry_Type.Execution, Last_Record_Date.ToString)

            ' The earlier of the latest record time and the start of this run is stored as
            ' Last_Run_Date.
            If Last_Record_Date < m_Execution_Command.This_Run_Date Then
                m_Execution_Command.This_Run_Date = Last_Record_Date
                Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Log_Entry_Type.Execution, m_Execution_Command.This_Run_Date.ToString)
            End If

            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
            Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Log_Entry_Type.Execution, m_Configuration.Last_Run_Date.ToString)

            ' A failed save is only logged. The last run date on disk then stays at its previous
            ' value.
            If Settings.Save(m_Configuration, "") = False Then
                Log_Message("Write_Settings", "Settings Save Failed.", Log_Entry_Type.Error_Operational, "")
            End If
        End If


    End Sub

#Region "Helper Functions"

    ''' <summary>
    ''' Entries are separated by new lines and formatted as "Source :: message", for example
    ''' "Execute :: message text". Error_Message must not be Nothing when this runs.
    ''' </summary>
    Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)
        With m_Execution_Command
            If .Error_Message.Length > 0 Then .Error_Message &= vbNewLine
            .Error_Message &= Error_Source & " :: " & Error_Message
        End With
    End Sub

#End Region

End Class
