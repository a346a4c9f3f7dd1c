' Stand-in for the feeder web server: serves this folder's BELRAVELFeeder.asmx on http://127.0.0.1:8765/ through
' Mono's own ASP.NET runtime (an HttpListener hands each request to HttpRuntime in an ASP.NET application domain),
' and the components' zips the user's menus point at (downloads/NAME.zip).
Imports System.IO.Compression
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Web.Hosting

''' <summary>
''' Listens on Prefix and answers one request at a time in a single loop. A path downloads/NAME.zip
''' goes to SendZip with the folder NAME/bin next to the application folder, which is the parent of
''' the assembly's folder. Any other request is copied into strings and bytes and passed to Host in
''' the ASP.NET application domain. Host runs HttpRuntime over a WorkerRequest and waits on Done
''' until EndOfRequest, then returns the status, content type and body. An exception is printed and
''' answered with status 500.
''' </summary>
Module Program
    Public Const Prefix As String = "http://127.0.0.1:8765/"

    Sub Main()
        Dim appFolder As String = Path.GetDirectoryName(Path.GetDirectoryName(GetType(Host).Assembly.Location))
        Dim aspNet As Host = CType(ApplicationHost.CreateApplicationHost(GetType(Host), "/", appFolder), Host)
        Dim listener As New HttpListener
        listener.Prefixes.Add(Prefix)
        listener.Start()
        Console.WriteLine("Feeder stand-in listening on " & Prefix)
        Do
            Dim c As HttpListenerContext = listener.GetContext()
            Try
                Dim page As String = c.Request.Url.AbsolutePath.TrimStart("/"c)
                If page.StartsWith("downloads/") AndAlso page.EndsWith(".zip") Then
                    SendZip(c.Response, Path.Combine(Path.GetDirectoryName(appFolder), Path.GetFileNameWithoutExtension(page), "bin"))
                    Continue Do
                End If
                Dim body As New MemoryStream
                c.Request.InputStream.CopyTo(body)
                Dim headers As String()() = c.Request.Headers.AllKeys.Select(Function(k) New String() {k, c.Request.Headers(k)}).ToArray
                Dim r As Object() = aspNet.Process(c.Request.HttpMethod, c.Request.Url.AbsolutePath.TrimStart("/"c), c.Request.Url.Query.TrimStart("?"c), headers, body.ToArray)
                c.Response.StatusCode = CInt(r(0))
                c.Response.ContentType = CStr(r(1))
                Dim output As Byte() = CType(r(2), Byte())
                c.Response.OutputStream.Write(output, 0, output.Length)
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                c.Response.StatusCode = 500
            End Try
            c.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Answers downloads/NAME.zip with the files of stubs/NAME/bin zipped (an entry for each folder first, since the
    ''' launcher's unzipping makes no folder of its own), or 404 when there is no such folder.
    ''' </summary>
    Sub SendZip(ByVal Response As HttpListenerResponse, ByVal Folder As String)
        If Not Directory.Exists(Folder) Then
            Response.StatusCode = 404
        Else
            Dim zip As New MemoryStream
            Using z As New ZipArchive(zip, ZipArchiveMode.Create, True)
                For Each d As String In Directory.GetDirectories(Folder, "*", SearchOption.AllDirectories)
                    z.CreateEntry(d.Substring(Folder.Length + 1).Replace("\"c, "/"c) & "/")
                Next
                For Each f As String In Directory.GetFiles(Folder, "*", SearchOption.AllDirectories)
                    Using s As Stream = z.CreateEntry(f.Substring(Folder.Length + 1).Replace("\"c, "/"c)).Open, fs As FileStream = File.OpenRead(f)
                        fs.CopyTo(s)
                    End Using
                Next
            End Using
            Response.ContentType = "application/zip"
            Response.ContentLength64 = zip.Length
            zip.WriteTo(Response.OutputStream)
        End If
        Response.Close()
    End Sub
End Module

''' <summary>Lives in the ASP.NET application domain and runs one request there.</summary>
Public Class Host
    Inherits MarshalByRefObject

    ''' <summary>Returns status, content type and body.</summary>
    Public Function Process(ByVal Verb As String, ByVal Page As String, ByVal Query As String, ByVal Headers As String()(), ByVal Body As Byte()) As Object()
        Dim wr As New WorkerRequest(Verb, Page, Query, Headers, Body)
        HttpRuntime.ProcessRequest(wr)
        wr.Done.WaitOne()
        Return New Object() {wr.Status, wr.ContentType, wr.Output.ToArray}
    End Function

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function
End Class

''' <summary>One request as HttpRuntime sees it: verb, headers and body in, status, content type and body out.</summary>
Public Class WorkerRequest
    Inherits SimpleWorkerRequest

    Private ReadOnly _verb As String, _headers As String()(), _body As Byte()
    Public Status As Integer = 200, ContentType As String = "text/html"
    Public ReadOnly Output As New MemoryStream, Done As New ManualResetEvent(False)

    Public Sub New(ByVal Verb As String, ByVal Page As String, ByVal Query As String, ByVal Headers As String()(), ByVal Body As Byte())
        MyBase.New(Page, Query, TextWriter.Null)
        _verb = Verb : _headers = Headers : _body = Body
    End Sub

    Public Overrides Function GetHttpVerbName() As String
        Return _verb
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Dim h As String() = _headers.FirstOrDefault(Function(x) String.Equals(x(0), name, StringComparison.OrdinalIgnoreCase))
        Return If(h Is Nothing, Nothing, h(1))
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return GetUnknownRequestHeader(GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Return _headers
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return _body
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Function GetTotalEntityBodyLength() As Integer
        Return _body.Length
    End Function

    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        Status = statusCode
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        If index = HeaderContentType Then ContentType = value
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data As Byte(), ByVal length As Integer)
        Output.Write(data, 0, length)
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data As IntPtr, ByVal length As Integer)
        Dim b(length - 1) As Byte
        Marshal.Copy(data, b, 0, length)
        Output.Write(b, 0, length)
    End Sub

    Public Overrides Sub EndOfRequest()
        Done.Set()
    End Sub
End Class
