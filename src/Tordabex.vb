' Sends one call or SMS request to a web API as a form-encoded POST. Credentials are read from the
' per-user registry each time DialNumber runs, and the endpoint addresses come from application
' settings. The caller sets the action and the destination number, which is normalised on
' assignment, then runs DialNumber and reads the status code and description. Exceptions raised
' inside DialNumber do not propagate; they become the status code "error" with the exception
' message as the description.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions



''' <summary>
''' Places a call or sends an SMS through the Tordabex web service. Set CallOrSMS, NumberToContact
''' and, for SMS, SMSMessage before DialNumber; results land in the two ServerResponse properties.
''' </summary>
Public Class Tordabex

    ''' <summary>
    ''' Stored as text so the catch block can write "error" in place of a number; otherwise it holds
    ''' the integer status, such as "200".
    ''' </summary>
    Private HTTPstatusCode As String
    Private HTTPstatusDescription As String
    ''' <summary>
    ''' Matched case-sensitively against "call" and "sms"; any other value, or none, makes
    ''' DialNumber send nothing and leave the response fields as they were.
    ''' </summary>
    Private strAction As String
    Private strNumberToContact As String
    Private strSMSMessage As String


    Public WriteOnly Property CallOrSMS As String
        Set(ByVal value As String)
            Me.strAction = value
        End Set
    End Property

    Public ReadOnly Property ServerResponseCode As String
        Get
            Return Me.HTTPstatusCode
        End Get
    End Property

    Public ReadOnly Property ServerResponseDescription As String
        Get
            Return Me.HTTPstatusDescription
        End Get
    End Property

    Public Property NumberToContact As String
        Get
            Return Me.strNumberToContact
        End Get
        Set(ByVal value As String)
            ' Keeps only the digits, then drops leading zeros, leading 4s and leading zeros again
            ' before prefixing 44. For example, "+44 (0)7700 900123" becomes 4407700900123, then
            ' 07700900123, then 7700900123, and finally 447700900123. "07700 900123" ends up the
            ' same. Passing Nothing makes Regex.Replace throw ArgumentNullException.
            Me.strNumberToContact = Regex.Replace(value, "[^\d]+", String.Empty)
            Me.strNumberToContact = Me.strNumberToContact.TrimStart("0"c)
            Me.strNumberToContact = Me.strNumberToContact.TrimStart("4"c)
            Me.strNumberToContact = Me.strNumberToContact.TrimStart("0"c)
            Me.strNumberToContact = "44" + Me.strNumberToContact
        End Set
    End Property

    Public WriteOnly Property SMSMessage As String
        Set(ByVal value As String)
            Me.strSMSMessage = value
        End Set
    End Property

    Public Sub DialNumber()

        Try

            ' Both URIs are built before the action is checked, so a missing or malformed address
            ' in either setting fails both actions and goes to the catch block.
            Dim apiCallWebRequestAddress As New Uri(My.Settings.CallAddress)
            Dim apiSMSWebRequestAddress As New Uri(My.Settings.SMSAddress)
            Dim tordabexCallSettings = New TordabexRegistrySettings

            ' Settings are reread on every dial, so values saved from the settings form apply to
            ' the next request.
            tordabexCallSettings.GetSettingsFromRegistry() 'Get settings off the registry

            Select Case Me.strAction
                Case "call"

                    ' Missing registry values come back as Nothing, and VB compares Nothing equal
                    ' to "", so absent and blank credentials both take the warning path.
                    If tordabexCallSettings.callExtension <> "" And tordabexCallSettings.callAuthToken <> "" Then

                        Dim apiCallWebRequest As WebRequest = WebRequest.Create(apiCallWebRequestAddress)

                        apiCallWebRequest.Method = "POST"

                        ' After normalisation the destination is digits only, so it needs no
                        ' escaping in the form body.
                        Dim strPostData As String = "auth=" + tordabexCallSettings.callAuthToken + "&extension=" + tordabexCallSettings.callExtension + "&destination=" + Me.strNumberToContact
                        Dim postDataBytes As Byte() = Encoding.UTF8.GetBytes(strPostData)

                        apiCallWebRequest.ContentType = "application/x-www-form-urlencoded"
                        ' The length is the count of UTF-8 bytes, not characters, and it must be
                        ' set before the request stream is opened and written.
                        apiCallWebRequest.ContentLength = postDataBytes.Length

                        Using apiCallWebRequestStream As Stream = apiCallWebRequest.GetRequestStream()
                            apiCallWebRequestStream.Write(postDataBytes, 0, postDataBytes.Length)
                            apiCallWebRequestStream.Close()
                        End Using

                        ' GetResponse throws WebException for HTTP error statuses, so only success
                        ' responses reach the lines below; error statuses end up in the catch
                        ' block.
                        Dim apiCallWebRequestResponse As WebResponse = apiCallWebRequest.GetResponse()

                        ' The status enum is converted to Integer and then stored as a string, so
                        ' it reads "200" rather than "OK".
                        Me.HTTPstatusCode = CType(CType(apiCallWebRequestResponse, HttpWebResponse).StatusCode, Integer)
                        Me.HTTPstatusDescription = CType(apiCallWebRequestResponse, HttpWebResponse).StatusDescription
                        apiCallWebRequestResponse.Close()
                    Else
                        MsgBox("No Tordabex Call Authentication settings found in registry", MsgBoxStyle.Exclamation, "Settings Warning")
                    End If

                Case "sms"

                    If tordabexCallSettings.SMSOriginatorNumber <> "" And tordabexCallSettings.SMSAuthToken <> "" Then

                        Dim apiSMSWebRequest As WebRequest = WebRequest.Create(apiSMSWebRequestAddress)

                        apiSMSWebRequest.Method = "POST"

                        ' Only the message is escaped, because its free text may contain &, = or
                        ' spaces that would split the form fields; for example, "Hi & bye" is sent
                        ' as Hi%20%26%20bye.
                        Dim strPostData As String = "auth=" + tordabexCallSettings.SMSAuthToken + "&originator=" + tordabexCallSettings.SMSOriginatorNumber + "&destination=" + Me.strNumberToContact + "&message=" + Uri.EscapeDataString(Me.strSMSMessage)
                        Dim postDataBytes As Byte() = Encoding.UTF8.GetBytes(strPostData)

                        apiSMSWebRequest.ContentType = "application/x-www-form-urlencoded"
                        apiSMSWebRequest.ContentLength = postDataBytes.Length

                        Using apiSMSWebRequestStream As Stream = apiSMSWebRequest.GetRequestStream()
                            apiSMSWebRequestStream.Write(postDataBytes, 0, postDataBytes.Length)
                            apiSMSWebRequestStream.Close()
                        End Using

                        Dim apiSMSWebRequestResponse As WebResponse = apiSMSWebRequest.GetResponse()

                        Me.HTTPstatusCode = CType(CType(apiSMSWebRequestResponse, HttpWebResponse).StatusCode, Integer)
                        Me.HTTPstatusDescription = CType(apiSMSWebRequestResponse, HttpWebResponse).StatusDescription
                        apiSMSWebRequestResponse.Close()
                    Else
                        MsgBox("No Tordabex SMS Authentication settings found", MsgBoxStyle.Exclamation, "Settings Warning")
                    End If
            End Select



        Catch ex As Exception
            ' Any failure, from a bad settings address to a network or HTTP error, replaces the
            ' status code with the text "error".
            Me.HTTPstatusCode = "error"
            Me.HTTPstatusDescription = ex.Message
            ' An HTTP error status leaves its response on the WebException; closing it frees the
            ' connection.
            If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then
                CType(ex, WebException).Response.Close()
            End If
        End Try


    End Sub

End Class
