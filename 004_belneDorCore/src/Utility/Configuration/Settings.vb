' Keeps the program's licence key settings in one XML file in the all-users application data
' folder, and converts them to and from a Configuration_Data value. Read creates the file with a
' default row when it is missing, loads it into a DataSet, adds any missing columns and fills null
' cells, then decrypts three of the four values through Licensing. Save reloads the same file,
' overwrites the first row with newly encrypted values and writes the whole DataSet back. Only the
' first belneDor row is ever read or written, and both public methods report failure through the
' ByRef error text instead of throwing.
Imports System.Xml
Imports System.IO
Imports System.Data
Imports System.Security.Cryptography
Imports belneDor_Core.Common


Namespace Utility.Configuration
Public Class Settings

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Builds the path on every call and creates the folder first if it is absent, so callers can
    ''' write to the returned path straight away.
    ''' </summary>
    Public Shared Function File_Path_And_Name() As String
        Dim Xml_Folder As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\"
        If (My.Computer.FileSystem.DirectoryExists(Xml_Folder) = False) Then My.Computer.FileSystem.CreateDirectory(Xml_Folder)
        Return Xml_Folder & "belneDor.xml"
    End Function

    ''' <summary>
    ''' Holds the four settings as plain text. Key_Code_Client is stored in the file unchanged,
    ''' while the other three are encrypted on disk and decrypted by Read.
    ''' </summary>
    Public Structure Configuration_Data
        Dim Key_Code_Client As String
        Dim Key_Code_Client_Name As String
        Dim Key_Code_Client_Contact_Email As String
        Dim Key_Code_Installed As String
        Public Sub New(ByVal l_Key_Code_Client As String, _
                        ByVal l_Key_Code_Client_Name As String, _
                        ByVal l_Key_Code_Client_Contact_Email As String, _
                        ByVal l_Key_Code_Installed As String)
            Key_Code_Client = l_Key_Code_Client
            Key_Code_Client_Name = l_Key_Code_Client_Name
            Key_Code_Client_Contact_Email = l_Key_Code_Client_Contact_Email
            Key_Code_Installed = l_Key_Code_Installed
        End Sub
    End Structure

    ''' <summary>
    ''' Retrieve the Configuraiton XML
    ''' </summary>
    ''' <param name="Error_Message"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Read(Optional ByRef Error_Message As String = "") As Configuration_Data
        ' Fields start as Nothing. If a later step throws, the caller gets whichever fields were
        ' filled before the failure, plus the message.
        Dim Return_Data As New Configuration_Data
        Try
            'ensure file exists
            Dim Xml_File_Path_And_Name As String = File_Path_And_Name()
            If (My.Computer.FileSystem.FileExists(Xml_File_Path_And_Name) = False) Then Create(Xml_File_Path_And_Name)
            'load the xml into dataset and get datatable
            Dim ds As New DataSet("Configuration")
            ds.ReadXml(Xml_File_Path_And_Name)
            ' If the XML has no belneDor element, dt is Nothing and the next call throws. The
            ' catch then returns the empty structure.
            Dim dt As DataTable = ds.Tables("belneDor")
            'ensure structure
            Ensure_Structure_Table(dt)
            'ensure at least one row
            If (dt.Rows.Count = 0) Then Create_Default_Row(dt)
            'build return data
            Dim dr As DataRow = dt.Rows(0) 'only ever process a single record
            ' Columns just added by Ensure_Structure_Table hold DBNull in an existing row, so they
            ' are set to empty strings before being read.
            Ensure_Structure_Row(dr)
            Return_Data.Key_Code_Client = dr.Item("Key_Code_Client").ToString
            Return_Data.Key_Code_Client_Name = Licensing.Decrypt_Key_Code_Client_Value(dr.Item("Key_Code_Client_Name").ToString)
            Return_Data.Key_Code_Client_Contact_Email = Licensing.Decrypt_Key_Code_Client_Value(dr.Item("Key_Code_Client_Contact_Email").ToString)
            Return_Data.Key_Code_Installed = Licensing.Decrypt_Key_Code_Client_Value(dr.Item("Key_Code_Installed").ToString)
            ' A blank install date falls back to the current date in the resource format. This
            ' value lives only in the returned structure and reaches the file only if it is later
            ' passed to Save.
            If (Return_Data.Key_Code_Installed.Trim.Length = 0) Then Return_Data.Key_Code_Installed = Now.ToString(My.Resources.Resources.Date_Format_yyyy_MM_dd)
            'dispose local object references
            dr = Nothing
            dt = Nothing
        Catch ex As Exception
            Error_Message = "Settings.Read() == " & ex.Message
        End Try
        Return Return_Data
    End Function

    ''' <summary>
    ''' Save the key configuration settings to the Configuraiton XML
    ''' </summary>
    ''' <param name="m_Configuration"></param>
    ''' <param name="Error_Message"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Save(ByVal m_Configuration As Configuration_Data, Optional ByRef Error_Message As String = "") As Boolean
        Dim Return_Status As Boolean = True
        Try
            'load the xml into dataset and get datatable
            Dim Xml_File_Path_And_Name As String = File_Path_And_Name()
            Dim ds As New DataSet("Configuration")

            ' Unlike Read, this method creates no file. If the file is missing, ReadXml throws and
            ' the method returns False with the message.
            ds.ReadXml(Xml_File_Path_And_Name)

            Dim dt As DataTable = ds.Tables("belneDor")
            ' ensure structure
            Ensure_Structure_Table(dt)
            'ensure at least one row
            If (dt.Rows.Count = 0) Then Create_Default_Row(dt)
            'update content with new config and save to XML
            Dim dr As DataRow = dt.Rows(0)
            Ensure_Structure_Row(dr)
            dr.Item("Key_Code_Client") = m_Configuration.Key_Code_Client
            dr.Item("Key_Code_Client_Name") = Licensing.Ecrypt_Key_Code_Client_Value(m_Configuration.Key_Code_Client_Name)
            dr.Item("Key_Code_Client_Contact_Email") = Licensing.Ecrypt_Key_Code_Client_Value(m_Configuration.Key_Code_Client_Contact_Email)
            ' The install date is encrypted like the name and email, matching the decryption in
            ' Read. Key_Code_Client is written unchanged.
            dr.Item("Key_Code_Installed") = Licensing.Ecrypt_Key_Code_Client_Value(m_Configuration.Key_Code_Installed)

            dr.AcceptChanges()
            ' WriteXml rewrites the whole file from the DataSet, so any other tables or rows
            ' loaded from it are written back as well.
            ds.WriteXml(Xml_File_Path_And_Name)
            'dispose local object references
            dr = Nothing
            dt = Nothing
        Catch ex As Exception
            Error_Message = "Settings.Save() == " & ex.Message
            Return_Status = False
        End Try
        Return Return_Status
    End Function

#Region "Structural code"

    ''' <summary>
    ''' Creates an empty belneDor table with the four columns. The table name must match the one
    ''' that Read and Save look up after loading.
    ''' </summary>
    Private Shared Function Create_Structure() As DataTable
        Dim dt As New DataTable("belneDor")
        Ensure_Structure_Table(dt)
        dt.AcceptChanges()
        Return dt
    End Function

    Private Shared Sub Create_Default_Row(ByRef dt As DataTable)
        Dim dr As DataRow = dt.NewRow
        dr.Item("Key_Code_Client") = ""
        dr.Item("Key_Code_Client_Name") = ""
        dr.Item("Key_Code_Client_Contact_Email") = ""
        ' The install date is stored encrypted, so Read's decryption yields the creation date for
        ' a newly made file.
        dr.Item("Key_Code_Installed") = Licensing.Ecrypt_Key_Code_Client_Value(Now.ToString(My.Resources.Resources.Date_Format_yyyy_MM_dd))
        dt.Rows.Add(dr)
        dt.AcceptChanges()
    End Sub

    Private Shared Sub Create(ByVal Configuration_Path_And_File_Name As String)
        Dim dt As DataTable = Create_Structure()
        Create_Default_Row(dt)
        Dim x As New System.Data.DataSet("Configuration")
        x.Tables.Add(dt)
        x.AcceptChanges()
        ' The DataSet name becomes the root element and each row becomes a belneDor element, which
        ' is the layout ReadXml later loads back into a table of that name.
        x.WriteXml(Configuration_Path_And_File_Name)
        'dispose of object references
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Adds each missing column as a string column, so a file with fewer fields still loads.
    ''' Existing columns and their data are kept.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Table(ByRef dt As DataTable)
        With dt.Columns
            If (.Contains("Key_Code_Client") = False) Then .Add("Key_Code_Client")
            If (.Contains("Key_Code_Client_Name") = False) Then .Add("Key_Code_Client_Name")
            If (.Contains("Key_Code_Client_Contact_Email") = False) Then .Add("Key_Code_Client_Contact_Email")
            If (.Contains("Key_Code_Installed") = False) Then .Add("Key_Code_Installed")
        End With
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Ensures every settings cell holds a string before Read and Save use it.
    ''' </summary>
    Private Shared Sub Ensure_Structure_Row(ByRef dr As DataRow)
        With dr
            If (IsDBNull(.Item("Key_Code_Client"))) Then .Item("Key_Code_Client") = ""
            If (IsDBNull(.Item("Key_Code_Client_Name"))) Then .Item("Key_Code_Client_Name") = ""
            If (IsDBNull(.Item("Key_Code_Client_Contact_Email"))) Then .Item("Key_Code_Client_Contact_Email") = ""
            If (IsDBNull(.Item("Key_Code_Installed"))) Then .Item("Key_Code_Installed") = ""
        End With
    End Sub

#End Region


End Class
End Namespace
