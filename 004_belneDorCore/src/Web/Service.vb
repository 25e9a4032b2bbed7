Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Security
Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.Text

Namespace Web
Public Class Service

    ''' <summary>
    ''' Only Shared members are exposed, so the class is never instantiated.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Create SOAP 1.1 Security BasicHttpBinding for use with ServiceModel Framework to create Web Service
    ''' Transport Security for HTTPS using endpoint http & https 
    ''' </summary>
    Public Shared Function Create_Binding_SOAP_1_1(Binding_Name As String) As BasicHttpBinding
        'BasicHttpBinding objects support protocols based upon WS-I Basic Profile 1.1, as well as other protocols used by ASMX-based Web services 
        'so BasicHttpBinding is limited to Transport Security Only. 
        Dim Result As New BasicHttpBinding()

        ' Keep all as default except ...
        Result.MaxReceivedMessageSize = 2147483647
        ' 2147483647 is Integer.MaxValue, the largest value these settings take. In buffered
        ' transfer mode MaxBufferSize must equal MaxReceivedMessageSize, or WCF rejects the
        ' binding.
        Result.MaxBufferSize = 2147483647
        ' Zero turns buffer pooling off, so each message gets freshly allocated buffers.
        Result.MaxBufferPoolSize = 0
        ' TimeSpan(hours, minutes, seconds): open and close 1 minute, send 5 minutes, receive 10
        ' minutes.
        Result.OpenTimeout = New TimeSpan(0, 1, 0)
        Result.SendTimeout = New TimeSpan(0, 5, 0)
        Result.ReceiveTimeout = New TimeSpan(0, 10, 0)
        Result.CloseTimeout = New TimeSpan(0, 1, 0)

        With Result.ReaderQuotas
            .MaxDepth = 2147483647
            .MaxArrayLength = 2147483647
            .MaxStringContentLength = 2147483647
            .MaxBytesPerRead = 2147483647
        End With

        With Result.Security
            ' Transport mode secures the channel through HTTPS alone, so the Message settings
            ' below do not take effect in this mode.
            .Mode = BasicHttpSecurityMode.Transport
            With .Transport
                ' Basic authentication needs the user name and password set on the client's
                ' ClientCredentials before a call is made.
                .ClientCredentialType = HttpClientCredentialType.Basic
                .ProxyCredentialType = HttpProxyCredentialType.None
                .Realm = ""
            End With
            With .Message
                .ClientCredentialType = BasicHttpMessageCredentialType.UserName
                'http://www.w3.org/2001/04/xmlenc#aes128-cbc -- AES 128 bit
                'http://www.w3.org/2001/04/xmlenc#aes192-cbc -- AES 192 bit
                'http://www.w3.org/2001/04/xmlenc#aes256-cbc -- AES 256 bit

                'http://www.w3.org/2000/09/xmldsig#dsa-sha1
                'http://www.w3.org/2000/09/xmldsig#hmac-sha1
                'http://www.w3.org/2000/09/xmldsig#rsa-sha1

                'http://www.w3.org/2001/04/xmldsig-more#rsa-sha256
                'http://www.w3.org/2001/04/xmldsig-more#rsa-sha384
                'http://www.w3.org/2001/04/xmldsig-more#rsa-sha512

                'The default value is Basic256.
                'The other possible values are:
                'Basic256Rsa15
                'Basic256Sha256
                'Basic256Sha256Rsa15
                'Basic192
                'Basic192Rsa15
                'Basic192Sha256
                'Basic192Sha256Rsa15
                'Basic128
                'Basic128Rsa15
                'Basic128Sha256
                'Basic128Sha256Rsa15
                'TripleDes
                'TripleDesRsa15
                'TripleDesSha256
                'TripleDesSha256Rsa15
                .AlgorithmSuite = SecurityAlgorithmSuite.Default
            End With
        End With

        Return Result

    End Function

    ''' <summary>
    ''' Create SOAP 1.2 Security WSHttpBinding for use with ServiceModel Framework to create Web Service
    ''' Message Security for HTTPS using endpoint http & https 
    ''' </summary>
    Public Shared Function Create_Binding_SOAP_1_2(Binding_Name As String) As WSHttpBinding
        ' The WSHttpBinding class uses the WSHttpBindingElement, the TextMessageEncodingBindingElement, and the HttpTransportBindingElement binding elements
        Dim Result As New WSHttpBinding() With {
                          .MaxReceivedMessageSize = 2147483647,
                          .MaxBufferPoolSize = 0,
                          .OpenTimeout = New TimeSpan(0, 1, 0),
                          .SendTimeout = New TimeSpan(0, 5, 0),
                          .ReceiveTimeout = New TimeSpan(0, 10, 0),
                          .CloseTimeout = New TimeSpan(0, 1, 0)
        }

        With Result.ReaderQuotas
            .MaxDepth = 2147483647
            .MaxArrayLength = 2147483647
            .MaxStringContentLength = 2147483647
            .MaxBytesPerRead = 2147483647
        End With

        ' Set as default
        Result.MessageEncoding = WSMessageEncoding.Text

        With Result.Security
            ' As in the SOAP 1.1 binding, Transport mode means HTTPS with Basic authentication,
            ' and the Message settings below do not take effect.
            .Mode = SecurityMode.Transport
            With .Transport
                .ClientCredentialType = HttpClientCredentialType.Basic
                .ProxyCredentialType = HttpProxyCredentialType.None
                .Realm = ""
            End With
            With .Message
                .ClientCredentialType = MessageCredentialType.UserName
                'http://www.w3.org/2001/04/xmlenc#aes128-cbc -- AES 128 bit
                'http://www.w3.org/2001/04/xmlenc#aes192-cbc -- AES 192 bit
                'http://www.w3.org/2001/04/xmlenc#aes256-cbc -- AES 256 bit

                'http://www.w3.org/2000/09/xmldsig#dsa-sha1
                'http://www.w3.org/2000/09/xmldsig#hmac-sha1
                'http://www.w3.org/2000/09/xmldsig#rsa-sha1

                'http://www.w3.org/2001/04/xmldsig-more#rsa-sha256
                'http://www.w3.org/2001/04/xmldsig-more#rsa-sha384
                'http://www.w3.org/2001/04/xmldsig-more#rsa-sha512

                'The default value is Basic256.
                'The other possible values are:
                'Basic256Rsa15
                'Basic256Sha256
                'Basic256Sha256Rsa15
                'Basic192
                'Basic192Rsa15
                'Basic192Sha256
                'Basic192Sha256Rsa15
                'Basic128
                'Basic128Rsa15
                'Basic128Sha256
                'Basic128Sha256Rsa15
                'TripleDes
                'TripleDesRsa15
                'TripleDesSha256
                'TripleDesSha256Rsa15
                .AlgorithmSuite = SecurityAlgorithmSuite.Default
            End With
        End With

        Return Result

    End Function

    ''' <summary>
    ''' Create SOAP 1.2 Security CustomBinding for use with ServiceModel Framework to create Web Service
    ''' Message Security for HTTP & HTTPS using endpoint http & https
    ''' Yet Does not work for VB.Net - documentation is wrong to say this is a solution. 
    ''' </summary>
    Public Shared Function Create_Binding_SOAP_1_2_Custom(Binding_Name As String) As CustomBinding
        'an entire binding with Security Elements (AsymmetricSecurityBindingElement) as well as Transport and Encoding Elements
        'CustomBinding is effectively WsHttpBinding replicated using Security Elements and provides ability to use WS Security Binding, but is not required.
        'http://www.w3.org/2001/04/xmlenc#aes128-cbc -- AES 128 bit
        'http://www.w3.org/2001/04/xmlenc#aes192-cbc -- AES 192 bit
        'http://www.w3.org/2001/04/xmlenc#aes256-cbc -- AES 256 bit

        'http://www.w3.org/2000/09/xmldsig#dsa-sha1
        'http://www.w3.org/2000/09/xmldsig#hmac-sha1
        'http://www.w3.org/2000/09/xmldsig#rsa-sha1

        'http://www.w3.org/2001/04/xmldsig-more#rsa-sha256
        'http://www.w3.org/2001/04/xmldsig-more#rsa-sha384
        'http://www.w3.org/2001/04/xmldsig-more#rsa-sha512

        'The default value is Basic256.
        'The other possible values are:
        'Basic256Rsa15
        'Basic256Sha256
        'Basic256Sha256Rsa15
        'Basic192
        'Basic192Rsa15
        'Basic192Sha256
        'Basic192Sha256Rsa15
        'Basic128
        'Basic128Rsa15
        'Basic128Sha256
        'Basic128Sha256Rsa15
        'TripleDes
        'TripleDesRsa15
        'TripleDesSha256
        'TripleDesSha256Rsa15


        'We do not set Security Binding Element, not enough control. Too Complex. The Security Binding Element is created automatically for us
        Dim Result = New CustomBinding(Create_Binding_SOAP_1_2(Binding_Name))

        ' Spezify a Encoding (Transport)
        Dim SOAP_Version_Encoding As New TextMessageEncodingBindingElement(MessageVersion.Soap12, Text.Encoding.UTF8)
        With SOAP_Version_Encoding.ReaderQuotas
            .MaxDepth = 2147483647
            .MaxArrayLength = 2147483647
            .MaxStringContentLength = 2147483647
            .MaxBytesPerRead = 2147483647
        End With
        SOAP_Version_Encoding.MessageVersion = MessageVersion.Soap12
        Result.Elements.Remove(Of MessageEncodingBindingElement)()
        Result.Elements.Insert(Result.Elements.Count - 1, SOAP_Version_Encoding)

        ' The CustomBinding is built from the elements of Create_Binding_SOAP_1_2, so its
        ' security, quotas and timeouts are the ones set there.
        Return Result

    End Function

    ''' <summary>
    ''' Create Endpoint for SOAP Web Service Client to consume
    ''' </summary>
    Public Shared Function Create_Endpoint(ByVal Service_URI As String) As EndpointAddress
        ' A Nothing or malformed Service_URI throws here instead of returning an address.
        Return New EndpointAddress(Service_URI)
    End Function

    ''' <summary>
    ''' No exception leaves this method. On failure it returns "ERROR :: &lt;source&gt; ::
    ''' &lt;message&gt;", so callers have to test the reply for that prefix.
    ''' </summary>
    Public Shared Function Post_XML_For_XML_Response(ByVal Gateway_URL As String, ByVal Gateway_UserID As String, ByVal POST_XML As String) As String
        Dim TextResponse As String
        TextResponse = ""

        Try
            ' This is a process-wide setting: every later WebRequest in the application domain
            ' that relies on the default proxy also goes out without one.
            System.Net.WebRequest.DefaultWebProxy = Nothing

            ' Code to disable unused background proxy
            Dim wc As New Net.WebClient
            wc.Proxy = Nothing

            ' Set headers and set destination
            wc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            ' For example, a Gateway_UserID of "42" gives the user agent "LORDATIX-42".
            wc.Headers.Add("user-agent", "LORDATIX-" & Gateway_UserID)
            wc.BaseAddress = Gateway_URL

            ' Post the request XML string and download the response
            Dim byteData() As Byte = Encoding.ASCII.GetBytes(POST_XML)
            ' Characters outside ASCII in POST_XML have already become "?" in byteData. UploadData
            ' throws on a non-success HTTP status, so that case arrives as error text and not as
            ' the reply body.
            Dim bytesResponse() As Byte = wc.UploadData(Gateway_URL, "POST", byteData)

            ' Clean up and return the response
            wc.Dispose()
            ' The reply is decoded as ASCII as well, so any non-ASCII bytes in it are turned into
            ' "?".
            TextResponse = Encoding.ASCII.GetString(bytesResponse)
        Catch wr_Ex As Exception
            TextResponse = "ERROR :: " & wr_Ex.Source & " :: " & wr_Ex.Message
        End Try

        Return TextResponse

    End Function

    ''' <summary>
    ''' Post XML to Remote Service and get Text Response
    ''' </summary>
    Public Shared Function Post_XML_For_XML_Response_Timeout_Safe(ByVal Gateway_URL As String, ByVal Gateway_UserID As String, ByVal POST_XML As String, ByVal Seconds_Before_Timeout As Integer) As String

        Dim TextResponse As String
        TextResponse = ""

        Try
            Dim byteArray As Byte() = Encoding.ASCII.GetBytes(POST_XML)

            ' Update the Seconds_Before_Timeout value to milliseconds
            Seconds_Before_Timeout = Seconds_Before_Timeout * 1000

            Dim WebRequest As WebRequest = WebRequest.Create(Gateway_URL)
            WebRequest.Proxy = Nothing
            ' Set Content Type from Data Provided (XML etc)
            WebRequest.ContentType = "application/x-www-form-urlencoded"
            ' Timeout is in milliseconds and covers both GetRequestStream and GetResponse.
            WebRequest.Timeout = Seconds_Before_Timeout
            WebRequest.Method = "POST"
            ' ContentLength has to match the number of bytes written. With ASCII that is one byte
            ' per character.
            WebRequest.ContentLength = byteArray.Length
            Using DataStream As Stream = WebRequest.GetRequestStream()
                DataStream.Write(byteArray, 0, byteArray.Length)
                ' The body must be fully written and the stream closed before GetResponse is called.
            End Using

            ' A non-success HTTP status throws a WebException here, and the Catch turns it into
            ' error text.
            Using WebResponse As WebResponse = WebRequest.GetResponse()
                Using StreamReader As New StreamReader(WebResponse.GetResponseStream())
                    TextResponse = StreamReader.ReadToEnd()
                    ' Closing the reader also closes the response stream, which releases the connection.
                End Using
            End Using

        Catch wr_Ex As Exception
            TextResponse = "ERROR :: " & wr_Ex.Source & " :: " & wr_Ex.Message
        End Try

        Return TextResponse

    End Function

    ''' <summary>
    ''' Post XML to Remote Service and get Text Response
    ''' </summary>
    Public Shared Function Post_XML_For_XML_Response_Timeout_Safe(ByVal Gateway_URL As String, ByVal POST_XML As String,
                                     ByVal UserName As String, ByVal Password As String,
                                     Optional Method As String = "POST", Optional Content_Type As String = "application/soap+xml;charset=UTF-8",
                                     Optional User_Agent As String = "", Optional Seconds_Before_Timeout As Integer = 1000) As String

        ' With a String in the fourth position, this overload is picked over the one above. Its
        ' credentials are attached to the request.
        Dim TextResponse As String
        TextResponse = ""

        Try
            ' The body is encoded as UTF-8, which agrees with the charset in the default
            ' Content_Type.
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(POST_XML)

            ' Update the Seconds_Before_Timeout value to milliseconds
            Seconds_Before_Timeout = Seconds_Before_Timeout * 1000

            Dim WebRequest As WebRequest = WebRequest.Create(Gateway_URL)
            WebRequest.Credentials = New System.Net.NetworkCredential(UserName, Password)

            ' Setting Preauthenticate property to true to send the **Authentication** information to the server without
            '  challenging or receiving an 401 response for the resource.
            WebRequest.PreAuthenticate = True
            WebRequest.Proxy = Nothing
            ' Set Content Type from Data Provided (XML etc)
            WebRequest.ContentType = Content_Type
            ' User_Agent must not be Nothing; an empty string leaves the default agent in place.
            If User_Agent.Length > 0 Then
                ' HttpWebRequest refuses "user-agent" through Headers.Add because it is a
                ' restricted header, so the UserAgent property has to be used.
                If TypeOf WebRequest Is HttpWebRequest Then
                    DirectCast(WebRequest, HttpWebRequest).UserAgent = User_Agent
                Else
                    WebRequest.Headers.Add("user-agent", User_Agent)
                End If
            End If
            ' The default of 1000 seconds becomes 1000000 ms, which is about 16.7 minutes.
            WebRequest.Timeout = Seconds_Before_Timeout
            ' POST, GET
            WebRequest.Method = Method

            ' A GET carries no body, so no length or request stream is set for it.
            If Not String.Equals(Method, "GET", StringComparison.OrdinalIgnoreCase) Then
                WebRequest.ContentLength = byteArray.Length
                Using DataStream As Stream = WebRequest.GetRequestStream()
                    DataStream.Write(byteArray, 0, byteArray.Length)
                End Using
            End If

            Using WebResponse As WebResponse = WebRequest.GetResponse
                Using StreamReader As New StreamReader(WebResponse.GetResponseStream())
                    TextResponse = StreamReader.ReadToEnd()
                End Using
            End Using

            ' Remove Password from memory
            WebRequest = Nothing

        Catch wr_Ex As Exception
            TextResponse = "ERROR :: " & wr_Ex.Source & " :: " & wr_Ex.Message
        End Try

        Return TextResponse

    End Function

End Class
End Namespace
