Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks
Imports System.Web
Imports System.Windows.Forms
Imports Xunit

''' <summary>A listener on this machine in the Tordabex service's place: it answers one post.</summary>
Friend NotInheritable Class TordabexListener
    Implements IDisposable

    Private ReadOnly http As New HttpListener
    ''' <summary>The path and the form fields of the post that arrived.</summary>
    Public ReadOnly Post As Task(Of Tuple(Of String, Specialized.NameValueCollection))

    Public Sub New(status As Integer)
        ' Port 0 lets the system pick a free port. The probe is stopped at once so the
        ' HttpListener can bind that same port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim address = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        ' Points the settings read by the code under test at this listener, so each action posts
        ' under /0.9.3/ here instead of to the real service.
        MySettings.Default("CallAddress") = address & "0.9.3/call"
        MySettings.Default("SMSAddress") = address & "0.9.3/sms"
        http.Prefixes.Add(address)
        http.Start()
        ' Runs on the thread pool: GetContext blocks until the first request arrives, and only
        ' that request is answered, with the status given to the constructor.
        Post = Task.Run(Function()
                            Dim context = http.GetContext()
                            ' ParseQueryString decodes the URL-encoded body, so the tests compare
                            ' plain values.
                            Dim fields = HttpUtility.ParseQueryString(New StreamReader(context.Request.InputStream).ReadToEnd())
                            context.Response.StatusCode = status
                            context.Response.Close()
                            Return Tuple.Create(context.Request.Url.AbsolutePath, fields)
                        End Function)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing frees the port for the next test's listener.
        http.Close()
    End Sub
End Class

''' <summary>Jobs 5 to 9, through Form1 and Form2.</summary>
Public Class FormTests

    Private Shared Sub SaveSettings(token As String)
        ' Both tokens get the same value, so a wrong token fails either action. The extension and
        ' originator feed the call and SMS asserts.
        Dim settings As New TordabexRegistrySettings With {.callExtension = "201", .callAuthToken = token, .SMSOriginatorNumber = "447700900999", .SMSAuthToken = token}
        settings.SaveSettingsToRegistry()
    End Sub

    ''' <summary>
    ''' Show raises the form's Load event, so whatever Form1 does on load has run before the test
    ''' uses it.
    ''' </summary>
    Private Shared Function ShownForm1() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub SelectingARowPutsItsNumberInTheBox()
        Using form = ShownForm1()
            form.ListView1.Items.Add(New ListViewItem({"Home", "0161 496 0111"}))
            form.ListView1.Items(0).Selected = True
            ' Selecting the row alone fills the box with the row's second column, with no click
            ' made.
            Assert.Equal("0161 496 0111", form.txtNumberToDial.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CallPostsTheNumberInInternationalForm()
        SaveSettings("token")
        Using listener As New TordabexListener(200), form = ShownForm1()
            form.txtNumberToDial.Text = "07700 900123"
            form.Button1.PerformClick()
            ' Result waits for the listener's task, which completes once the post has been
            ' answered.
            Dim post = listener.Post.Result
            Assert.Equal("/0.9.3/call", post.Item1)
            ' The typed 07700 900123 arrives as 447700900123: the space goes and the leading 0
            ' becomes 44.
            Assert.Equal({"token", "201", "447700900123"}, {post.Item2("auth"), post.Item2("extension"), post.Item2("destination")})
            Assert.Equal("Call to 447700900123 successfully placed", form.ToolStripStatusLabel1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SMSPostsTheMessageIntact()
        SaveSettings("token")
        Using listener As New TordabexListener(200), form = ShownForm1()
            form.txtNumberToDial.Text = "07700 900123"
            ' The ampersand, equals sign, percent sign and question mark would split or corrupt
            ' the form fields unless the body is URL-encoded.
            form.SMSTextBox.Text = "Tea & cake = 2 pm, 100% sure?"
            form.Button2.PerformClick()
            Dim post = listener.Post.Result
            Assert.Equal("/0.9.3/sms", post.Item1)
            Assert.Equal({"token", "447700900999", "447700900123", "Tea & cake = 2 pm, 100% sure?"}, {post.Item2("auth"), post.Item2("originator"), post.Item2("destination"), post.Item2("message")})
            Assert.Equal("SMS to 447700900123 successfully sent", form.ToolStripStatusLabel1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RefusalShowsCallFailed()
        SaveSettings("wrong")
        Using listener As New TordabexListener(401), form = ShownForm1()
            form.txtNumberToDial.Text = "07700 900123"
            form.Button1.PerformClick()
            ' Waiting for the post makes sure the 401 answer has been sent before the label is
            ' read.
            listener.Post.Wait()
            Assert.StartsWith("Call Failed: ", form.ToolStripStatusLabel1.Text)
            Assert.Contains("401", form.ToolStripStatusLabel1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyNumberBoxSendsNothing()
        Using form = ShownForm1()
            ' No listener is started, because with an empty box neither button is expected to
            ' post.
            form.Button1.PerformClick()
            Assert.Equal("Please enter a valid number to contact", form.ToolStripStatusLabel1.Text)
            form.Button2.PerformClick()
            Assert.Equal("Please enter a valid number to SMS", form.ToolStripStatusLabel1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NumbersAreReducedToUKInternationalForm()
        Dim request As New Tordabex
        request.NumberToContact = "07700 900123"
        Assert.Equal("447700900123", request.NumberToContact)
        request.NumberToContact = "447700900123"
        Assert.Equal("447700900123", request.NumberToContact)
        ' The plus sign, the spaces, the brackets and the 0 after 44 are all dropped.
        request.NumberToContact = "+44 (0)20 7946 0000"
        Assert.Equal("442079460000", request.NumberToContact)
    End Sub

    <Fact>
    Public Sub TypingShowsTheSMSLength()
        Using form = ShownForm1()
            form.SMSTextBox.Text = New String("x"c, 37)
            ' 37 typed characters leave 123, so the count runs against 160.
            Assert.Equal("SMS Length: 37(Characters remaining:123)", form.ToolStripStatusLabel2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheSettingsAndCancelWritesNothing()
        Using setup As New Form2
            setup.Show()
            setup.CallExtensionNumber.Text = "301"
            setup.CallAuthNumber.Text = "call-token"
            setup.SMSOriginatorNumber.Text = "447700900777"
            setup.SMSAuthenticationToken.Text = "sms-token"
            ' Button1 saves the four boxes, and the second Form2 shows what was saved when it
            ' opens.
            setup.Button1.PerformClick()
        End Using
        Using setup As New Form2
            setup.Show()
            Assert.Equal({"301", "call-token", "447700900777", "sms-token"}, {setup.CallExtensionNumber.Text, setup.CallAuthNumber.Text, setup.SMSOriginatorNumber.Text, setup.SMSAuthenticationToken.Text})
            setup.CallExtensionNumber.Text = "999"
            ' Button2 leaves the registry as it was, so reading it back still gives 301, not 999.
            setup.Button2.PerformClick()
        End Using
        Dim saved As New TordabexRegistrySettings
        saved.GetSettingsFromRegistry()
        Assert.Equal("301", saved.callExtension)
    End Sub

End Class
