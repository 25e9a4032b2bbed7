' Supplies single-value converters for date formats, UTC and local time, temperature, volume,
' speed, true/false text and GPS coordinates, plus lookup tables that pair each conversion or
' data-type code with a display title. Data_Field_Transformation ties them together. It reads
' per-field definitions from XML, drops excluded columns and fills blank non-nullable values with
' defaults. It then walks every row and applies to each field the converter that its numeric
' Conversion code selects. Afterwards it appends a definition for any data column the XML did not
' describe and writes the updated XML back through its ByRef parameter. Both table-processing
' methods report failure as a returned message string, empty on success, instead of throwing.
Namespace Utility
    ''' <summary>
    ''' Declares no fields, so nothing is shared between calls. The table builders return a new
    ''' DataTable each time, and the converters work only on their arguments.
    ''' </summary>
    Public Class Convert
#Region "Enumerations"
        ''' <summary>
        ''' Codes are stored as Byte, so they must stay within 0 to 255, and they are grouped in
        ''' tens by family with gaps between. Data_Field_Transformation compares a definition's
        ''' Conversion value against CByte of these members, so renumbering a member changes which
        ''' stored code selects it.
        ''' </summary>
        Public Enum Conversion_Type As Byte
            None = 0
            'Date Functions
            Date_Formatted_yyyy_MM_dd = 1
            DateTime_Formatted_yyyy_MM_dd_HH_mm_ss = 2
            DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff = 3
            DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff = 4
            DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt = 5
            UTC_To_Local_DateTime = 10
            UTC_To_Local_DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff = 11
            UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss = 12
            UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff = 13
            UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt = 14
            Local_DateTime_To_UTC = 15
            Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff = 16
            Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss = 17
            Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss_fff = 18
            Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt = 19
            UTC_To_Local_DateTime_Formatted_yyyy_MM_dd = 20
            Local_DateTime_To_UTC_Formatted_yyyy_MM_dd = 25
            'Numeric Functions
            Temperature_Celsius_To_Fahrenheit = 30
            ''' <summary>
            ''' The temperature and volume codes take numeric input and return Double.
            ''' Data_Field_Transformation applies them only when IsNumeric accepts the cell.
            ''' </summary>
            Temperature_Fahrenheit_To_Celsius = 31
            Volume_Litres_To_US_Gallons = 40
            Volume_US_Gallons_To_Litres = 41
            Volume_Litres_To_Imperial_Gallons = 42
            Volume_Imperial_Gallons_To_Litres = 43
            'Boolean Functions
            True_False_To_Numeric_1_0 = 50
            ''' <summary>
            ''' Both boolean codes need text that Boolean.TryParse accepts;
            ''' Data_Field_Transformation leaves any other text unchanged.
            ''' </summary>
            True_False_To_String_T_F = 51
            'Speed Functions
            Speed_KPH_To_MPH = 60
            ''' <summary>
            ''' These codes call KPH_To_MPH and MPH_To_KPH, whose names differ from the member
            ''' names, so search for those when tracing the speed path.
            ''' </summary>
            Speed_MPH_To_KPH = 61
            'GPS Coordinate Functions
            GPS_Latitude_Decimal_To_DMSC = 70
            ''' <summary>
            ''' The decimal-to-DMSC codes produce eight characters: three degree digits, two minute
            ''' digits, two second digits and a hemisphere letter, e.g. 0513000S. The DMSC-to-degree
            ''' codes read that same layout back.
            ''' </summary>
            GPS_Longitude_Decimal_To_DMSC = 71
            GPS_Latitude_DMSC_To_Degrees = 72
            GPS_Longitude_DMSC_To_Degrees = 73
        End Enum

        ''' <summary>
        ''' Describes the kind of value a field holds. Within this class it feeds only the list
        ''' built by Conversions_Data_Types and is not consulted by any conversion.
        ''' </summary>
        Public Enum Conversion_Data_Types As Byte
            None = 0
            Is_String = 1
            Is_Numeric_Integer = 10
            Is_Numeric_Decimal = 11
            Is_Date = 20
            Is_Boolean = 30
        End Enum
#End Region

#Region "Public Functions"
        ''' <summary>
        ''' Builds a two-column lookup of Value and Title for the data-type codes, with each code
        ''' stored as text, e.g. "10" for Numeric (Integer). None is left out, unlike the
        ''' Conversions list.
        ''' </summary>
        Public Shared Function Conversions_Data_Types() As DataTable
            Dim dt As New DataTable("Conversions_Data_Types")
            With dt
                .Columns.Add("Value", GetType(String))
                .Columns.Add("Title", GetType(String))
                .Rows.Add(CByte(Conversion_Data_Types.Is_String).ToString, "String")
                .Rows.Add(CByte(Conversion_Data_Types.Is_Numeric_Integer).ToString, "Numeric (Integer)")
                .Rows.Add(CByte(Conversion_Data_Types.Is_Numeric_Decimal).ToString, "Numeric (Decimal)")
                .Rows.Add(CByte(Conversion_Data_Types.Is_Date).ToString, "Date and/or Time")
                .Rows.Add(CByte(Conversion_Data_Types.Is_Boolean).ToString, "Boolean (True/False)")
                ' AcceptChanges marks every row Unchanged, so a caller that asks for added rows
                ' through GetChanges gets nothing back.
                .AcceptChanges()
            End With
            Return dt
        End Function

        ''' <summary>
        ''' Builds the same Value/Title lookup for every Conversion_Type member, including None,
        ''' with the byte code as text, e.g. "30" for Celsius to Fahrenheit. A new enum member needs
        ''' a row here as well as its own filter block in Data_Field_Transformation.
        ''' </summary>
        Public Shared Function Conversions() As DataTable
            Dim dt As New DataTable("Conversions")
            With dt
                .Columns.Add("Value", GetType(String))
                .Columns.Add("Title", GetType(String))
                .Rows.Add(CByte(Conversion_Type.None).ToString, "[None]")
                .Rows.Add(CByte(Conversion_Type.Date_Formatted_yyyy_MM_dd).ToString, "Date (Format: yyyy-MM-dd)")
                .Rows.Add(CByte(Conversion_Type.DateTime_Formatted_yyyy_MM_dd_HH_mm_ss).ToString, "Date/Time (Format: yyyy-MM-dd HH:mm:ss)")
                .Rows.Add(CByte(Conversion_Type.DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff).ToString, "Date/Time (Format: yyyy-MM-dd HH:mm:ss.fff)")
                .Rows.Add(CByte(Conversion_Type.DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff).ToString, "Date/Time (Format: yyyy-MM-ddTHH:mm:ss.fff)")
                .Rows.Add(CByte(Conversion_Type.DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt).ToString, "Date/Time (Format: yyyy-MM-dd hh:mm:ss.fff tt)")

                ' Rows are in display order, not code order. Code 20 is listed before code 10, and
                ' code 25 comes second in the local-to-UTC group.
                .Rows.Add(CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_dd).ToString, "UTC To Local Date (Format: yyyy-MM-dd)")
                .Rows.Add(CByte(Conversion_Type.UTC_To_Local_DateTime).ToString, "UTC To Local Date/Time (Format System Specified)")
                .Rows.Add(CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss).ToString, "UTC To Local Date/Time (Format: yyyy-MM-dd HH:mm:ss)")
                .Rows.Add(CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff).ToString, "UTC To Local Date/Time (Format: yyyy-MM-dd HH:mm:ss.fff)")
                .Rows.Add(CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff).ToString, "UTC To Local Date/Time (Format: yyyy-MM-ddTHH:mm:ss.fff)")
                .Rows.Add(CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt).ToString, "UTC To Local Date/Time (Format: yyyy-MM-dd hh:mm:ss.fff tt)")

                .Rows.Add(CByte(Conversion_Type.Local_DateTime_To_UTC).ToString, "Local Date/Time To UTC (Format System Specified)")
                .Rows.Add(CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_dd).ToString, "Local Date/Time To UTC Date (Format: yyyy-MM-dd)")
                .Rows.Add(CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss).ToString, "Local Date/Time To UTC (Format: yyyy-MM-dd HH:mm:ss)")
                .Rows.Add(CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss_fff).ToString, "Local Date/Time To UTC (Format: yyyy-MM-dd HH:mm:ss.fff)")
                .Rows.Add(CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff).ToString, "Local Date/Time To UTC (Format: yyyy-MM-ddTHH:mm:ss.fff)")
                .Rows.Add(CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt).ToString, "Local Date/Time To UTC (Format: yyyy-MM-dd hh:mm:ss.fff tt)")

                .Rows.Add(CByte(Conversion_Type.Temperature_Celsius_To_Fahrenheit).ToString, "Temperature: Celsius To Fahrenheit")
                .Rows.Add(CByte(Conversion_Type.Temperature_Fahrenheit_To_Celsius).ToString, "Temperature: Fahrenheit To Celsius")

                .Rows.Add(CByte(Conversion_Type.Volume_Litres_To_US_Gallons).ToString, "Volume: Litres To US Gallons")
                .Rows.Add(CByte(Conversion_Type.Volume_US_Gallons_To_Litres).ToString, "Volume: US Gallons To Litres")
                .Rows.Add(CByte(Conversion_Type.Volume_Litres_To_Imperial_Gallons).ToString, "Volume: Litres To Imperial Gallons")
                .Rows.Add(CByte(Conversion_Type.Volume_Imperial_Gallons_To_Litres).ToString, "Volume: Imperial Gallons To Litres")

                .Rows.Add(CByte(Conversion_Type.True_False_To_Numeric_1_0).ToString, "True/False To 1/0")
                .Rows.Add(CByte(Conversion_Type.True_False_To_String_T_F).ToString, "True/False To T/F")

                .Rows.Add(CByte(Conversion_Type.Speed_KPH_To_MPH).ToString, "Speed: KPH To MPH")
                .Rows.Add(CByte(Conversion_Type.Speed_MPH_To_KPH).ToString, "Speed: MPH To KPH")

                .Rows.Add(CByte(Conversion_Type.GPS_Latitude_Decimal_To_DMSC).ToString, "GPS: Latitude Decimal To Degrees/Minutes/Seconds/Compass Point")
                .Rows.Add(CByte(Conversion_Type.GPS_Longitude_Decimal_To_DMSC).ToString, "GPS: Longitude Decimal To Degrees/Minutes/Seconds/Compass Point")
                .Rows.Add(CByte(Conversion_Type.GPS_Latitude_DMSC_To_Degrees).ToString, "GPS: Latitude Degrees/Minutes/Seconds/Compass Point To Decimal")
                .Rows.Add(CByte(Conversion_Type.GPS_Longitude_DMSC_To_Degrees).ToString, "GPS: Longitude Degrees/Minutes/Seconds/Compass Point To Decimal")

                ' Accepting leaves the table with no pending changes, matching the data-type list.
                .AcceptChanges()
            End With
            Return dt
        End Function

        ''' <summary>
        ''' Transforms data in place according to Field_Definition_XML and returns an empty string
        ''' on success, or a message prefixed with the method name. Both parameters are ByRef: the
        ''' table's columns and values change, and the XML string is replaced when data has columns
        ''' the definitions lack. The steps run in a fixed order: remove, default, convert, then
        ''' extend definitions. So a default filled in the second step is converted in the third.
        ''' </summary>
        Public Shared Function Data_Field_Transformation(ByRef Field_Definition_XML As String, ByRef data As DataTable) As String
            Dim err As String = ""
            Try
                'Load Field Definitions
                Dim dtFields As DataTable = XML.Create_Data_Table_From_XML_String(Field_Definition_XML, "Field")
                Dim dv As New DataView(dtFields)

                'Remove Any Columns Not Included
                dv.RowFilter = "Include='false'"
                ' A definition naming a column that data lacks is skipped. Removal changes only
                ' data's columns, not dtFields, so the view being iterated is not disturbed.
                For Each dr As DataRowView In dv
                    Dim field As String = dr("Field_Name").ToString
                    If data.Columns.Contains(field) Then
                        data.Columns.Remove(field)
                    End If
                Next

                'Determine Default Values For Any Non-Nullable Column If Value Is Null
                dv.RowFilter = "Include='true' AND Nullable='false'"
                ' Defaults apply only to fields that are included and not nullable; blank values
                ' in all other columns stay blank.
                For Each dr As DataRowView In dv
                    Dim field As String = dr("Field_Name").ToString
                    If data.Columns.Contains(field) Then
                        For Each row As DataRow In data.Rows
                            ' DBNull converts to an empty string, so this test catches nulls as
                            ' well as empty and whitespace-only text.
                            If row(field).ToString.Trim.Length = 0 Then
                                'Set Default If Null
                                If dr("Default_If_Blank").ToString = "Now()" Then
                                    ' The literal text Now() in Default_If_Blank is a marker for
                                    ' the current local date and time. The cell receives a Date
                                    ' value, not that text.
                                    row(field) = Now()
                                ElseIf dr("Default_If_Blank").ToString.Trim.Length > 0 Then
                                    ' Any other non-blank default is stored as text, and a blank
                                    ' default leaves the cell as it was. If a typed column cannot
                                    ' hold that text, the assignment throws and the Catch ends the
                                    ' whole method.
                                    row(field) = dr("Default_If_Blank").ToString
                                End If
                            End If
                        Next
                    End If
                Next

                'Convert Values
                For Each row As DataRow In data.Rows
                    'Remove Trailing Z From UTC Date/Time

                    'Perform Date/Time And Numeric Conversions Depending On Field Definitions

                    'Dates
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Date_Formatted_yyyy_MM_dd)
                    ' Every block below resets the filter for the current row and one conversion
                    ' code, so only included, non-nullable fields are converted. Each definition
                    ' has a single Conversion value, so at most one block touches a given field in
                    ' a row. Example: a blank field with Default_If_Blank Now() and Conversion 1
                    ' first receives the current time and is then formatted here as a date.
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) Then
                                Dim DateValue As String = row(field).ToString()
                                ' Trim with 'Z' strips every Z from both ends, so
                                ' 2021-03-04T05:06:07Z becomes 2021-03-04T05:06:07 before IsDate
                                ' checks it. Only the five plain formatting blocks strip the Z.
                                If DateValue.EndsWith("Z") Then DateValue = DateValue.Trim(CType("Z", Char))
                                ' Cells that do not parse as a date are left unchanged and raise
                                ' no error.
                                If IsDate(DateValue) Then
                                    ' The string argument is converted to Date implicitly when it
                                    ' is passed, and the formatted text replaces the cell value.
                                    row(field) = Date_Formatted_yyyy_MM_dd(DateValue)
                                End If
                            End If
                        Next
                    End If

                    'Date/Times
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.DateTime_Formatted_yyyy_MM_dd_HH_mm_ss)
                    ' The blocks for codes 2 to 5 repeat the code-1 pattern and differ only in the
                    ' formatter they call.
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) Then
                                Dim DateValue As String = row(field).ToString
                                If DateValue.EndsWith("Z") Then DateValue = DateValue.Trim(CType("Z", Char))
                                If IsDate(DateValue) Then
                                    row(field) = DateTime_Formatted_yyyy_MM_dd_HH_mm_ss(DateValue)
                                End If
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) Then
                                Dim DateValue As String = row(field).ToString
                                If DateValue.EndsWith("Z") Then DateValue = DateValue.Trim(CType("Z", Char))
                                If IsDate(DateValue) Then
                                    row(field) = DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff(DateValue)
                                End If
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) Then
                                Dim DateValue As String = row(field).ToString
                                If DateValue.EndsWith("Z") Then DateValue = DateValue.Trim(CType("Z", Char))
                                If IsDate(DateValue) Then
                                    row(field) = DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff(DateValue)
                                End If
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) Then
                                Dim DateValue As String = row(field).ToString
                                If DateValue.EndsWith("Z") Then DateValue = DateValue.Trim(CType("Z", Char))
                                If IsDate(DateValue) Then
                                    row(field) = DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt(DateValue)
                                End If
                            End If
                        Next
                    End If

                    'UTC To Local
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.UTC_To_Local_DateTime)
                    ' The UTC-to-local and local-to-UTC blocks test the raw cell with IsDate and
                    ' pass it on without stripping a trailing Z. ToLocalTime treats a Date whose
                    ' Kind is Unspecified as UTC, so a value parsed without a zone is shifted by
                    ' the local zone's offset for that moment. Code 10 stores a Date, while the
                    ' other codes in this group store formatted text.
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = UTC_To_Local_DateTime(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_dd)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = UTC_To_Local_DateTime_Formatted_yyyy_MM_dd(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = UTC_To_Local_DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt(row(field))
                            End If
                        Next
                    End If

                    'Local to UTC
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Local_DateTime_To_UTC)
                    ' ToUniversalTime treats an Unspecified Date as local time, so these blocks
                    ' shift in the opposite direction. Code 15 stores a Date and the other codes
                    ' store text.
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = Local_DateTime_To_UTC(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_dd)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = Local_DateTime_To_UTC_Formatted_yyyy_MM_dd(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss_fff)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss_fff(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsDate(row(field)) Then
                                row(field) = Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt(row(field))
                            End If
                        Next
                    End If

                    'Temperatures
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Temperature_Celsius_To_Fahrenheit)
                    ' Numeric blocks convert only when IsNumeric accepts the cell. The cell is
                    ' passed as a Double and the result replaces it. Example: 100 becomes 212 in
                    ' this block, and 212 becomes 100 in the next.
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = Temperature_Celsius_To_Fahrenheit(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Temperature_Fahrenheit_To_Celsius)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = Temperature_Fahrenheit_To_Celsius(row(field))
                            End If
                        Next
                    End If

                    'Volumes
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Volume_Litres_To_US_Gallons)
                    ' Example: 10 litres becomes 2.64172 US gallons. Text that IsNumeric rejects,
                    ' such as n/a, is left as it is.
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = Volume_Litres_To_US_Gallons(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Volume_US_Gallons_To_Litres)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = Volume_US_Gallons_To_Litres(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Volume_Litres_To_Imperial_Gallons)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = Volume_Litres_To_Imperial_Gallons(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Volume_Imperial_Gallons_To_Litres)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = Volume_Imperial_Gallons_To_Litres(row(field))
                            End If
                        Next
                    End If

                    'Boolean
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.True_False_To_Numeric_1_0)
                    ' TryParse only checks that the text is a Boolean. Its parsed Value is
                    ' discarded, the text itself is passed on, and the Byte result is stored as
                    ' text, so True becomes "1".
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) Then
                                Dim Value As Boolean = False
                                If Boolean.TryParse(row(field).ToString, Value) Then
                                    row(field) = True_False_To_Numeric_1_0(row(field).ToString).ToString
                                End If
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.True_False_To_String_T_F)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) Then
                                Dim Value As Boolean = False
                                If Boolean.TryParse(row(field).ToString, Value) Then
                                    ' Same guard as the previous block, so "false" becomes "F" and
                                    ' text such as "yes" is left unchanged.
                                    row(field) = True_False_To_String_T_F(row(field).ToString).ToString
                                End If
                            End If
                        Next
                    End If

                    'Speed Functions
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Speed_KPH_To_MPH)
                    ' Example: 100 KPH becomes 62.1371 MPH; non-numeric cells are skipped.
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = KPH_To_MPH(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.Speed_MPH_To_KPH)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = MPH_To_KPH(row(field))
                            End If
                        Next
                    End If

                    'GPS Coordinates
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.GPS_Latitude_Decimal_To_DMSC)
                    ' The decimal-to-DMSC blocks need a numeric cell. The cell is passed as a
                    ' Decimal, and the eight-character text result replaces it.
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = GPS_Latitude_Decimal_To_DMSC(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.GPS_Latitude_DMSC_To_Degrees)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            ' Trimming the hemisphere letters first lets IsNumeric accept DMSC
                            ' text: 0513000S trims to 0513000. A numeric cell of any other length
                            ' also passes this check but is then converted to 0.
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field).ToString.TrimEnd("N"c, "S"c)) Then
                                row(field) = GPS_Latitude_DMSC_To_Degrees(row(field).ToString)
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.GPS_Longitude_Decimal_To_DMSC)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field)) Then
                                row(field) = GPS_Longitude_Decimal_To_DMSC(row(field))
                            End If
                        Next
                    End If
                    dv.RowFilter = "Include='true' AND Nullable='false' AND Conversion=" & CByte(Conversion_Type.GPS_Longitude_DMSC_To_Degrees)
                    If dv.Count > 0 Then
                        For Each dr As DataRowView In dv
                            Dim field As String = dr("Field_Name").ToString
                            ' Only E and W are trimmed here, so a value ending in N or S fails
                            ' IsNumeric and is left untouched.
                            If data.Columns.Contains(field) AndAlso IsNumeric(row(field).ToString.TrimEnd("E"c, "W"c)) Then
                                row(field) = GPS_Longitude_DMSC_To_Degrees(row(field).ToString)
                            End If
                        Next
                    End If

                    ' Accepting each row marks it Unchanged, so row state cannot show afterwards
                    ' which cells were converted.
                    row.AcceptChanges()
                Next

                'Add Any Extra Columns Created During Transformation
                dv = Nothing
                ' Set when at least one data column has no definition, so the XML is rebuilt only
                ' in that case.
                Dim dvIncomplete As Boolean = False
                ' Names are joined with ~ on both sides, e.g. ~Id~Temp~, so the Contains test
                ' below matches whole names only: Temp is not found inside ~Temperature~.
                Dim Field_List As String = "~"
                For Each dr As DataRow In dtFields.Rows
                    Field_List += dr("Field_Name").ToString & "~"
                Next
                For Each dc As DataColumn In data.Columns
                    ' This text match is case-sensitive, so a column named temp is not matched by
                    ' a definition named Temp.
                    If Not Field_List.Contains("~" & dc.ColumnName & "~") Then
                        ' The column name and the fixed values are added by position, so they land
                        ' in whatever column order the parsed definition table has.
                        dtFields.Rows.Add(dc.ColumnName, "false", "1", "false", "", "0")
                        dvIncomplete = True
                    End If
                Next
                If dvIncomplete Then
                    dtFields.AcceptChanges()
                    ' Rewrites the caller's XML with Fields as the root and Field as the row
                    ' element, now including the appended rows.
                    Field_Definition_XML = XML.Create_XML_String_From_Data_Table(dtFields, "Fields", "Field")
                End If

                dtFields = Nothing
            Catch ex As Exception
                ' Any exception, whether from parsing, a conversion or a column assignment, ends
                ' processing. Changes already made to data remain in place.
                err = "Convert.Data_Field_Transformation Error :: " & ex.Message
            End Try
            ' An empty string means every step completed.
            Return err
        End Function

        ''' <summary>
        ''' Replaces each DBNull cell with NULL_Value, which defaults to the text NULL, and then
        ''' accepts the changes. It returns an empty string on success or a prefixed message. If a
        ''' typed column cannot hold the text, the exception stops the loops: earlier replacements
        ''' are kept but not accepted.
        ''' </summary>
        Public Shared Function Data_Protect_From_Nulls(ByRef data As DataTable, Optional ByVal NULL_Value As String = "NULL") As String
            Dim err As String = ""
            Try
                For Each row As DataRow In data.Rows
                    For Each col As DataColumn In data.Columns
                        ' Only true DBNull values are replaced; empty strings stay as they are.
                        If IsDBNull(row(col.ColumnName)) Then
                            row(col.ColumnName) = NULL_Value
                        End If
                    Next
                Next
                ' Accepting at the end, after every cell, leaves all rows Unchanged in one step.
                data.AcceptChanges()
            Catch ex As Exception
                err = "Convert.Data_Protect_From_Nulls Error :: " & ex.Message
            End Try
            Return err
        End Function

        ''' <summary>
        ''' Each formatter calls Date.ToString with a format string read from the project resources.
        ''' The output pattern is whatever that resource holds, and culture-dependent parts follow
        ''' the current culture.
        ''' </summary>
        Public Shared Function Date_Formatted_yyyy_MM_dd(ByVal Date_Value As Date) As String
            Return Date_Value.ToString(My.Resources.Date_Format_yyyy_MM_dd)
        End Function

        Public Shared Function DateTime_Formatted_yyyy_MM_dd_HH_mm_ss(ByVal Date_Value As Date) As String
            Return Date_Value.ToString(My.Resources.DateTime_Format_yyyy_MM_dd_HH_mm_ss)
        End Function

        Public Shared Function DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff(ByVal Date_Value As Date) As String
            Return Date_Value.ToString(My.Resources.DateTime_Format_yyyy_MM_dd_HH_mm_ss_fff)
        End Function

        Public Shared Function DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff(ByVal Date_Value As Date) As String
            Return Date_Value.ToString(My.Resources.DateTime_Format_yyyy_MM_ddTHH_mm_ss_fff)
        End Function

        Public Shared Function DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt(ByVal Date_Value As Date) As String
            Return Date_Value.ToString(My.Resources.DateTime_Format_yyyy_MM_dd_hh_mm_ss_fff_tt)
        End Function

        ''' <summary>
        ''' ToUniversalTime treats a Date of Kind Unspecified as local and returns a Date of Kind
        ''' Utc. A Date already of Kind Utc comes back unchanged.
        ''' </summary>
        Public Shared Function Local_DateTime_To_UTC(ByVal Local_DateTime As Date) As Date
            Return Local_DateTime.ToUniversalTime()
        End Function

        ''' <summary>
        ''' Each formatted variant converts to UTC first and then reuses the formatter with the same
        ''' suffix, so both produce the same pattern.
        ''' </summary>
        Public Shared Function Local_DateTime_To_UTC_Formatted_yyyy_MM_dd(ByVal Local_DateTime As Date) As String
            Return Date_Formatted_yyyy_MM_dd(Local_DateTime.ToUniversalTime)
        End Function

        Public Shared Function Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss(ByVal Local_DateTime As Date) As String
            Return DateTime_Formatted_yyyy_MM_dd_HH_mm_ss(Local_DateTime.ToUniversalTime)
        End Function

        Public Shared Function Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_HH_mm_ss_fff(ByVal Local_DateTime As Date) As String
            Return DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff(Local_DateTime.ToUniversalTime)
        End Function

        Public Shared Function Local_DateTime_To_UTC_Formatted_yyyy_MM_ddTHH_mm_ss_fff(ByVal Local_DateTime As Date) As String
            Return DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff(Local_DateTime.ToUniversalTime)
        End Function

        Public Shared Function Local_DateTime_To_UTC_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt(ByVal Local_DateTime As Date) As String
            Return DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt(Local_DateTime.ToUniversalTime)
        End Function

        ''' <summary>
        ''' ToLocalTime treats a Date of Kind Unspecified as UTC. A Date already of Kind Local comes
        ''' back unchanged.
        ''' </summary>
        Public Shared Function UTC_To_Local_DateTime(ByVal UTC_DateTime As Date) As Date
            Return UTC_DateTime.ToLocalTime
        End Function

        ''' <summary>
        ''' The time is shifted before formatting, so the date part can change. A UTC time late in
        ''' the day becomes the next day in a zone ahead of UTC.
        ''' </summary>
        Public Shared Function UTC_To_Local_DateTime_Formatted_yyyy_MM_dd(ByVal UTC_DateTime As Date) As String
            Return Date_Formatted_yyyy_MM_dd(UTC_DateTime.ToLocalTime)
        End Function

        Public Shared Function UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss(ByVal UTC_DateTime As Date) As String
            Return DateTime_Formatted_yyyy_MM_dd_HH_mm_ss(UTC_DateTime.ToLocalTime)
        End Function

        Public Shared Function UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff(ByVal UTC_DateTime As Date) As String
            Return DateTime_Formatted_yyyy_MM_dd_HH_mm_ss_fff(UTC_DateTime.ToLocalTime)
        End Function

        Public Shared Function UTC_To_Local_DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff(ByVal UTC_DateTime As Date) As String
            Return DateTime_Formatted_yyyy_MM_ddTHH_mm_ss_fff(UTC_DateTime.ToLocalTime)
        End Function

        Public Shared Function UTC_To_Local_DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt(ByVal UTC_DateTime As Date) As String
            Return DateTime_Formatted_yyyy_MM_dd_hh_mm_ss_fff_tt(UTC_DateTime.ToLocalTime)
        End Function

        ''' <summary>
        ''' Uses Double arithmetic throughout. Example: 0 gives 32, and -40 gives -40.
        ''' </summary>
        Public Shared Function Temperature_Celsius_To_Fahrenheit(ByVal Celsius As Double) As Double
            Return Celsius * 9 / 5 + 32
        End Function

        ''' <summary>
        ''' Reverses the formula above: 32 gives 0, and 212 gives 100.
        ''' </summary>
        Public Shared Function Temperature_Fahrenheit_To_Celsius(ByVal Fahrenheit As Double) As Double
            Return (Fahrenheit - 32) * 5 / 9
        End Function

        ''' <summary>
        ''' Uses a factor of 0.264172, while the reverse method uses 3.785411784. The two are not
        ''' exact reciprocals, so 10 litres becomes 2.64172 gallons and then about 9.999998 litres.
        ''' </summary>
        Public Shared Function Volume_Litres_To_US_Gallons(ByVal Litres As Double) As Double
            Return Litres * 0.264172
        End Function

        Public Shared Function Volume_US_Gallons_To_Litres(ByVal US_Gallons As Double) As Double
            Return US_Gallons * 3.785411784
        End Function

        Public Shared Function Volume_Litres_To_Imperial_Gallons(ByVal Litres As Double) As Double
            ' Uses a factor of 0.219969157 against 4.54609188 in the reverse method, so a round
            ' trip comes back very close to the input but not exactly.
            Return Litres * 0.219969157
        End Function

        Public Shared Function Volume_Imperial_Gallons_To_Litres(ByVal Imperial_Gallons As Double) As Double
            ' Example: 2 imperial gallons give 9.09218376 litres.
            Return Imperial_Gallons * 4.54609188
        End Function

        ''' <summary>
        ''' Only a case-insensitive match with true gives 1; any other text, including yes or 1,
        ''' gives 0. Passing Nothing throws when ToLower is called.
        ''' </summary>
        Public Shared Function True_False_To_Numeric_1_0(ByVal Value As String) As Byte
            If Value.ToLower = "true" Then
                Return 1
            Else
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Follows the same rule as True_False_To_Numeric_1_0 but returns T or F.
        ''' </summary>
        Public Shared Function True_False_To_String_T_F(ByVal Value As String) As String
            If Value.ToLower = "true" Then
                Return "T"
            Else
                Return "F"
            End If
        End Function

        ''' <summary>
        ''' Example: 100 gives 62.1371.
        ''' </summary>
        Public Shared Function KPH_To_MPH(ByVal KPH As Double) As Double
            Return KPH * 0.621371
        End Function

        Public Shared Function MPH_To_KPH(ByVal MPH As Double) As Double
            ' Example: 62.1371 gives about 99.99997, because this factor and 0.621371 are not
            ' exact reciprocals.
            Return MPH * 1.60934400061
        End Function

        ''' <summary>
        ''' Encodes a signed decimal latitude as three-digit degrees, two-digit minutes, two-digit
        ''' seconds and a hemisphere letter. N marks zero or positive and S marks negative. The sign
        ''' is removed before the arithmetic, so every part is non-negative.
        ''' </summary>
        Public Shared Function GPS_Latitude_Decimal_To_DMSC(ByVal Latitude As Decimal) As String
            ' The hemisphere letter replaces C first, so S gives DDDMMSSS. The later Replace of SS
            ' works left to right: it fills the two seconds places and leaves the final S as the
            ' hemisphere.
            Dim result As String = "DDDMMSSC"
            If Latitude < 0 Then
                result = result.Replace("C", "S")
                Latitude *= -1
            Else
                result = result.Replace("C", "N")
            End If
            ' The whole value is rounded to seconds once, so a carry moves into minutes and
            ' degrees. CLng rounds a half to the nearest even number.
            Dim TotalSeconds As Long = CLng(Latitude * 3600)
            ' Example: -51.5 gives 185400 seconds. Then 185400 \ 3600 = 51, (185400 \ 60) Mod 60 =
            ' 30 and 185400 Mod 60 = 0, so the result is 0513000S.
            result = result.Replace("DDD", (TotalSeconds \ 3600).ToString("000"))
            result = result.Replace("MM", ((TotalSeconds \ 60) Mod 60).ToString("00"))
            result = result.Replace("SS", (TotalSeconds Mod 60).ToString("00"))
            Return result
        End Function

        ''' <summary>
        ''' Parses the eight-character layout back to signed decimal degrees, and any other length
        ''' returns 0. Non-digit text in the numeric positions makes CInt throw.
        ''' </summary>
        Public Shared Function GPS_Latitude_DMSC_To_Degrees(ByVal Latitude As String) As Decimal
            Dim result As Decimal = 0
            If Latitude.Length = 8 Then
                Dim Degrees As Integer = CInt(Latitude.Substring(0, 3))
                Dim Minutes As Integer = CInt(Latitude.Substring(3, 2))
                Dim Seconds As Integer = CInt(Latitude.Substring(5, 2))
                ' Dividing with / gives a fractional result, so 30 minutes adds 0.5. Example:
                ' 0513000S gives 51 + 0.5 + 0 = 51.5, which is then negated for S.
                result = Degrees + (Minutes / 60) + (Seconds / 3600)
                ' Only S flips the sign; N or any other eighth character leaves the value
                ' positive.
                If Latitude.Substring(7, 1) = "S" Then result *= -1
            Else
                result = 0
            End If
            ' Rounding to three decimals resolves 0.001 degree, which is 3.6 seconds. So 0000001N
            ' returns 0 rather than about 0.000278.
            Return Math.Round(result, 3)
        End Function

        ''' <summary>
        ''' Uses the same layout as the latitude encoder, with E for zero or positive and W for
        ''' negative. The three-digit degree field covers longitudes up to 180.
        ''' </summary>
        Public Shared Function GPS_Longitude_Decimal_To_DMSC(ByVal Longitude As Decimal) As String
            Dim result As String = "DDDMMSSC"
            If Longitude < 0 Then
                result = result.Replace("C", "W")
                Longitude *= -1
            Else
                result = result.Replace("C", "E")
            End If
            ' Example: -122.25 gives 440100 seconds. Then 440100 \ 3600 = 122, (440100 \ 60) Mod
            ' 60 = 15 and the remainder is 0, giving 1221500W.
            Dim TotalSeconds As Long = CLng(Longitude * 3600)
            result = result.Replace("DDD", (TotalSeconds \ 3600).ToString("000"))
            result = result.Replace("MM", ((TotalSeconds \ 60) Mod 60).ToString("00"))
            result = result.Replace("SS", (TotalSeconds Mod 60).ToString("00"))
            Return result
        End Function

        Public Shared Function GPS_Longitude_DMSC_To_Degrees(ByVal Longitude As String) As Decimal
            Dim result As Decimal = 0
            ' Mirrors the latitude parser: any length other than eight returns 0, and non-digits
            ' in the numeric positions throw.
            If Longitude.Length = 8 Then
                Dim Degrees As Integer = CInt(Longitude.Substring(0, 3))
                Dim Minutes As Integer = CInt(Longitude.Substring(3, 2))
                Dim Seconds As Integer = CInt(Longitude.Substring(5, 2))
                result = Degrees + (Minutes / 60) + (Seconds / 3600)
                ' Only W negates; E or anything else stays positive. Example: 1221500W gives -(122
                ' + 15/60) = -122.25.
                If Longitude.Substring(7, 1) = "W" Then result *= -1
            Else
                result = 0
            End If
            Return Math.Round(result, 3)
        End Function
#End Region

        ''' <summary>
        ''' Private, so no instance can be created; all members are reached through the class name.
        ''' </summary>
        Private Sub New()

        End Sub
    End Class
End Namespace
