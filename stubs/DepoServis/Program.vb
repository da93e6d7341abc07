' Stand-in for the head-office SOAP web service (deposerviceerp.asmx): the program start and
' the hosting. Mono's ASP.NET runs the Servis class in its own domain; an HttpListener inside
' that domain hands each request to HttpRuntime through a SimpleWorkerRequest.
Imports System.Net
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

Module Program

    Sub Main(args As String())
        Dim port As Integer = 12256
        If args.Length > 0 Then port = Integer.Parse(args(0))
        Dim exeKlasor As String = AppDomain.CurrentDomain.BaseDirectory
        Dim exeYolu As String = GetType(Program).Assembly.Location
        Dim depoDosya As String = Path.Combine(exeKlasor, "DepoServis.db")
        If args.Length > 1 Then depoDosya = Path.GetFullPath(args(1))

        ' The site folder is made at run time: the .asmx page and bin/ with this exe.
        Dim site As String = Path.Combine(Path.GetTempPath(), "DepoServis_" & port)
        Directory.CreateDirectory(Path.Combine(site, "bin"))
        File.WriteAllText(Path.Combine(site, "deposerviceerp.asmx"),
                          "<%@ WebService Language=""VB"" Class=""DepoServis.Servis, DepoServis"" %>")
        File.Copy(exeYolu, Path.Combine(site, "bin", "DepoServis.exe"), True)
        Dim pdb As String = Path.ChangeExtension(exeYolu, ".pdb")
        If File.Exists(pdb) Then File.Copy(pdb, Path.Combine(site, "bin", "DepoServis.pdb"), True)

        Dim h As Host = CType(ApplicationHost.CreateApplicationHost(GetType(Host), "/", site), Host)
        h.Baslat(port, depoDosya, exeKlasor)
        Console.WriteLine("DepoServis hazır: http://127.0.0.1:" & port & "/deposerviceerp.asmx")
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module

' Lives in the ASP.NET domain: opens the store and runs the listener there.
Public Class Host
    Inherits MarshalByRefObject

    Private dinleyici As HttpListener

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    Public Sub Baslat(port As Integer, depoDosya As String, seedKlasor As String)
        Depo.Ac(depoDosya, seedKlasor)
        dinleyici = New HttpListener()
        dinleyici.Prefixes.Add("http://127.0.0.1:" & port & "/")
        dinleyici.Start()
        Dim t As New Thread(AddressOf Dinle)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub Dinle()
        Do
            Dim ctx As HttpListenerContext = dinleyici.GetContext()
            ThreadPool.QueueUserWorkItem(AddressOf Isle, ctx)
        Loop
    End Sub

    Private Sub Isle(durum As Object)
        Dim ctx As HttpListenerContext = CType(durum, HttpListenerContext)
        Try
            Dim wr As New IstekIsleyici(ctx)
            HttpRuntime.ProcessRequest(wr)
            wr.Bitti.WaitOne()
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            Try
                ctx.Response.StatusCode = 500
            Catch
            End Try
        Finally
            Try
                ctx.Response.Close()
            Catch
            End Try
        End Try
    End Sub

End Class

' Passes one HttpListenerContext to ASP.NET: verb, headers, body in; status, headers, body out.
Public Class IstekIsleyici
    Inherits SimpleWorkerRequest

    Private ctx As HttpListenerContext
    Private govde As Byte()
    Public Bitti As New ManualResetEvent(False)

    Public Sub New(c As HttpListenerContext)
        MyBase.New(c.Request.Url.AbsolutePath.TrimStart("/"c), c.Request.Url.Query.TrimStart("?"c), Nothing)
        ctx = c
        Using ms As New MemoryStream()
            c.Request.InputStream.CopyTo(ms)
            govde = ms.ToArray()
        End Using
    End Sub

    Public Overrides Function GetHttpVerbName() As String
        Return ctx.Request.HttpMethod
    End Function

    Public Overrides Function GetUriPath() As String
        Return ctx.Request.Url.AbsolutePath
    End Function

    Public Overrides Function GetFilePath() As String
        Return ctx.Request.Url.AbsolutePath
    End Function

    Public Overrides Function GetRawUrl() As String
        Return ctx.Request.RawUrl
    End Function

    Public Overrides Function GetQueryString() As String
        Return ctx.Request.Url.Query.TrimStart("?"c)
    End Function

    Public Overrides Function GetHttpVersion() As String
        Return "HTTP/" & ctx.Request.ProtocolVersion.ToString()
    End Function

    Public Overrides Function GetRemoteAddress() As String
        Return ctx.Request.RemoteEndPoint.Address.ToString()
    End Function

    Public Overrides Function GetLocalPort() As Integer
        Return ctx.Request.LocalEndPoint.Port
    End Function

    Public Overrides Function GetKnownRequestHeader(index As Integer) As String
        Return ctx.Request.Headers(HttpWorkerRequest.GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeader(name As String) As String
        Return ctx.Request.Headers(name)
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Dim liste As New List(Of String())
        For Each ad As String In ctx.Request.Headers.AllKeys
            If HttpWorkerRequest.GetKnownRequestHeaderIndex(ad) < 0 Then
                liste.Add(New String() {ad, ctx.Request.Headers(ad)})
            End If
        Next
        Return liste.ToArray()
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return govde
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Function GetTotalEntityBodyLength() As Integer
        Return govde.Length
    End Function

    Public Overrides Function ReadEntityBody(buffer As Byte(), size As Integer) As Integer
        Return 0
    End Function

    Public Overrides Sub SendStatus(statusCode As Integer, statusDescription As String)
        ctx.Response.StatusCode = statusCode
        ctx.Response.StatusDescription = statusDescription
    End Sub

    Public Overrides Sub SendKnownResponseHeader(index As Integer, value As String)
        Dim ad As String = HttpWorkerRequest.GetKnownResponseHeaderName(index)
        If ad = "Content-Type" Then
            ctx.Response.ContentType = value
        ElseIf ad <> "Content-Length" AndAlso ad <> "Transfer-Encoding" AndAlso ad <> "Connection" Then
            ctx.Response.Headers(ad) = value
        End If
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(name As String, value As String)
        ctx.Response.Headers(name) = value
    End Sub

    Public Overrides Sub SendResponseFromMemory(data As Byte(), length As Integer)
        ctx.Response.OutputStream.Write(data, 0, length)
    End Sub

    Public Overrides Sub FlushResponse(finalFlush As Boolean)
        ctx.Response.OutputStream.Flush()
    End Sub

    Public Overrides Sub EndOfRequest()
        Bitti.Set()
    End Sub

End Class
