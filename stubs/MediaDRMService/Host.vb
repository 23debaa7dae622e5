' Stand-in host for the DRM web service (MediaDRMService.asmx in this folder), in place of the web
' server that ran it. It serves the folder with ASP.NET on http://127.0.0.1:PORT/, the port given
' on its command line: mono bin/MediaDRMService.exe PORT
Imports System.IO
Imports System.Net
Imports System.Web
Imports System.Web.Hosting

Public Class Host
    Inherits MarshalByRefObject

    Public Shared Sub Main(ByVal args() As String)
        Dim root As String = Path.GetDirectoryName(Path.GetDirectoryName(GetType(Host).Assembly.Location))
        Dim site As Host = CType(ApplicationHost.CreateApplicationHost(GetType(Host), "/", root), Host)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("MediaDRMService stand-in at http://127.0.0.1:" & args(0) & "/MediaDRMService.asmx")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As New MemoryStream
            context.Request.InputStream.CopyTo(body)
            Dim status As Integer
            Dim contentType As String = Nothing
            Dim reply As Byte() = site.Process(context.Request.HttpMethod, context.Request.Url.AbsolutePath.TrimStart("/"c), context.Request.Url.Query.TrimStart("?"c), body.ToArray(), context.Request.ContentType, context.Request.Headers("SOAPAction"), status, contentType)
            context.Response.StatusCode = status
            context.Response.ContentType = contentType
            context.Response.OutputStream.Write(reply, 0, reply.Length)
            context.Response.Close()
        Loop
    End Sub

    ' Runs in ASP.NET's application domain: only strings, numbers and bytes cross to it.
    Public Function Process(ByVal verb As String, ByVal page As String, ByVal query As String, ByVal body As Byte(), ByVal contentType As String, ByVal soapAction As String, ByRef status As Integer, ByRef replyType As String) As Byte()
        Dim request As New Request(page, query, verb, body, contentType, soapAction)
        HttpRuntime.ProcessRequest(request)
        status = request.Status
        replyType = request.ReplyType
        Return request.Reply.ToArray()
    End Function
End Class

' One request from the listener, with the reply that ASP.NET writes for it.
Public Class Request
    Inherits SimpleWorkerRequest
    Private ReadOnly Verb, ContentType, SoapAction As String
    Private ReadOnly Body As Byte()
    Public ReadOnly Reply As New MemoryStream
    Public Status As Integer = 200
    Public ReplyType As String

    Public Sub New(ByVal page As String, ByVal query As String, ByVal verb As String, ByVal body As Byte(), ByVal contentType As String, ByVal soapAction As String)
        MyBase.New(page, query, TextWriter.Null)
        Me.Verb = verb
        Me.Body = body
        Me.ContentType = contentType
        Me.SoapAction = soapAction
    End Sub

    ''' <summary>
    ''' SimpleWorkerRequest always reports GET; this reports the listener's verb instead.
    ''' </summary>
    Public Overrides Function GetHttpVerbName() As String
        Return Verb
    End Function

    ''' <summary>
    ''' SimpleWorkerRequest gives ASP.NET no request body; this hands over the whole body.
    ''' </summary>
    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return Body
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        If index = HeaderContentType Then Return ContentType
        If index = HeaderContentLength Then Return Body.Length.ToString()
        Return MyBase.GetKnownRequestHeader(index)
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        If name = "SOAPAction" Then Return SoapAction
        Return MyBase.GetUnknownRequestHeader(name)
    End Function

    ''' <summary>
    ''' SimpleWorkerRequest ignores the status and headers that ASP.NET sends; these overrides keep
    ''' the status and content type.
    ''' </summary>
    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        Status = statusCode
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        If index = HeaderContentType Then ReplyType = value
    End Sub

    ''' <summary>
    ''' SimpleWorkerRequest writes the reply as text to its TextWriter; this keeps the raw bytes in
    ''' Reply.
    ''' </summary>
    Public Overrides Sub SendResponseFromMemory(ByVal data As Byte(), ByVal length As Integer)
        Reply.Write(data, 0, length)
    End Sub
End Class
