Imports System.Security.Cryptography
Imports System.Text

Namespace Data

''' <summary>
''' Runs DES with an 8-byte key and IV, each taken from the SHA-1 hash of a string, and exchanges
''' ciphertext as Base64. Neither public method throws. Failures come back as text beginning "Error.
''' ", so callers must check the returned string.
''' </summary>
Public Class Cryptography

#Region " Public Methods "

    ''' <summary>
    ''' Encodes the text as ASCII, pulls it through a DES encryptor in 1024-byte chunks and returns
    ''' the Base64 of the output.
    ''' </summary>
    Public Shared Function Encrypt(ByVal Private_Key As String, ByVal Public_Key As String, ByVal Config_Data As String) As String

        Dim rv As String = ""

        Try

            ' 92160 is 90 × 1024, the "90Kb" in the message. The limit counts characters of input.
            If Config_Data.Length > 92160 Then
                rv = "Error. Data String too large. Keep within 90Kb."    ' Only errors when key code length exceeds 92160 (should be much lower).
                Return rv
            End If

            Dim l_Encryption_Key As Byte() = Get_Key_Or_IV(Private_Key)
            Dim l_Private_IV As Byte() = Get_Key_Or_IV(Public_Key)
            ' VB array bounds are inclusive, so the array has Length + 1 bytes and one zero byte
            ' is encrypted after the text. For example, "abc" becomes 4 bytes, is padded to one
            ' 8-byte DES block, and yields 12 Base64 characters. Decrypt stops at that zero.
            Dim l_Config_Data_Bytes(Config_Data.Length) As Byte
            Dim ascii As New ASCIIEncoding

            ' ASCIIEncoding replaces any character above 127 with "?", so such text does not
            ' round-trip.
            ascii.GetBytes(Config_Data, 0, Config_Data.Length, l_Config_Data_Bytes, 0)

            Dim l_Crypto_Service_Provider As New DESCryptoServiceProvider
            Dim l_Crypto_Transform As ICryptoTransform = l_Crypto_Service_Provider.CreateEncryptor(l_Encryption_Key, l_Private_IV)
            Dim l_Memory_String As New IO.MemoryStream(l_Config_Data_Bytes)
            ' In Read mode the CryptoStream pulls plaintext from the memory stream and hands back
            ' ciphertext, including the final padded block once the input is exhausted.
            Dim l_Crypto_Stream As New CryptoStream(l_Memory_String, l_Crypto_Transform, CryptoStreamMode.Read)
            Dim l_Encrypted_Data As New IO.MemoryStream()
            Dim intByte As Integer
            Dim bytBuffer(1024) As Byte

            intByte = l_Crypto_Stream.Read(bytBuffer, 0, 1024)

            While (intByte > 0)
                If (intByte > 0) Then l_Encrypted_Data.Write(bytBuffer, 0, intByte)
                intByte = l_Crypto_Stream.Read(bytBuffer, 0, 1024)
            End While

            If l_Encrypted_Data.Length > 0 Then
                ' GetBuffer can be longer than the data written, so the stream Length bounds the
                ' Base64 conversion.
                rv = Convert.ToBase64String(l_Encrypted_Data.GetBuffer, 0, CInt(l_Encrypted_Data.Length))
            End If

        Catch ex As Exception
            rv = "Error. " & ex.Message
        End Try

        Return rv

    End Function

    ''' <summary>
    ''' Decodes the Base64, writes each byte through a DES decryptor into a memory stream, then
    ''' returns the ASCII text up to the first zero byte.
    ''' </summary>
    Public Shared Function Decrypt(ByVal Private_Key As String, ByVal Public_Key As String, ByVal Config_Data As String) As String

        Dim rv As String = ""

        Try

            Dim l_Encryption_Key As Byte() = Get_Key_Or_IV(Private_Key)
            Dim l_Private_IV As Byte() = Get_Key_Or_IV(Public_Key)
            Dim l_Crypto_Service_Provider As New DESCryptoServiceProvider
            Dim l_Crypto_Transform As ICryptoTransform = l_Crypto_Service_Provider.CreateDecryptor(l_Encryption_Key, l_Private_IV)
            Dim l_Crypto_Stream As New IO.MemoryStream
            ' The target stream starts as 256 zero bytes. Decrypted bytes overwrite it from
            ' position 0, so short plaintext is followed by zeros, and the scan below ends the
            ' string at the first of them.
            l_Crypto_Stream.SetLength(256)
            l_Crypto_Stream.Position = 0

            Dim l_Decoder As New CryptoStream(l_Crypto_Stream, l_Crypto_Transform, CryptoStreamMode.Write)
            Dim l_Config_Data_Bytes As Byte() = Convert.FromBase64CharArray(Config_Data.ToCharArray, 0, Config_Data.Length)

            For l_Count As Integer = 0 To l_Config_Data_Bytes.Length - 1
                l_Decoder.WriteByte(l_Config_Data_Bytes(l_Count))
            Next
            ' Closing flushes the final block and strips its padding. Without it the last block
            ' would be missing. ToArray still works after the memory stream is closed with it.
            l_Decoder.Close()

            Dim l_Decrypted_Item As Byte() = l_Crypto_Stream.ToArray
            Dim l_String_Length As Integer = 0

            ' Counts bytes up to the first zero. That zero is the terminator Encrypt appends or
            ' the stream's zero fill, and any zero inside the data would also end the string
            ' there.
            For i As Integer = 0 To l_Decrypted_Item.Length - 1
                If l_Decrypted_Item(i) > 0 Then
                    l_String_Length = l_String_Length + 1
                Else
                    Exit For
                End If
            Next

            rv = New ASCIIEncoding().GetString(l_Decrypted_Item, 0, l_String_Length)

        Catch ex As Exception
            rv = "Error. " & ex.Message
        End Try

        Return rv

    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Hashes the ASCII bytes of the string plus one trailing zero byte, because the array has
    ''' Length + 1 elements. It keeps the first 8 of SHA-1's 20 bytes, the size DES needs for both
    ''' key and IV. The same string always yields the same 8 bytes, and Licensing's comparisons rely
    ''' on that.
    ''' </summary>
    Private Shared Function Get_Key_Or_IV(ByVal Base_Key As String) As Byte()

        Dim rv(7) As Byte
        Dim l_Base_Key_Bytes(Base_Key.Length) As Byte
        Dim ascii As New ASCIIEncoding

        ascii.GetBytes(Base_Key, 0, Base_Key.Length, l_Base_Key_Bytes, 0)

        Dim l_SHA As New SHA1CryptoServiceProvider()
        Dim l_Hash_Bytes As Byte() = l_SHA.ComputeHash(l_Base_Key_Bytes)

        For l_Count As Integer = 0 To 7
            rv(l_Count) = l_Hash_Bytes(l_Count)
        Next

        Return rv

    End Function

#End Region

#Region " Constructor "

    Private Sub New()
    End Sub

#End Region

End Class

End Namespace
