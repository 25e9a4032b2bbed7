' Converts comma-separated transaction files found in the configured source folder into three XML
' documents each: one record per transaction, one per product line and one per tax line. Execute
' lists the source folder and, for each .dat or .csv file, calls Data_From_Service, which calls
' Parse_QUASAREL. Parse_QUASAREL groups the body lines into transactions that start at each TA
' line, fills the structures, and passes them to the Convert functions, which turn them into XML
' text. The source file is then moved into a Converted subfolder and the three strings are written
' to the destination folder. State is shared through m_Configuration, loaded at the start of
' Execute and cleared at its end, and m_Execution_Command, which collects error text and is
' returned to the caller.
#Region " Imports "
Imports belneDor_Core
Imports belneDor_Core.Utility
Imports belneDor_Core.Data

Imports System.Windows.Forms
Imports System.IO

#End Region

''' <summary>
''' Every member is Shared, so all state lives in the two Shared fields, and two runs in parallel
''' would share the same fields.
''' </summary>
Public Class Connector

#Region " VARIABLES & OBJECT REFERENCES "

#Region " Structures "
    ''' <summary>
    ''' Taken from the first line of the input, columns 2 to 4 counting from zero, and repeated at
    ''' the top of every transaction record.
    ''' </summary>
    Public Structure QUASAREL_File_Head
        Dim Sequence_Number As String
        Dim File_Date As String
        Dim File_Type As String
    End Structure

    ''' <summary>
    ''' Taken from the second-to-last line, columns 3 to 6. It is the second-to-last because the
    ''' text after the final line feed forms an empty last element.
    ''' </summary>
    Public Structure QUASAREL_File_Tail
        Dim Total_Num_Transactions As String
        Dim Total_Num_Records As String
        Dim HT_Total_Transaction_Amount_Sign As String
        Dim HT_Total_Transaction_Amount As String
    End Structure

    ''' <summary>
    ''' Filled by position from one TA record; Parse_QUASAREL holds the column used for each field.
    ''' </summary>
    Public Structure QUASAREL_Head
        Dim Transaction_ID As String
        Dim Card_Number As String
        Dim Invoice_Number As String
        Dim Location_ID As String
        Dim Transaction_Date_Time As String
        Dim Authorization_Code As String
        Dim Contract_ID As String
        Dim Issuer_ID As String
        Dim Carrier_ID As String
        Dim Supplier_ID As String
        Dim Reported_Carrier As String
        Dim Hand_Entered As String
        Dim Override_Card As String
        Dim Total_Discount_Amount As String
        Dim Carrier_Fee As String
        Dim Supplier_Fee As String
        Dim Settlement_ID As String
        Dim Statement_ID As String
        Dim Discount_Type As String
        Dim POS_Date As String
        Dim Currency_Code As String
        Dim Conversion_Rate As String
        Dim Location_Country As String
        Dim Billing_Country As String
        Dim Invoice_Total As String
        Dim Transaction_Type As String
        Dim Is_Credit As String
        Dim Settle_Amount As String
        Dim Transaction_System_Type As String
        Dim Card_Policy As String
        Dim Net_Total_Dollars As String
        Dim Funded_Total As String
        Dim Exclude_Flag As String
        Dim Prefer_Total As String
    End Structure

    ''' <summary>
    ''' One product line of a transaction, filled from a TL record; each one becomes a
    ''' QUASAREL_TL_Record element.
    ''' </summary>
    Public Structure QUASAREL_TL_Body
        Dim Transaction_ID As String
        Dim Line_ID As String
        Dim Product_Category As String
        Dim Quantity As String
        Dim Amount As String
        Dim Retail_Amount As String
        Dim Fuel_Type As String
        Dim Service_Type As String
        Dim Fuel_Use_Type As String
        Dim PPU As String
        Dim Retail_PPU As String
        Dim Product_Number As String
        Dim Unit_Of_Measurement As String
        Dim Discount_Amount As String
    End Structure

    ''' <summary>
    ''' One tax entry, filled from a TX record, or built with zeros when a transaction has no TX
    ''' record.
    ''' </summary>
    Public Structure QUASAREL_TX_Body
        Dim Transaction_ID As String
        Dim Transaction_Line_ID As String
        Dim Tax_Source As String
        Dim Tax_Amount As String
        Dim Gross_Net_Flag As String
        Dim Exempt_Flag As String
        Dim Tax_Rate_Type As String
        Dim Tax_Rate As String
    End Structure


    ''' <summary>
    ''' Per-transaction values gathered from TI, LL, TT and MI records. A fresh instance is made for
    ''' each transaction, so values never carry over from the previous one.
    ''' </summary>
    Public Structure QUASAREL_Tail
        Dim Unit As String
        Dim TRLR As String
        Dim DRID As String
        Dim HBRD As String
        Dim ODRD As String
        Dim LICN As String
        Dim LCST As String
        Dim DLIC As String
        Dim DLST As String
        Dim HRRD As String
        Dim PONB As String
        Dim TRIP As String
        Dim FSTI As String
        Dim CNTN As String
        Dim LSTN As String
        Dim BDAY As String
        Dim RTMP As String
        Dim NAME As String
        Dim SSEC As String
        Dim PPIN As String
        Dim SSUB As String
        Dim OINV As String
        Dim BLID As String
        Dim VEHN As String
        Dim MFFT As String
        Dim MFFU As String
        Dim Location_Type_Code As String
        Dim Location_Name As String
        Dim Location_City As String
        Dim Location_State As String
        Dim Opis_ID As String
        Dim POS_Time_Zone As String
        Dim Chain_Code As String
        Dim Total_Info_Records As String
        Dim Total_Line_Records As String
        Dim TT_Total_Transaction_Amount_Sign As String
        Dim TT_Total_transaction_Amount As String
        Dim Carrier_Name As String
    End Structure

#End Region

    ''' <summary>
    ''' Loaded by Settings.Read at the start of Execute and set to Nothing in its Finally block;
    ''' Log_Message_Robust and Write_Settings read it, so both depend on a loaded configuration.
    ''' </summary>
    Private Shared m_Configuration As Settings.Configuration_Data


    ''' <summary>
    ''' Created anew by each Execute and returned from it; Append_Error_Message adds error text to
    ''' it, and Write_Settings may move its This_Run_Date back.
    ''' </summary>
    Private Shared m_Execution_Command As Process.Execution.Execution_Command

#End Region

    ''' <summary>
    ''' Private so the class cannot be instantiated from outside.
    ''' </summary>
    Private Sub New()
    End Sub

