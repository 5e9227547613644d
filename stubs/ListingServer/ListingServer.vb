' A stand-in for IIS's directory browsing, so that HTTP File Explorer has a site to browse here.
' It serves a real folder on 127.0.0.1: folders as IIS-style listings, files as their bytes, and
' asks for a Basic login when it is given a user name and a password.
' Usage: ListingServer.exe port folder [username password]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

Public Module ListingServer

    Sub Main(ByVal args() As String)
        If args.Length < 2 Then
            Console.WriteLine("Usage: ListingServer.exe port folder [username password]")
            Exit Sub
        End If
        If args.Length >= 4 Then
            Start(CInt(args(0)), args(1), args(2), args(3))
        Else
            Start(CInt(args(0)), args(1), Nothing, Nothing)
        End If
        Console.WriteLine("Serving " & Path.GetFullPath(args(1)) & " at http://127.0.0.1:" & args(0) & "/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts serving root at http://127.0.0.1:port/ on background threads. A user name other than
    ''' Nothing makes every request log in. Stop the returned listener to end.
    ''' </summary>
    Public Function Start(ByVal port As Integer, ByVal root As String, ByVal user As String, ByVal password As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim loopThread As New Thread(
            Sub()
                While listener.IsListening
                    Try
                        Dim ctx As HttpListenerContext = listener.GetContext()
                        ThreadPool.QueueUserWorkItem(Sub(state) Serve(ctx, root, user, password))
                    Catch ex As Exception
                        ' The listener was stopped.
                    End Try
                End While
            End Sub)
        loopThread.IsBackground = True
        loopThread.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal ctx As HttpListenerContext, ByVal root As String, ByVal user As String, ByVal password As String)
        Dim req As HttpListenerRequest = ctx.Request
        Dim resp As HttpListenerResponse = ctx.Response
        Try
            If user IsNot Nothing Then
                Dim expected As String = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(user & ":" & password))
                If req.Headers("Authorization") <> expected Then
                    resp.StatusCode = 401
                    resp.AddHeader("WWW-Authenticate", "Basic realm=""ListingServer""")
                    Exit Sub
                End If
            End If

            Dim urlPath As String = Uri.UnescapeDataString(req.Url.AbsolutePath)
            Dim localPath As String = Path.Combine(root, urlPath.TrimStart("/"c))

            If Directory.Exists(localPath) Then
                If Not urlPath.EndsWith("/") Then
                    resp.Redirect(req.Url.GetLeftPart(UriPartial.Path) & "/")
                Else
                    Dim body() As Byte = Encoding.UTF8.GetBytes(Listing(req, urlPath, localPath))
                    resp.ContentType = "text/html; charset=utf-8"
                    resp.ContentLength64 = body.Length
                    resp.OutputStream.Write(body, 0, body.Length)
                End If
            ElseIf File.Exists(localPath) Then
                Dim body() As Byte = File.ReadAllBytes(localPath)
                resp.ContentType = "application/octet-stream"
                resp.ContentLength64 = body.Length
                resp.OutputStream.Write(body, 0, body.Length)
            Else
                resp.StatusCode = 404
            End If
        Catch ex As Exception
            Console.WriteLine(req.Url.ToString() & ": " & ex.Message)
        Finally
            resp.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The page IIS writes for a folder: the title "host - /path/", then a pre block of lines ended
    ''' by br, each the date padded to 39 characters, "&amp;lt;dir&amp;gt;" or the size, and a link.
    ''' </summary>
    Private Function Listing(ByVal req As HttpListenerRequest, ByVal urlPath As String, ByVal localPath As String) As String
        Dim title As String = req.Url.Host & " - " & urlPath
        Dim href As String = req.Url.AbsolutePath
        Dim sb As New StringBuilder
        sb.Append("<html><head><title>" & title & "</title></head><body><H1>" & title & "</H1><hr>" & vbCrLf & vbCrLf)
        sb.Append("<pre><A HREF=""" & href.Substring(0, href.TrimEnd("/"c).LastIndexOf("/"c) + 1) & """>[To Parent Directory]</A><br><br>")
        For Each d As String In Directory.GetDirectories(localPath)
            AppendLine(sb, Directory.GetLastWriteTime(d), "&lt;dir&gt;", href, Path.GetFileName(d), "/")
        Next
        For Each f As String In Directory.GetFiles(localPath)
            AppendLine(sb, File.GetLastWriteTime(f), New FileInfo(f).Length.ToString(), href, Path.GetFileName(f), "")
        Next
        sb.Append("</pre><hr></body></html>")
        Return sb.ToString()
    End Function

    Private Sub AppendLine(ByVal sb As StringBuilder, ByVal dt As Date, ByVal sizeOrDir As String, ByVal href As String, ByVal name As String, ByVal slash As String)
        sb.Append(dt.ToString("M/d/yyyy h:mm tt", Globalization.CultureInfo.InvariantCulture).PadRight(39))
        sb.Append(sizeOrDir & " <A HREF=""" & href & Uri.EscapeDataString(name) & slash & """>" & name & "</A><br>")
    End Sub

End Module
