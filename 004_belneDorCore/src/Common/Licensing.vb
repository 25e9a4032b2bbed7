Namespace Common

''' <summary>
''' Every member is Shared and the constructor is private, so the class is never instantiated.
''' Without a client key code it runs a 30-day trial counted from the recorded install date. With a
''' key code it licenses only when that code equals the encryption of client name, contact email and
''' the running major version.
''' </summary>
Public NotInheritable Class Licensing

#Region " Constants "

    ''' <summary>
    ''' Every key code here is produced or checked by encrypting with this value. Any code issued
    ''' under one value therefore fails Check under another, because Check compares encrypted output
    ''' exactly.
    ''' </summary>
    Private Const Key_Code_Product_Private = "PRODUCT-PRIVATE-KEY-PLACEHOLDER"  ' GENERATE NEW GUID HERE WHEN BUILDING A NEW VERSION.

#End Region

#Region " Enumerations "

    ''' <summary>
    ''' Stored as Byte, with values 0 to 3 in declaration order (Trial_Mode_Expired = 0, License_OK
    ''' = 3).
    ''' </summary>
    Public Enum Licensed_State As Byte
        Trial_Mode_Expired
        Trial_Mode
        License_Error
        License_OK
    End Enum

#End Region

#Region " Public Functions "

    ''' <summary>
    ''' Reads the settings afresh, adds 30 days to the Key_Code_Installed date and subtracts the
    ''' current time. CInt then rounds the result. Key_Code_Installed must hold a date CDate can
    ''' parse, otherwise the exception reaches the caller.
    ''' </summary>
    Public Shared Function Trial_Days_Remaining() As Integer

        Dim l_Date_Installed As String = ""
        ' Example: installed 10 days and 6 hours ago gives 30 - 10.25 = 19.75 days, which CInt
        ' rounds to 20.
        Dim rv As Integer = CInt(CDate(belneDor_Core.Utility.Configuration.Settings.Read(l_Date_Installed).Key_Code_Installed).AddDays(30).Subtract(Now).TotalDays)

        ' Past expiry the difference is negative, so it is held at 0 and callers never see a
        ' negative count.
        If rv < 0 Then rv = 0

        Return rv

    End Function

    ''' <summary>
    ''' The client key code decides the path. An empty one means trial mode, and any other value is
    ''' checked as a license. When validation fails the result falls back to License_Error.
    ''' </summary>
    Public Shared Function Check() As Licensed_State

        Dim l_Read_Message As String = ""
        Dim l_Configuration_Settings As Utility.Configuration.Settings.Configuration_Data = Utility.Configuration.Settings.Read(l_Read_Message)
        Dim rv As Licensed_State = Licensed_State.License_Error

        If l_Configuration_Settings.Key_Code_Client.Length = 0 Then

            ' Trial Mode
            If l_Configuration_Settings.Key_Code_Installed.Length = 0 Then

                ' Stamps today's date in the resource date format when no install date is recorded
                ' yet.
                l_Configuration_Settings.Key_Code_Installed = Now.ToString(My.Resources.Date_Format_yyyy_MM_dd)

            End If
            ' Because of rounding, less than half a day left already counts as 0. For example, 0.4
            ' days rounds to 0 and gives Trial_Mode_Expired.
            If Trial_Days_Remaining() = 0 Then
                rv = Licensed_State.Trial_Mode_Expired
            Else
                rv = Licensed_State.Trial_Mode
            End If

        Else

            ' Licensed
            Dim l_Major_Verion As String = My.Application.Info.Version.Major.ToString
            ' The parts are joined with no separator. For example, name "AB", email "c@d" and
            ' major version 3 give "ABc@d3". A key code is therefore tied to one major version.
            Dim l_Key_Code_Client_Source As String = l_Configuration_Settings.Key_Code_Client_Name & l_Configuration_Settings.Key_Code_Client_Contact_Email & l_Major_Verion
            ' Encryption with fixed strings is deterministic, so the same inputs always give the
            ' same text and a plain string comparison validates the key. An "Error. " result from
            ' Encrypt will not match a real key code.
            Dim l_Key_Code_Client_Validation As String = Data.Cryptography.Encrypt(Key_Code_Product_Private, "5F26503C-6DEA-419D-8377-944D6E308707", l_Key_Code_Client_Source)

            If l_Key_Code_Client_Validation = l_Configuration_Settings.Key_Code_Client Then
                rv = Licensed_State.License_OK
            Else
                rv = Licensed_State.License_Error
            End If

        End If
        l_Configuration_Settings = Nothing

        Return rv

    End Function

    ''' <summary>
    ''' Does the same check as the licensed branch of Check, but on the supplied key, name and email
    ''' instead of the stored settings. It still uses the running major version.
    ''' </summary>
    Public Shared Function Check_Validity(ByVal Key_Client As String, ByVal Client_Name As String, ByVal Client_Contact_Email As String) As Licensed_State

        Dim rv As Licensed_State = Licensed_State.License_Error

        Dim l_Major_Verion As String = My.Application.Info.Version.Major.ToString
        Dim l_Key_Code_Client_Source As String = Client_Name & Client_Contact_Email & l_Major_Verion
        Dim l_Key_Code_Client_Validation As String = Data.Cryptography.Encrypt(Key_Code_Product_Private, "5F26503C-6DEA-419D-8377-944D6E308707", l_Key_Code_Client_Source)

        If l_Key_Code_Client_Validation = Key_Client Then
            rv = Licensed_State.License_OK
        Else
            rv = Licensed_State.License_Error
        End If

        Return rv

    End Function

    ''' <summary>
    ''' The caller supplies both key strings and the major version, so a key code can be checked for
    ''' any version or key pair.
    ''' </summary>
    Public Shared Function Check_Validity(ByVal Key_Private As String, ByVal Key_Public As String, ByVal Key_Client As String, ByVal Client_Name As String, ByVal Client_Contact_Email As String, ByVal Major_Version As String) As Licensed_State

        Dim rv As Licensed_State = Licensed_State.License_Error

        Dim l_Key_Code_Client_Source As String = Client_Name & Client_Contact_Email & Major_Version
        Dim l_Key_Code_Client_Validation As String = Data.Cryptography.Encrypt(Key_Private, Key_Public, l_Key_Code_Client_Source)

        If l_Key_Code_Client_Validation = Key_Client Then
            rv = Licensed_State.License_OK
        Else
            rv = Licensed_State.License_Error
        End If

        Return rv

    End Function

    ''' <summary>
    ''' The input and the result are both trimmed, and blank input returns "" without calling
    ''' Decrypt. A decryption failure comes back as text beginning "Error. " rather than as an
    ''' exception.
    ''' </summary>
    Public Shared Function Decrypt_Key_Code_Client_Value(ByVal Key_Code_Client_Value As String) As String

        Dim rv As String

        If Key_Code_Client_Value.Trim.Length > 0 Then
            rv = Data.Cryptography.Decrypt(Key_Code_Product_Private, "5F26503C-6DEA-419D-8377-944D6E308707", Key_Code_Client_Value.Trim).Trim
        Else
            rv = ""
        End If

        Return rv

    End Function

    ''' <summary>
    ''' Mirror of Decrypt_Key_Code_Client_Value: trims the input, returns "" for blank input, and
    ''' otherwise returns the trimmed Base64 text from Encrypt.
    ''' </summary>
    Public Shared Function Ecrypt_Key_Code_Client_Value(ByVal Key_Code_Client_Value As String) As String

        Dim rv As String

        If Key_Code_Client_Value.Trim.Length > 0 Then
            rv = Data.Cryptography.Encrypt(Key_Code_Product_Private, "5F26503C-6DEA-419D-8377-944D6E308707", Key_Code_Client_Value.Trim).Trim
        Else
            rv = ""
        End If

        Return rv

    End Function

#End Region

#Region " Constructor "

    Private Sub New()
    End Sub

#End Region

End Class

End Namespace
