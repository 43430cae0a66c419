' Stand-in for the Tordabex web service, which cannot be reached here: an HTTP server on
' 127.0.0.1 that takes the add-in's call and SMS posts and answers them from the request.
' Usage: TordabexService.exe PORT TOKEN
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Web

Module Service

    ''' <summary>The form fields of each action, auth first.</summary>
    Private ReadOnly fieldsOf As New Dictionary(Of String, String()) From {
        {"call", {"auth", "extension", "destination"}},
        {"sms", {"auth", "originator", "destination", "message"}}}

    Sub Main(args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Tordabex stand-in on http://127.0.0.1:" & args(0) & "/, token " & args(1))
        Do
            Dim context = listener.GetContext()
            context.Response.StatusCode = Answer(context.Request, args(1))
            context.Response.Close()
        Loop
    End Sub

    Private Function Answer(request As HttpListenerRequest, token As String) As Integer
        Dim action = request.Url.AbsolutePath.Substring(request.Url.AbsolutePath.LastIndexOf("/"c) + 1)
        If request.HttpMethod <> "POST" OrElse Not fieldsOf.ContainsKey(action) Then Return 404
        Dim form = HttpUtility.ParseQueryString(New StreamReader(request.InputStream).ReadToEnd())
        If fieldsOf(action).Any(Function(name) form(name) Is Nothing) Then Return 400
        If form("auth") <> token Then Return 401
        Console.WriteLine(action & ": " & String.Join(", ", fieldsOf(action).Skip(1).Select(Function(name) name & "=" & form(name))))
        Return 200
    End Function

End Module