#Region " Connector Properties "
    ''' <summary>
    ''' Also selects the log file through File_Path_And_Name_Log_File, so changing this resource
    ''' moves the log.
    ''' </summary>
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

    ''' <summary>
    ''' Builds a new Connector_Data on each read, from the four resource-backed properties plus
    ''' fixed values.
    ''' </summary>
    Public Shared ReadOnly Property Connector_Data As belneDor_Core.Scheduler.Queue.Connector_Data
        Get
            Return New Scheduler.Queue.Connector_Data(Key, Name, Description, Access_Type, False, False, Nothing, "OK", 0)
        End Get
    End Property

#End Region

#Region " Configuration "

    ''' <summary>
    ''' Returns the dialog's own result, or Abort when creating or showing the form throws, so a
    ''' failure can be told apart from Cancel.
    ''' </summary>
    Public Shared Function Display_Configuration_Dialog() As DialogResult
        Dim dlgReturn As DialogResult = Windows.Forms.DialogResult.None

        Try
            Dim objF As New Configuration
            dlgReturn = objF.ShowDialog()

        Catch ex As Exception
            dlgReturn = Windows.Forms.DialogResult.Abort
        End Try

        Return dlgReturn
    End Function
#End Region

#Region " Log Data "


    ''' <summary>
    ''' True when Logging.Clear returns any object, False when it returns Nothing.
    ''' </summary>
    Public Shared Function Clear_Log() As Boolean
        If IsNothing(Logging.Clear(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key))) = False Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Reads the same log file that Log_Message and Log_Message_Robust write to.
    ''' </summary>
    Public Shared Function View_Log() As DataTable
        Return Logging.Read(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), True)

    End Function


#End Region

