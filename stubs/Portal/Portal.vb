' Stand-in for the parking portal, a whole web application that can't be reached from here: a
' small HTTP server on 127.0.0.1 at the port given on its command line. It answers the portal's
' start page and the pages that the kiosk's menu opens with a page naming the page and the query
' string it was asked with, and 404 for any other path. No login, no parking data.
Imports System.Net
Imports System.Text

Public Module Portal
    Private ReadOnly Pages As String() = {"", "/", "/app/", "/app/login.php", "/app/logout.php", "/app/pos_keluar.php",
        "/app/laporan_parking.php", "/app/laporan_nopol.php", "/app/profile_edit.php", "/app/lockscreen.php", "/app/unlockscreen.php"}
    Private Const Root As String = "/parkiran_jalrenix"

    Public Sub Main(args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Do
            Dim context = listener.GetContext()
            Dim path = context.Request.Url.AbsolutePath
            Dim known = path.StartsWith(Root) AndAlso Pages.Contains(path.Substring(Root.Length))
            Dim body = If(known, "<html><body><h1>Parking portal stand-in</h1>" & vbLf & "<p>query: " &
                WebUtility.HtmlEncode(context.Request.Url.Query) & "</p>" & vbLf & "<p>page: " & path & "</p></body></html>", "not found")
            context.Response.StatusCode = If(known, 200, 404)
            Dim bytes = Encoding.UTF8.GetBytes(body)
            context.Response.ContentType = "text/html; charset=utf-8"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
