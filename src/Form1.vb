' Runs a maximized, topmost window that shows a web portal in WebView21 and local fallback pages
' from the wbap folder in WebView22. On load, it starts the portal with a randomized query string.
' Timer1 then probes the portal base URL every five seconds and switches which view is visible
' depending on whether a response arrived. Each menu item shows WebView21 and navigates it to a
' page under URLmenu. MenuStrip1 is enabled after WebView21 completes a navigation, and Timer2
' keeps a clock in the title bar.
Imports System.ComponentModel
Imports System.Net
Imports System.Reflection.Emit
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Web.WebView2.Winforms
Imports Microsoft.Web.WebView2.Core

Public Class Form1
    ''' <summary>
    ''' The wbap page paths are appended to this value with no separator added.
    ''' </summary>
    Private PathExenya As String = AppDomain.CurrentDomain.BaseDirectory()
    '--------------- URL List ----------------
    ' JALRENIX_URL points the kiosk at another portal, such as the stand-in in stubs/Portal.
    Public Shared ReadOnly URLnya As String = If(Environment.GetEnvironmentVariable("JALRENIX_URL"), "https://public-services.example/parkiran_jalrenix")
    ''' <summary>
    ''' Menu pages live under the /app path, so the login item opens URLnya &amp; "/app/login.php".
    ''' </summary>
    Public Shared ReadOnly URLmenu As String = URLnya & "/app"

    '--------------- limiter ----------------------
    Private ReadOnly prng As New Random
    ''' <summary>
    ''' These bounds are passed to prng.Next(minCH, maxCH + 1), and with both at 500 that call
    ''' returns 500 every time.
    ''' </summary>
    Private Const minCH As Integer = 500
    Private Const maxCH As Integer = 500

    ''' <summary>
    ''' Holds 67 characters, and each has an equal chance of being picked.
    ''' </summary>
    Private Const randCH As String =
        "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789~_-!^" ' <-- Available characters for random string

    Public Event StartupNextInstance(sender As Object, e As StartupNextInstanceEventArgs)

    ''' <summary>
    ''' Builds the string by drawing one random character from randCH on each loop pass. The loop
    ''' bound is evaluated once, so with the current limits the result is always 500 characters
    ''' long.
    ''' </summary>
    Private Function RandomString() As String

        Dim sb = New StringBuilder()
        For cnt As Integer = 1 To prng.Next(minCH, maxCH + 1)
            sb.Append(randCH.Substring(prng.Next(0, randCH.Length), 1))
        Next

        Return sb.ToString()
    End Function

    'loading
    '---- membuat tampilan ---

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Timer1.Enabled = True
        ' At 5000 ms, the first portal check runs about five seconds after load, and the local
        ' loading page is shown until then.
        Timer1.Interval = 5000
        Timer2.Enabled = True
        '-------- menampilkan waktu running ------
        WebView22.Source = New Uri(PathExenya & "wbap\loading.html")

        ' The same random string is placed at both ends of the query, around a gocroot value that
        ' changes once per hour and fixed name and version fields.
        Dim RandomChars = RandomString()
        ProgressBar1.Enabled = True
        ' A fresh random string on every load makes each start URL distinct.
        WebView21.Source = New Uri(URLnya + "/?" & RandomChars + "&gocroot=" +
                                   DateTime.Now.ToString("yyyyMMdd-HH") + "&vb_name=parkir_jalrenix&vb_ver=1.0&" & RandomChars)
        Me.TopMost = True
        ' Re-raises the application's StartupNextInstance through this form's own event so that
        ' the handler below can respond to it.
        AddHandler My.Application.StartupNextInstance, Sub(s, args) RaiseEvent StartupNextInstance(s, args)
    End Sub

    Private Async Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick


        ' The request waits off the UI thread, and the timer pauses so that one check runs at a time.
        ' A 4xx or 5xx status also throws inside UrlIsValid and counts as unreachable.
        Timer1.Enabled = False
        ' Only the base URL is probed, not the URLmenu pages.
        If Await UrlIsValid(URLnya) = True Then
            WebView21.Visible = True
            WebView21.Enabled = True
            WebView22.Visible = False
            WebView22.Enabled = False
        Else

            ' The fallback page is reloaded on every failed tick, so it restarts every five
            ' seconds while the portal stays unreachable.
            WebView22.Visible = True
            WebView22.Enabled = True
            '------------ loading index malfubction
            WebView22.Source = New Uri(PathExenya + "wbap\index.html")
            WebView21.Visible = False
            WebView21.Enabled = False
        End If
        Timer1.Enabled = True
    End Sub


    ''' <summary>
    ''' Returns True only when GetResponse completes without throwing, and any exception, such as a
    ''' timeout or DNS failure, yields False. The blocking GetResponse runs on a pool thread through
    ''' Task.Run, and the Await resumes on the UI thread, which lets the Finally block touch
    ''' ProgressBar2.
    ''' </summary>
    Private Async Function UrlIsValid(ByVal url As String) As Task(Of Boolean)
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Try

            request = WebRequest.CreateHttp(url)
            response = CType(Await Task.Run(AddressOf request.GetResponse), HttpWebResponse)
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' Closing the response releases the connection before the next probe, and ProgressBar2
            ' is hidden after the first check whatever its outcome.
            If response IsNot Nothing Then
                response.Close()
            End If
            ProgressBar2.Enabled = False
            ProgressBar2.Visible = False
        End Try
    End Function


    Private Sub MyApplication_StartupNextInstance(sender As Object, e As StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        ' Asks the framework to bring this running instance to the foreground when another launch
        ' is reported.
        e.BringToForeground = True
    End Sub


    Private Sub WebView21_NavigationStarting(sender As Object, e As CoreWebView2NavigationStartingEventArgs) Handles WebView21.NavigationStarting

        ' NavigationCompleted also fires for failed navigations, so the bar reaches 100 either
        ' way.
        ProgressBar1.Value = 1

    End Sub
    Private Sub WebView21_NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles WebView21.NavigationCompleted

        ProgressBar1.Value = 100
        ' Because the menu is enabled here, its handlers run after WebView21 has a CoreWebView2,
        ' which they call directly.
        MenuStrip1.Enabled = True
    End Sub
    '=============CLICK 

    Private Sub EXITToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EXITToolStripMenuItem.Click
        End
    End Sub

    Private Sub LOGINToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LOGINToolStripMenuItem.Click
        WebView21.Enabled = True
        WebView21.Visible = True
        ' WebView21 is re-shown first because Timer1 may have hidden it, and the next failed probe
        ' can hide it again.
        WebView21.CoreWebView2.Navigate(URLmenu & "/login.php")
    End Sub

    Private Sub POSKELUARToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles POSKELUARToolStripMenuItem.Click

        WebView21.Enabled = True
        WebView21.Visible = True
        WebView21.CoreWebView2.Navigate(URLmenu & "/pos_keluar.php")
    End Sub


    Private Sub HomeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HomeToolStripMenuItem.Click
        WebView21.Enabled = True
        WebView21.Visible = True
        WebView21.CoreWebView2.Navigate(URLmenu & "/")
    End Sub

    Private Sub LogoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogoutToolStripMenuItem.Click
        WebView21.Enabled = True
        WebView21.Visible = True
        WebView21.CoreWebView2.Navigate(URLmenu & "/logout.php")
    End Sub


    Private Sub PosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PosToolStripMenuItem.Click
        WebView21.Enabled = True
        WebView21.Visible = True
        WebView21.CoreWebView2.Navigate(URLmenu & "/laporan_parking.php")

    End Sub

    Private Sub LockScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LockScreenToolStripMenuItem.Click
        WebView21.Enabled = True
        WebView21.Visible = True
        WebView21.CoreWebView2.Navigate(URLmenu & "/lockscreen.php")
    End Sub

    Private Sub UnlockscreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnlockscreenToolStripMenuItem.Click
        WebView21.Enabled = True
        WebView21.Visible = True
        WebView21.CoreWebView2.Navigate(URLmenu & "/unlockscreen.php")
    End Sub


    Private Sub ChangePasswordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        WebView21.Enabled = True
        WebView21.Visible = True
        WebView21.CoreWebView2.Navigate(URLmenu & "/profile_edit.php")
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' ToLongDateString follows the current culture, while the time uses a fixed 24-hour format
        ' with a literal WIB suffix.
        Me.Text = "SOFTWARE PARKING JALRENIX  " + DateTime.Now.ToLongDateString + "  " + DateTime.Now.ToString("HH:mm:ss WIB")
    End Sub

    ''' <summary>
    ''' Follows the same show-then-navigate pattern as the other menu handlers.
    ''' </summary>
    Private Sub CariNOPOLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariNOPOLToolStripMenuItem.Click
        WebView21.Enabled = True
        WebView21.Visible = True
        WebView21.CoreWebView2.Navigate(URLmenu & "/laporan_nopol.php")

    End Sub
End Class
