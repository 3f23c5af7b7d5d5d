Imports System.Text.RegularExpressions
Imports System.Threading
Imports Xunit

Public Class Form1Tests

    ''' <summary>
    ''' StartPortal runs during shared initialization and also sets ClosedPort as it goes, so both
    ''' are ready before any test reads them.
    ''' </summary>
    Private Shared ReadOnly PortalUrl As String = StartPortal()

    ' The test's folder, holding the built exe, with the final separator the exe's base directory has.
    Private Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"

    ' The stand-in portal runs on a free port; nothing listens on ClosedPort.
    Private Shared ClosedPort As Integer

    Private Shared Function StartPortal() As String
        ' Binding to port 0 lets the OS choose a free port; the probe is stopped at once so the
        ' portal's HttpListener can bind that same port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ClosedPort = port + 1
        ' Portal.Main loops forever, so it runs on a background thread, which does not keep the
        ' test process alive once the tests end.
        Dim server As New Thread(Sub() Portal.Portal.Main({port.ToString()})) With {.IsBackground = True}
        server.Start()
        Return "http://127.0.0.1:" & port & "/parkiran_jalrenix"
    End Function

    ' Runs a test in an AppDomain whose base directory ends with a separator, as the exe's does and
    ' as Form1 expects; the one xunit gives a test has none. Form1 is shown as the program's start
    ' shows it, on the test's thread, which then pumps its messages.
    Private Shared Sub InKiosk(portal As String, test As Action(Of Form1))
        ' Environment variables belong to the whole process, so the value set here is also seen by
        ' code running in the new domain.
        Environment.SetEnvironmentVariable("JALRENIX_URL", portal)
        Dim domain = AppDomain.CreateDomain("kiosk", Nothing, New AppDomainSetup With {.ApplicationBase = Folder})
        Try
            ' The delegate is stored in the domain's data slot under "test", and RunInDomain reads
            ' it back under the same key.
            domain.SetData("test", test)
            ' DoCallBack takes a parameterless delegate, so the test action reaches RunInDomain
            ' through domain data instead of an argument.
            domain.DoCallBack(AddressOf RunInDomain)
        Finally
            ' Unloading in Finally releases the domain and its form even when the test throws.
            AppDomain.Unload(domain)
        End Try
    End Sub

    Private Shared Sub RunInDomain()
        Try
            SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
            Using form As New Form1()
                form.Show()
                CType(AppDomain.CurrentDomain.GetData("test"), Action(Of Form1))(form)
            End Using
        Catch ex As Exception ' xunit's assertion errors can't cross AppDomains; their text can
            ' Only the text of the original exception crosses back to the calling domain.
            Throw New Exception(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' The loop polls every 10 ms for up to 15 s and pumps messages between checks so queued
    ''' completions can run. For example, a condition that becomes true after 2 s returns True after
    ''' about 2 s; one that never holds returns False after about 15 s.
    ''' </summary>
    Private Shared Function Until(condition As Func(Of Boolean)) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(15)
        Do Until condition() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    <Fact>
    Public Sub StartShowsTheLoadingPageTopMostWithTheMenuDisabled()
        InKiosk(PortalUrl, Sub(form)
                    Assert.True(form.TopMost)
                    Assert.False(form.MenuStrip1.Enabled)
                    Assert.EndsWith("wbap/loading.html", form.WebView22.Source.AbsolutePath)
                    ' The loading page's text arrives asynchronously, so the check polls for it;
                    ' on failure, the control's current text becomes the assertion message.
                    Assert.True(Until(Function() form.WebView22.Text.Contains("Loading the parking portal")), form.WebView22.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub LoadOpensTheStartPageAndEnablesTheMenu()
        InKiosk(PortalUrl, Sub(form)
                    ' The pattern requires a 500-character block from the given character set,
                    ' then the hour stamp, the two fixed parameters, and the same block again
                    ' through the backreference \1. For example, during the 14:00 hour on some
                    ' day, group 2 is that day's yyyyMMdd followed by "-14".
                    Dim match = Regex.Match(form.WebView21.Source.OriginalString, "^" & Regex.Escape(Form1.URLnya) &
                        "/\?([A-Za-z0-9~_!^-]{500})&gocroot=(\d{8}-\d{2})&vb_name=parkir_jalrenix&vb_ver=1\.0&\1$")
                    Assert.True(match.Success, form.WebView21.Source.OriginalString)
                    Assert.Equal(DateTime.Now.ToString("yyyyMMdd-HH"), match.Groups(2).Value)
                    Assert.True(Until(Function() form.MenuStrip1.Enabled))
                    Assert.Equal(100, form.ProgressBar1.Value)
                End Sub)
    End Sub

    <Fact>
    Public Sub TitleShowsTheClock()
        InKiosk(PortalUrl, Sub(form)
                    Assert.True(Until(Function() form.Text.StartsWith("SOFTWARE PARKING JALRENIX  " & DateTime.Now.ToLongDateString & "  ")))
                    Assert.Matches("  \d\d:\d\d:\d\d WIB$", form.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub PortalCheckShowsThePortalOrTheMalfunctionPage()
        InKiosk(PortalUrl, Sub(form)
                               Assert.True(Until(Function() form.WebView21.Visible))
                               Assert.False(form.WebView22.Visible)
                               Assert.False(form.ProgressBar2.Visible)
                           End Sub)
        ' Down, answering 404, and slow: taking the connection and closing it 3 s later with no answer.
        Dim slow As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        slow.Start()
        Call New Thread(Sub()
                            Do
                                Dim client = slow.AcceptTcpClient()
                                ' Task.Delay closes each connection 3 s later without blocking the
                                ' accept loop, so several held connections can be open at once.
                                Task.Delay(3000).ContinueWith(Sub(t) client.Close())
                            Loop
                        End Sub) With {.IsBackground = True}.Start()
        For Each down In {"http://127.0.0.1:" & ClosedPort & "/parkiran_jalrenix", PortalUrl & "/missing",
                          "http://127.0.0.1:" & CType(slow.LocalEndpoint, Net.IPEndPoint).Port & "/parkiran_jalrenix"}
            InKiosk(down, Sub(form)
                              ' The window keeps answering while a check waits on the portal.
                              Dim last = DateTime.Now, longest = TimeSpan.Zero
                              ' Polls normally come about 10 ms apart, so a gap longer than 1 s
                              ' means the UI thread was blocked between two polls.
                              Assert.True(Until(Function()
                                                    Dim now = DateTime.Now
                                                    If now - last > longest Then longest = now - last
                                                    last = now
                                                    Return form.WebView22.Source.AbsolutePath.EndsWith("wbap/index.html")
                                                End Function))
                              Assert.True(longest < TimeSpan.FromSeconds(1), "froze for " & longest.ToString())
                              Assert.True(form.WebView22.Visible)
                              Assert.False(form.WebView21.Visible)
                          End Sub)
        Next
    End Sub

    <Fact>
    Public Sub MenuItemsOpenTheirPortalPages()
        InKiosk(PortalUrl, Sub(form)
                               Assert.True(Until(Function() form.MenuStrip1.Enabled))
                               For Each pair In New Dictionary(Of ToolStripMenuItem, String) From {
                                   {form.HomeToolStripMenuItem, "/"}, {form.LOGINToolStripMenuItem, "/login.php"},
                                   {form.LogoutToolStripMenuItem, "/logout.php"}, {form.POSKELUARToolStripMenuItem, "/pos_keluar.php"},
                                   {form.PosToolStripMenuItem, "/laporan_parking.php"}, {form.CariNOPOLToolStripMenuItem, "/laporan_nopol.php"},
                                   {form.ChangePasswordToolStripMenuItem, "/profile_edit.php"},
                                   {form.LockScreenToolStripMenuItem, "/lockscreen.php"}, {form.UnlockscreenToolStripMenuItem, "/unlockscreen.php"}}
                                   Dim page = "/parkiran_jalrenix/app" & pair.Value
                                   ' Hiding the view first means Visible being True afterwards
                                   ' shows that the click made it visible again.
                                   form.WebView21.Visible = False
                                   pair.Key.PerformClick()
                                   Assert.True(form.WebView21.Visible, page)
                                   Assert.True(Until(Function() form.WebView21.Text.EndsWith("page: " & page)), form.WebView21.Text)
                                   Assert.Equal(page, form.WebView21.Source.AbsolutePath)
                               Next
                           End Sub)
    End Sub

    <Fact>
    Public Sub SecondStartHandsOverToTheRunningInstance()
        Dim exe = Folder & "SOFTWAREPARKINGJALRENIX.exe"
        ' Runs the built executable under mono as separate processes.
        Using first = Process.Start("mono", exe)
            Try
                ' The pause gives the first instance time to start up before the second one
                ' launches.
                Thread.Sleep(5000)
                Using second = Process.Start("mono", exe)
                    ' The second instance has to exit within 20 s while the first keeps running.
                    Assert.True(second.WaitForExit(20000))
                End Using
                Assert.False(first.HasExited)
            Finally
                ' Killing the first instance in Finally keeps it from outliving a failed test.
                If Not first.HasExited Then first.Kill()
            End Try
        End Using
    End Sub
End Class