#Region " Execute "

    ''' <summary>
    ''' Returns m_Execution_Command whether or not the run succeeded; any exception is logged and
    ''' its message is appended to that command's Error_Message instead of being thrown.
    ''' </summary>
    Public Shared Function Execute(ByVal Return_Data_As As Process.Execution.Execution_Return_Type) As Process.Execution.Execution_Command
        Try

            Log_Message_Robust("Execute", "Connector Execution begins.", Data.Logging.Log_Entry_Type.Information, "Return_Data_As ::  " & Return_Data_As.ToString)

            m_Execution_Command = New Process.Execution.Execution_Command(Return_Data_As, True)
            'Read configuration settings.
            Dim strError As String = ""
            m_Configuration = Settings.Read(strError)
            'Set the run date.
            m_Execution_Command.This_Run_Date = Now()
            Log_Message_Robust("Execute", "Run Date Set.", Data.Logging.Log_Entry_Type.Information, "This_Run_Date :: " & m_Execution_Command.This_Run_Date.ToString)

            Dim Read_Find As String
            Dim Write_Path As String
            Dim Date_Data(2) As String

            Read_Find = m_Configuration.Source_Folder.ToString
            Write_Path = m_Configuration.Dest_Folder.ToArray


            ' GetFiles lists only top-level files, so files already moved into the Converted
            ' subfolder are not picked up again.
            Dim Files = Directory.GetFiles(Read_Find)
            ' Pauses 30 seconds after the listing and before any file is read; files that arrive
            ' during the pause are not in Files and wait for the next run.
            System.Threading.Thread.Sleep(30000)
            ' When Call_Service is False, no file is read, moved or written; only a log entry is
            ' made.
            If m_Configuration.Call_Service Then

                For Each file_Name In Files
                    ' The second dot-separated part of the name must be exactly dat or csv. For
                    ' example, batch.dat passes, while batch.DAT and batch.v1.dat fail, and a name
                    ' with no dot is stopped by the Count check.
                    If Split(Path.GetFileName(file_Name), ".").Count > 1 AndAlso (Split(Path.GetFileName(file_Name), ".")(1) = "dat" Or Split(Path.GetFileName(file_Name), ".")(1) = "csv") Then

                        ' Yields three XML strings, or Nothing if the file could not be read. With
                        ' Nothing, the Count below throws after the move, and the Catch ends the
                        ' run for the remaining files.
                        Date_Data = Data_From_Service(file_Name.ToString)

                        Log_Message_Robust("Execute", "Returned from Data_From_Service", Data.Logging.Log_Entry_Type.Information, "File:: " & file_Name.ToString)

                        If Not Directory.Exists(m_Configuration.Source_Folder & "\Converted\") Then
                            System.IO.Directory.CreateDirectory(m_Configuration.Source_Folder & "\Converted\")

                        End If
                        ' The move happens before the XML is written. If a file of the same name
                        ' is already in Converted, File.Move throws and the Catch ends the run.
                        File.Move(file_Name, m_Configuration.Source_Folder & "\Converted\" & Path.GetFileName(file_Name))
                        ' The index picks the output name: for batch.dat, element 0 goes to
                        ' Head_batch.dat.xml, 1 (TL lines) to TX_Lines_batch.dat.xml, and 2 (tax
                        ' lines) to TX_Tax_batch.dat.xml, all in Dest_Folder.
                        For i = 0 To Date_Data.Count - 1
                            Select Case i

                                Case 0
                                    Utility.XML.Write_XML_To_Disk(m_Configuration.Dest_Folder & "\", "Head_" & Path.GetFileName(file_Name) & ".xml", Date_Data(i).ToString)

                                Case 1
                                    Utility.XML.Write_XML_To_Disk(m_Configuration.Dest_Folder & "\", "TX_Lines_" & Path.GetFileName(file_Name) & ".xml", Date_Data(i).ToString)

                                Case 2
                                    Utility.XML.Write_XML_To_Disk(m_Configuration.Dest_Folder & "\", "TX_Tax_" & Path.GetFileName(file_Name) & ".xml", Date_Data(i).ToString)
                            End Select

                        Next

                        Log_Message_Robust("Execute", "Moved File", Data.Logging.Log_Entry_Type.Information, "File:: " & file_Name.ToString)
                    Else
                        Log_Message_Robust("Execute", "File not a .dat or .csv format file", Data.Logging.Log_Entry_Type.Information, Path.GetFileName(file_Name))
                    End If
                Next


                Log_Message_Robust("Execute", "Parsed QUASAREL to XML.", Data.Logging.Log_Entry_Type.Information, "Records Returned :: NA")
            Else
                Log_Message_Robust("Execute", "Call_Service False", Data.Logging.Log_Entry_Type.Information, "")
            End If

            Log_Message_Robust("Execute", "Connector Execution ends.", Data.Logging.Log_Entry_Type.Information, "Completed at :: " & Now.ToString)

        Catch ex As Exception
            Log_Message_Error_Operational("Execute", ex)
        Finally
            ' Cleared even after an exception, so every run reads the settings afresh.
            m_Configuration = Nothing
        End Try
        Return m_Execution_Command
    End Function

#End Region

#Region "Helper FUNCTIONS"

    ''' <summary>
    ''' Takes element i of the parse result for each of the three positions; appending to an element
    ''' that starts as Nothing yields the parsed string alone. A read failure in Parse_QUASAREL,
    ''' which happens outside its own Try, lands here and makes the result Nothing.
    ''' </summary>
    Private Shared Function Data_From_Service(ByVal file_Path As String) As String()
        Dim arrReturn(2) As String

        Try

            For i = 0 To arrReturn.Count - 1
                ' Parse_QUASAREL runs once for each of the three elements, so the file is read and
                ' parsed three times and its log entries appear three times.
                arrReturn(i) = arrReturn(i) & Parse_QUASAREL(file_Path)(i)
            Next


        Catch ex As Exception
            Log_Message_Error_Operational("Data_From_Service", ex)
            arrReturn = Nothing

        End Try
        Return arrReturn
    End Function


    ''' <summary>
    ''' Builds three XML documents from one input: transaction records, TL line records and TX tax
    ''' records, each wrapped in an xml root. The first line is the file header and the
    ''' second-to-last is the file trailer; the lines between are grouped into transactions, each
    ''' group starting at a TA line. An error inside the Try is logged and parsing stops, but the
    ''' groups already converted are still returned. An input too short for header and trailer gives
    ''' three documents of &lt;xml&gt;&lt;/xml&gt;.
    ''' </summary>
    Private Shared Function Parse_QUASAREL(ByVal file As String) As String()
        Dim c As Integer
        Dim Out_Data_All As String
        ' Read outside the Try, so a missing or locked file throws to the caller.
        Out_Data_All = IO.File.ReadAllText(file)

        Dim Out_Data_Lines As String()
        ' Split on line feed only; an input that ends with a line feed leaves an empty last
        ' element, which is why the trailer is read at Count - 2.
        Out_Data_Lines = Split(Out_Data_All, vbLf)

        Dim QUASAREL_H As New QUASAREL_File_Head
        Dim TX_H As New QUASAREL_Head
        Dim TX_T As New QUASAREL_Tail
        Dim QUASAREL_T As New QUASAREL_File_Tail

        Dim arrData(2) As String

        Dim TX_Lines As String()

        Dim TL_Lines As QUASAREL_TL_Body()

        Dim Tax_Lines As QUASAREL_TX_Body()

        Dim TL_Line As String()

        Dim Lines_Remain As String()

        Dim TX_Line As String()

        Dim Line_Data As String()

        Dim Data_Value As String
        Dim Sample As String
        Sample = ""

        c = 0

        Try

            ' Columns count from zero, so column 2 is the third comma-separated value.
            QUASAREL_H.Sequence_Number = Split(Out_Data_Lines(0), ",")(2).ToString
            QUASAREL_H.File_Date = Split(Out_Data_Lines(0), ",")(3).ToString
            QUASAREL_H.File_Type = Split(Out_Data_Lines(0), ",")(4).ToString

            QUASAREL_T.Total_Num_Transactions = Split(Out_Data_Lines(Out_Data_Lines.Count - 2), ",")(3).ToString
            QUASAREL_T.Total_Num_Records = Split(Out_Data_Lines(Out_Data_Lines.Count - 2), ",")(4).ToString
            QUASAREL_T.HT_Total_Transaction_Amount_Sign = Split(Out_Data_Lines(Out_Data_Lines.Count - 2), ",")(5).ToString
            QUASAREL_T.HT_Total_Transaction_Amount = Split(Out_Data_Lines(Out_Data_Lines.Count - 2), ",")(6).ToString



            ' Body lines are indexes 1 to Count - 3, which leaves out the header, the trailer and
            ' the empty final element. Each one is rejoined with CrLf so that the Split below can
            ' use that separator.
            For c = 1 To Out_Data_Lines.Count - 3
                Sample = Sample & Out_Data_Lines(c).ToString & vbCrLf

            Next

            ' Sample ends with CrLf, so TX_Lines has an empty last element, which the loop below
            ' leaves out by stopping at Count - 2.
            TX_Lines = Split(Sample, vbCrLf)
            Dim TX_Data As String = ""
            ' Splitting an empty string gives a one-element array holding an empty string. That
            ' element 0 collects any lines before the first TA and is never parsed, because the
            ' later loop starts at 1.
            TL_Line = Split(TX_Data, ",")


            For c = 0 To TX_Lines.Count - 2
                TX_Line = Split(TX_Lines(c), ",")
                ' Only an exact uppercase TA starts a new group; every other line, including a
                ' lowercase ta, is appended to the current group.
                If Split(TX_Lines(c), ",")(0) = "TA" Then
                    ReDim Preserve TL_Line(TL_Line.Length) 'Increases the size of the array by 1 maintaining the existing values.

                    For i = 0 To TX_Line.Count - 1
                        ' Each field is written with a leading comma, so the rebuilt line starts
                        ' with a comma. For example, TA,x,y,T1 becomes ,TA,x,y,T1; after
                        ' splitting, the record type sits at index 1 and every column moves up by
                        ' one.
                        TL_Line(TL_Line.Count - 1) = TL_Line(TL_Line.Count - 1) & "," & TX_Line(i)
                    Next
                    TL_Line(TL_Line.Count - 1) = TL_Line(TL_Line.Count - 1) & vbCrLf

                Else
                    For i = 0 To TX_Line.Count - 1
                        TL_Line(TL_Line.Count - 1) = TL_Line(TL_Line.Count - 1) & "," & TX_Line(i)
                    Next
                    TL_Line(TL_Line.Count - 1) = TL_Line(TL_Line.Count - 1) & vbCrLf

                End If
            Next


            Lines_Remain = Split("", vbCrLf)
            Line_Data = Split("", ",")

            ReDim TL_Lines(0) ' must be ReDimmed first, even if to a value of 0
            ReDim Preserve TL_Lines(-1) ' to clear the array

            ReDim Tax_Lines(0) ' must be ReDimmed first, even if to a value of 0
            ReDim Preserve Tax_Lines(-1)

            ' Element 0 is skipped; each later element is one transaction, with its lines
            ' separated by CrLf.
            For c = 1 To TL_Line.Count - 1
                ' Fresh structures for each transaction stop values from the previous one from
                ' carrying over.
                TX_H = New QUASAREL_Head
                TX_T = New QUASAREL_Tail
                ReDim Preserve Lines_Remain(Lines_Remain.Length)

                Lines_Remain = Split(TL_Line(c), vbCrLf)


                ' Count - 2 skips the empty element left by the trailing CrLf of the group.
                For i = 0 To Lines_Remain.Count - 2
                    Line_Data = Split(Lines_Remain(i), ",")
                    Data_Value = Line_Data(1).ToString
                    ' Here the type is compared in upper case, unlike the TA test that formed the
                    ' groups.
                    Select Case Data_Value.ToUpper

                        Case "TA"

                            ' Index 4 is column 3 of the original line because of the leading
                            ' comma. Prefer_Total is read from index 26, and the country fields
                            ' follow it. A field not assigned from any record comes out as an
                            ' empty XML element.
                            TX_H.Transaction_ID = Line_Data(4).ToString
                            TX_H.Card_Number = Line_Data(5).ToString
                            TX_H.Invoice_Number = Line_Data(6).ToString
                            TX_H.Location_ID = Line_Data(7).ToString
                            TX_H.Transaction_Date_Time = Line_Data(8).ToString
                            TX_H.Authorization_Code = Line_Data(9).ToString
                            TX_H.Contract_ID = Line_Data(10).ToString
                            TX_H.Issuer_ID = Line_Data(11).ToString
                            TX_H.Carrier_ID = Line_Data(12).ToString
                            TX_H.Supplier_ID = Line_Data(13).ToString
                            TX_H.Reported_Carrier = Line_Data(14).ToString
                            TX_H.Hand_Entered = Line_Data(15).ToString
                            TX_H.Override_Card = Line_Data(16).ToString
                            TX_H.Total_Discount_Amount = Line_Data(17).ToString
                            TX_H.Carrier_Fee = Line_Data(18).ToString
                            TX_H.Supplier_Fee = Line_Data(19).ToString
                            TX_H.Settlement_ID = Line_Data(20).ToString
                            TX_H.Statement_ID = Line_Data(21).ToString
                            TX_H.Discount_Type = Line_Data(22).ToString
                            TX_H.POS_Date = Line_Data(23).ToString
                            TX_H.Currency_Code = Line_Data(24).ToString
                            TX_H.Conversion_Rate = Line_Data(25).ToString
                            TX_H.Prefer_Total = Line_Data(26).ToString
                            TX_H.Location_Country = Line_Data(27).ToString
                            TX_H.Billing_Country = Line_Data(28).ToString
                            TX_H.Invoice_Total = Line_Data(29).ToString
                            TX_H.Transaction_Type = Line_Data(30).ToString
                            TX_H.Is_Credit = Line_Data(31).ToString
                            TX_H.Settle_Amount = Line_Data(32).ToString
                            TX_H.Transaction_System_Type = Line_Data(33).ToString
                            TX_H.Card_Policy = Line_Data(34).ToString
                            TX_H.Net_Total_Dollars = Line_Data(35).ToString
                            TX_H.Funded_Total = Line_Data(36).ToString

                        Case "TL"

                            ' The array starts at length 0, so the first TL line grows it to one
                            ' element, and each later one adds one more.
                            ReDim Preserve TL_Lines(TL_Lines.Length) 'Increases the size of the array by 1 maintaining the existing values.
                            TL_Lines(TL_Lines.Count - 1) = New QUASAREL_TL_Body

                            TL_Lines(TL_Lines.Count - 1).Transaction_ID = Line_Data(4).ToString
                            TL_Lines(TL_Lines.Count - 1).Line_ID = Line_Data(5).ToString
                            TL_Lines(TL_Lines.Count - 1).Product_Category = Line_Data(6).ToString
                            TL_Lines(TL_Lines.Count - 1).Quantity = Line_Data(7).ToString
                            TL_Lines(TL_Lines.Count - 1).Amount = Line_Data(8).ToString
                            TL_Lines(TL_Lines.Count - 1).Retail_Amount = Line_Data(9).ToString
                            TL_Lines(TL_Lines.Count - 1).Fuel_Type = Line_Data(10).ToString
                            TL_Lines(TL_Lines.Count - 1).Service_Type = Line_Data(11).ToString
                            TL_Lines(TL_Lines.Count - 1).Fuel_Use_Type = Line_Data(12).ToString
                            TL_Lines(TL_Lines.Count - 1).PPU = Line_Data(13).ToString
                            TL_Lines(TL_Lines.Count - 1).Retail_PPU = Line_Data(14).ToString
                            TL_Lines(TL_Lines.Count - 1).Product_Number = Line_Data(15).ToString
                            TL_Lines(TL_Lines.Count - 1).Unit_Of_Measurement = Line_Data(16).ToString
                            TL_Lines(TL_Lines.Count - 1).Discount_Amount = Line_Data(17).ToString

                        Case "TX"

                            ReDim Preserve Tax_Lines(Tax_Lines.Length) 'Increases the size of the array by 1 maintaining the existing values.
                            Tax_Lines(Tax_Lines.Count - 1) = New QUASAREL_TX_Body

                            Tax_Lines(Tax_Lines.Count - 1).Transaction_ID = Line_Data(4).ToString
                            Tax_Lines(Tax_Lines.Count - 1).Transaction_Line_ID = Line_Data(5).ToString
                            Tax_Lines(Tax_Lines.Count - 1).Tax_Source = Line_Data(6).ToString
                            ' Index 7 is not read; the tax amount comes from index 8.
                            Tax_Lines(Tax_Lines.Count - 1).Tax_Amount = Line_Data(8).ToString
                            Tax_Lines(Tax_Lines.Count - 1).Gross_Net_Flag = Line_Data(9).ToString
                            Tax_Lines(Tax_Lines.Count - 1).Exempt_Flag = Line_Data(10).ToString
                            Tax_Lines(Tax_Lines.Count - 1).Tax_Rate_Type = Line_Data(11).ToString
                            Tax_Lines(Tax_Lines.Count - 1).Tax_Rate = Line_Data(12).ToString

                        Case "TI"

                            ' Each TI line carries one key at index 5 and its value at index 6. A
                            ' repeated key overwrites the earlier value, and an unknown key is
                            ' logged and the line skipped.
                            Select Case Line_Data(5).ToString.ToUpper

                                Case "UNIT"
                                    TX_T.Unit = Line_Data(6).ToString
                                Case "TRLR"
                                    TX_T.TRLR = Line_Data(6).ToString
                                Case "DRID"
                                    TX_T.DRID = Line_Data(6).ToString
                                Case "HBRD"
                                    TX_T.HBRD = Line_Data(6).ToString
                                Case "ODRD"
                                    TX_T.ODRD = Line_Data(6).ToString
                                Case "LICN"
                                    TX_T.LICN = Line_Data(6).ToString
                                Case "LCST"
                                    TX_T.LCST = Line_Data(6).ToString
                                Case "DLIC"
                                    TX_T.DLIC = Line_Data(6).ToString
                                Case "DLST"
                                    TX_T.DLST = Line_Data(6).ToString
                                Case "HRRD"
                                    TX_T.HRRD = Line_Data(6).ToString
                                Case "PONB"
                                    TX_T.PONB = Line_Data(6).ToString
                                Case "TRIP"
                                    TX_T.TRIP = Line_Data(6).ToString
                                Case "FSTI"
                                    TX_T.FSTI = Line_Data(6).ToString
                                Case "LSTN"
                                    TX_T.LSTN = Line_Data(6).ToString
                                Case "CNTN"
                                    TX_T.CNTN = Line_Data(6).ToString
                                Case "BDAY"
                                    TX_T.BDAY = Line_Data(6).ToString
                                Case "RTMP"
                                    TX_T.RTMP = Line_Data(6).ToString
                                Case "NAME"
                                    TX_T.NAME = Line_Data(6).ToString
                                Case "SSEC"
                                    TX_T.SSEC = Line_Data(6).ToString
                                Case "PPIN"
                                    TX_T.PPIN = Line_Data(6).ToString
                                Case "SSUB"
                                    TX_T.SSUB = Line_Data(6).ToString
                                Case "OINV"
                                    TX_T.OINV = Line_Data(6).ToString
                                Case "BLID"
                                    TX_T.BLID = Line_Data(6).ToString
                                Case "VEHN"
                                    TX_T.VEHN = Line_Data(6).ToString
                                Case "MFFT"
                                    TX_T.MFFT = Line_Data(6).ToString
                                Case "MFFU"
                                    TX_T.MFFU = Line_Data(6).ToString

                                Case Else
                                    Log_Message("Parse_QUASAREL", "Missing Select Case Element in TI", Data.Logging.Log_Entry_Type.Error)
                            End Select

                        Case "LL"

                            ' Index 9 is not read.
                            TX_T.Location_Type_Code = Line_Data(5).ToString
                            TX_T.Location_Name = Line_Data(6).ToString
                            TX_T.Location_City = Line_Data(7).ToString
                            TX_T.Location_State = Line_Data(8).ToString
                            TX_T.Opis_ID = Line_Data(10).ToString()
                            TX_T.POS_Time_Zone = Line_Data(11).ToString()
                            TX_T.Chain_Code = Line_Data(12).ToString()


                        Case "TT"

                            TX_T.Total_Info_Records = Line_Data(4).ToString()
                            TX_T.Total_Line_Records = Line_Data(5).ToString()
                            TX_T.TT_Total_Transaction_Amount_Sign = Line_Data(6).ToString()
                            TX_T.TT_Total_transaction_Amount = Line_Data(7).ToString()

                        Case "MI"

                            TX_T.Carrier_Name = Line_Data(5).ToString()


                        ' An unknown record type is logged and skipped without stopping the parse.
                        Case Else
                            Log_Message("Parse_QUASAREL", "Missing Element in Select Options ", Data.Logging.Log_Entry_Type.Error)

                    End Select
                Next

                ' A transaction without TX lines gets one tax row tied to its last TL line, with
                ' every other field set to 0, stored as the string "0". A transaction with no TL
                ' lines makes Last throw, and the outer Catch ends parsing at that transaction.
                If Tax_Lines.Length = 0 Then 'Increases the size of the array by1 maintaining the existing values.

                    ReDim Preserve Tax_Lines(0)

                    Tax_Lines(Tax_Lines.Count - 1) = New QUASAREL_TX_Body

                    Tax_Lines(Tax_Lines.Count - 1).Transaction_ID = TL_Lines.Last.Transaction_ID
                    Tax_Lines(Tax_Lines.Count - 1).Transaction_Line_ID = TL_Lines.Last.Line_ID
                    Tax_Lines(Tax_Lines.Count - 1).Tax_Source = 0
                    Tax_Lines(Tax_Lines.Count - 1).Tax_Amount = 0
                    Tax_Lines(Tax_Lines.Count - 1).Gross_Net_Flag = 0
                    Tax_Lines(Tax_Lines.Count - 1).Exempt_Flag = 0
                    Tax_Lines(Tax_Lines.Count - 1).Tax_Rate_Type = 0
                    Tax_Lines(Tax_Lines.Count - 1).Tax_Rate = 0

                End If

                ' The file header and trailer values are repeated in every QUASAREL_Record.
                arrData(0) = arrData(0) & Convert_TA_Head_Set_To_XML(QUASAREL_H, TX_H, TX_T, QUASAREL_T)

                ' Each TL and TX line becomes its own record in documents 1 and 2; the link back
                ' to its transaction is the Transaction_ID field.
                For i = 0 To TL_Lines.Count - 1
                    arrData(1) = arrData(1) & Convert_TL_Set_To_XML(TL_Lines(i))
                Next

                For i = 0 To Tax_Lines.Count - 1
                    arrData(2) = arrData(2) & Convert_TX_Set_To_XML(Tax_Lines(i))
                Next
                ' Setting the array to Nothing and then using ReDim Preserve to -1 yields a fresh
                ' empty array for the next transaction.
                TL_Lines = Nothing
                ReDim Preserve TL_Lines(-1) ' to clear the array
                Tax_Lines = Nothing
                ReDim Preserve Tax_Lines(-1)
            Next

        Catch ex As Exception
            Log_Message_Error_Operational("Parse_QUASAREL", ex)
        End Try

        ' Runs after the Try, so the root element is added even when parsing failed part way.
        For c = 0 To arrData.Count - 1
            arrData(c) = "<xml>" & arrData(c) & "</xml>"

        Next


        Return arrData

    End Function

    ''' <summary>
    ''' Writes one QUASAREL_Record with a child element for each public field of the four
    ''' structures, in the order file head, transaction head, transaction tail, file tail.
    ''' </summary>
    Private Shared Function Convert_TA_Head_Set_To_XML(ByVal file_Head As QUASAREL_File_Head, ByVal tX_Head As QUASAREL_Head, ByVal tX_Tail As QUASAREL_Tail, ByVal file_Tail As QUASAREL_File_Tail) As String

        Dim xmlData As String = "<QUASAREL_Record>" & vbCrLf
        Dim i As Integer
        ' The four structures are flattened into one QUASAREL_Record, so their field names become
        ' sibling elements and must stay distinct; the HT_ and TT_ prefixes keep the two total
        ' amounts apart. Renaming a structure field renames the element the gateway reads.
        Dim quasaRelHeadFields() As System.Reflection.FieldInfo = file_Head.GetType().GetFields()
        Dim tXHeadFields() As System.Reflection.FieldInfo = tX_Head.GetType().GetFields()
        Dim tXTailFields() As System.Reflection.FieldInfo = tX_Tail.GetType().GetFields()
        Dim quasaRelTailFields() As System.Reflection.FieldInfo = file_Tail.GetType().GetFields()

        'This object is defined specifically for this structure - Transaction
        For i = 0 To quasaRelHeadFields.Length - 1
            ' SecurityElement.Escape replaces &, <, >, quote and apostrophe in the value. An unset
            ' field is Nothing, which the & operator treats as empty, so it gives an empty
            ' element.
            xmlData &= "<" & quasaRelHeadFields(i).Name.ToString & ">" & System.Security.SecurityElement.Escape(CStr(quasaRelHeadFields(i).GetValue(file_Head))) & "</" & quasaRelHeadFields(i).Name.ToString & ">" & vbCrLf
        Next i
        For i = 0 To tXHeadFields.Length - 1
            xmlData &= "<" & tXHeadFields(i).Name.ToString & ">" & System.Security.SecurityElement.Escape(CStr(tXHeadFields(i).GetValue(tX_Head))) & "</" & tXHeadFields(i).Name.ToString & ">" & vbCrLf
        Next i
        For i = 0 To tXTailFields.Length - 1
            xmlData &= "<" & tXTailFields(i).Name.ToString & ">" & System.Security.SecurityElement.Escape(CStr(tXTailFields(i).GetValue(tX_Tail))) & "</" & tXTailFields(i).Name.ToString & ">" & vbCrLf
        Next i
        For i = 0 To quasaRelTailFields.Length - 1
            xmlData &= "<" & quasaRelTailFields(i).Name.ToString & ">" & System.Security.SecurityElement.Escape(CStr(quasaRelTailFields(i).GetValue(file_Tail))) & "</" & quasaRelTailFields(i).Name.ToString & ">" & vbCrLf
        Next i

        xmlData &= "</QUASAREL_Record>"

        Return xmlData

    End Function

    ''' <summary>
    ''' Same pattern as Convert_TA_Head_Set_To_XML, applied to one TL line. Element names are the
    ''' field names of QUASAREL_TL_Body, so renaming a field renames the output element.
    ''' </summary>
    Private Shared Function Convert_TL_Set_To_XML(ByVal tl_Body As QUASAREL_TL_Body) As String

        Dim xmlData As String = "<QUASAREL_TL_Record>" & vbCrLf
        Dim i As Integer
        Dim fields() As System.Reflection.FieldInfo = tl_Body.GetType().GetFields()

        'This object is defined specifically for this structure - Transaction
        For i = 0 To fields.Length - 1
            xmlData &= "<" & fields(i).Name.ToString & ">" & System.Security.SecurityElement.Escape(CStr(fields(i).GetValue(tl_Body))) & "</" & fields(i).Name.ToString & ">" & vbCrLf
        Next i
        xmlData &= "</QUASAREL_TL_Record>"

        Return xmlData

    End Function
    ''' <summary>
    ''' Same pattern for one tax row, wrapped in QUASAREL_TX_Record.
    ''' </summary>
    Private Shared Function Convert_TX_Set_To_XML(ByVal tax_Body As QUASAREL_TX_Body) As String

        Dim xmlData As String = "<QUASAREL_TX_Record>" & vbCrLf
        Dim i As Integer
        Dim fields() As System.Reflection.FieldInfo = tax_Body.GetType().GetFields()

        'This object is defined specifically for this structure - Transaction
        For i = 0 To fields.Length - 1
            xmlData &= "<" & fields(i).Name.ToString & ">" & System.Security.SecurityElement.Escape(CStr(fields(i).GetValue(tax_Body))) & "</" & fields(i).Name.ToString & ">" & vbCrLf
        Next i
        xmlData &= "</QUASAREL_TX_Record>"

        Return xmlData

    End Function

    ''' <summary>
    ''' Removes a Z directly before the closing databaseInsertionTime and dateTime tags, so a value
    ''' such as 10:00:00Z becomes 10:00:00 and no longer carries the UTC marker. The caller's string
    ''' is changed in place through ByRef.
    ''' </summary>
    Private Shared Sub Clean_Up_UCT_Date_Issue(ByRef SOAP_Result As String)

        SOAP_Result = SOAP_Result.Replace("Z<" & "/databaseInsertionTime>", "<" & "/databaseInsertionTime>")
        SOAP_Result = SOAP_Result.Replace("Z<" & "/dateTime>", "<" & "/dateTime>")

    End Sub

    ''' <summary>
    ''' Records the error in two places: the message on the returned Execution_Command, and the
    ''' message with its stack trace in the log.
    ''' </summary>
    Private Shared Sub Log_Message_Error_Operational(ByVal Source_Sub As String, ByRef ex As Exception)
        Append_Error_Message(Source_Sub, ex.Message)

        Log_Message(Source_Sub, ex.Message, Data.Logging.Log_Entry_Type.Error, ex.StackTrace)

    End Sub

    ''' <summary>
    ''' Writes only when the loaded configuration has Robust_Logging set; it is used for progress
    ''' entries.
    ''' </summary>
    Private Shared Sub Log_Message_Robust(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Data.Logging.Log_Entry_Type = Nothing, Optional ByVal Additional_Data As String = "")

        If m_Configuration.Robust_Logging Then
            Logging.Write(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Logging.Log_Entry_Item(Name, Source_Sub, Entry_Type, False, Message, Additional_Data))
        End If

    End Sub


    ''' <summary>
    ''' Writes whether or not Robust_Logging is set, so errors reach the log even when progress
    ''' logging is off.
    ''' </summary>
    Private Shared Sub Log_Message(ByVal Source_Sub As String, ByVal Message As String, Optional ByVal Entry_Type As Data.Logging.Log_Entry_Type = Nothing, Optional ByVal Additional_Data As String = "")
        Logging.Write(Utility.Configuration.Connectors.File_Path_And_Name_Log_File(Key), New Logging.Log_Entry_Item(Name, Source_Sub, Data.Logging.Log_Entry_Type.Critical, True, Message, Additional_Data))

    End Sub

    ''' <summary>
    ''' Finds the newest databaseInsertionTime in dt, converts it from UTC to local time, and saves
    ''' the earlier of that time and This_Run_Date as Last_Run_Date. For example, with a run time of
    ''' 10:00 and a newest record at 09:30 local, 09:30 is saved; with 10:15, 10:00 stays. An empty
    ''' table makes Compute return DBNull, which CDate cannot convert.
    ''' </summary>
    Private Shared Sub Write_Settings(ByVal dt As DataTable)

        Log_Message_Robust("Write_Settings", "Call_Service Value :: ", Data.Logging.Log_Entry_Type.Information, m_Configuration.Call_Service.ToString)

        If m_Configuration.Call_Service Then

            Dim Last_Record_Date As DateTime = Utility.Convert.UTC_To_Local_DateTime(CDate(dt.Compute("Max(databaseInsertionTime)", "")))
            Log_Message_Robust("Write_Settings", "Last_Record_Date Value ::", Data.Logging.Log_Entry_Type.Information, Last_Record_Date.ToString)

            'Check the Last_Record_Date and compare to the m_Execution_Command.This_Run_Date
            'If the Last_Record_Date is older than the m_Execution_Command.This_Run_Date:- Change the value for m_Execution_Command.This_Run_Date to the older date.
            If Last_Record_Date < m_Execution_Command.This_Run_Date Then
                m_Execution_Command.This_Run_Date = Last_Record_Date
                Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Data.Logging.Log_Entry_Type.Information, m_Execution_Command.This_Run_Date.ToString)
            End If


            'Take the Execution_Command.This_Run_Date value and copy into the configuration Last_Run_Date. 
            m_Configuration.Last_Run_Date = m_Execution_Command.This_Run_Date
            Log_Message_Robust("Write_Settings", "Set Next Run Date Value :: ", Data.Logging.Log_Entry_Type.Information, m_Configuration.Last_Run_Date.ToString)

            Dim strError As String = ""
            'Save the configuration to file - With the Last_Run_Date and Next_Run_Date.
            If Not Settings.Save(m_Configuration, strError) Then Log_Message("Write_Settings", "Settings Save Failed.", Data.Logging.Log_Entry_Type.Error)

        End If

    End Sub


    'Does not change the target's prior message.
    Private Shared Sub Append_Error_Message(ByVal Error_Source As String, ByVal Error_Message As String)

        ' Joins entries as Source :: message, one per line; after two errors the text reads
        ' Execute :: first, then a line break, then Parse_QUASAREL :: second.
        With m_Execution_Command
            'pre-pends a line break.
            If .Error_Message.Length > 0 Then .Error_Message &= vbCrLf

            .Error_Message &= Error_Source & " :: " & Error_Message

        End With

    End Sub
#End Region

End Class
