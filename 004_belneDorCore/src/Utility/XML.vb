' Shared helpers move tabular data between DataTable and DataSet objects, XML strings and files on
' disk. Write, Save and Delete report any exception as False instead of throwing. The two parsers
' return Nothing on failure, and the table-to-string conversion returns an empty string. Read lets
' exceptions reach the caller.
Option Explicit On
Option Strict On

Imports System.Xml
Imports System.IO

Namespace Utility
    Public Class XML

        ''' <summary>
        ''' The private constructor leaves the shared members as the only way to use the class.
        ''' </summary>
        Private Sub New()
        End Sub

#Region "Write"

        Public Shared Function Write_XML_To_Disk(ByVal OutPut_Folder As String, ByVal Output_File_Name As String, ByVal Output_Contents As String) As Boolean
            Dim b_Return As Boolean = True
            Try
                ' The folder is created first so that WriteAllText does not fail on a missing
                ' directory.
                If (IO.Directory.Exists(OutPut_Folder) = False) Then IO.Directory.CreateDirectory(OutPut_Folder)
                ' Passing False for append overwrites any existing file instead of adding to it.
                My.Computer.FileSystem.WriteAllText(OutPut_Folder & "\" & Output_File_Name, Output_Contents, False)
            Catch ex As Exception
                b_Return = False
            End Try
            Return b_Return
        End Function

#End Region

#Region "File"

        Public Shared Function Output_Path_And_File_Name(ByVal Output_Folder As String, ByVal Output_File_Name As String, ByVal This_Run_Date As DateTime) As String
            ' The token {Run_Date_Time} becomes the run time as year-month-day-hour-minute-second
            ' joined by hyphens, so the name holds no colons. The replace covers the whole joined
            ' path, folder included.
            Return (Output_Folder & "\" & Output_File_Name.Replace("\\", "\")).Replace("{Run_Date_Time}", This_Run_Date.ToString("yyyy-MM-dd-HH-mm-ss"))
        End Function

        Public Shared Function Read(ByVal File_Name As String) As String
            Return My.Computer.FileSystem.ReadAllText(File_Name)
        End Function

        ''' <summary>
        ''' A DataTable can belong to only one DataSet at a time, so the caller's table is added
        ''' only for the write.
        ''' </summary>
        Public Shared Function Save(ByVal File_Name As String, ByVal Name_Output_Data_Set As String, ByRef dt As DataTable) As Boolean
            Dim b_Return As Boolean = True
            Try
                Dim ds As New DataSet(Name_Output_Data_Set)
                ds.Tables.Add(dt)
                Try
                    ' AcceptChanges acts on the caller's own table, so its pending row changes are
                    ' committed as a side effect.
                    ds.AcceptChanges()
                    ds.WriteXml(File_Name)
                Finally
                    ' Removing the table in Finally frees it from the temporary DataSet even when
                    ' the write throws.
                    ds.Tables.Remove(dt)
                End Try
            Catch ex As Exception
                b_Return = False
            End Try
            Return b_Return
        End Function

        Public Shared Function Delete(ByVal File_Name As String) As Boolean
            Dim b_Return As Boolean = True
            Try
                ' A file that does not exist counts as a successful delete.
                If My.Computer.FileSystem.FileExists(File_Name) Then My.Computer.FileSystem.DeleteFile(File_Name)
            Catch ex As Exception
                b_Return = False
            End Try
            Return b_Return
        End Function

#End Region

#Region "xml data"

        Public Shared Function Create_Data_Table_From_XML_String(ByVal XML_Input As String, ByVal XML_Data_Table_Name As String) As DataTable
            Dim dt As DataTable = Nothing
            Try
                Dim ds As New DataSet
                Dim reader As New XmlTextReader(New StringReader(XML_Input))
                ' DTDs are prohibited and no resolver is set, so parsing reads no external
                ' resources.
                reader.DtdProcessing = DtdProcessing.Prohibit
                reader.XmlResolver = Nothing
                ds.ReadXml(reader)
                ' An unknown table name makes the lookup Nothing, so Copy throws and the result is
                ' Nothing.
                dt = ds.Tables(XML_Data_Table_Name).Copy
            Catch ex As Exception
                dt = Nothing
            End Try
            Return dt
        End Function

        Public Shared Function Create_Data_Set_From_XML_String(ByVal XML_Input As String, ByVal XML_Data_Set_Name As String) As DataSet
            Dim ds As New DataSet
            Try
                Dim reader As New XmlTextReader(New StringReader(XML_Input))
                reader.DtdProcessing = DtdProcessing.Prohibit
                reader.XmlResolver = Nothing
                ds.ReadXml(reader)
            Catch ex As Exception
                ds = Nothing
            End Try
            Return ds
        End Function

        Public Shared Function Create_XML_String_From_Data_Table(ByVal dt As DataTable, ByVal XML_Data_Set_Name As String, ByVal XML_Data_Table_Name As String) As String
            Dim st As String = ""
            Try
                Dim ds As New DataSet(XML_Data_Set_Name)
                ' Adding a copy leaves the caller's table out of the new DataSet, even when it
                ' already belongs to another set.
                ds.Tables.Add(dt.Copy)
                Dim sw As New StringWriter
                ds.WriteXml(sw)
                st = sw.ToString
            Catch ex As Exception
                st = ""
            End Try
            Return st
        End Function

#End Region

    End Class
End Namespace
