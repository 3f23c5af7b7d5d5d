Imports System.Text.RegularExpressions
Imports System.Threading
Imports Xunit

Public Class Form1Tests

    ' Runs a test in an AppDomain whose base directory ends with a separator, as the exe's does and
    ' as Form1 expects; the one xunit gives a test has none. Form1 is shown as the program's start
    ' shows it, on the test's thread, which then pumps its messages.
    Private Shared Sub InKiosk(test As Action(Of Form1))
        Dim domain = AppDomain.CreateDomain("kiosk", Nothing, New AppDomainSetup With {
            .ApplicationBase = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"})
        Try
            domain.SetData("test", test)
            domain.DoCallBack(AddressOf RunInDomain)
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    Private Shared Sub RunInDomain()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Using form As New Form1()
            form.Show()
            CType(AppDomain.CurrentDomain.GetData("test"), Action(Of Form1))(form)
        End Using
    End Sub

    Private Shared Function Until(condition As Func(Of Boolean), Optional seconds As Integer = 15) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do Until condition() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    <Fact>
    Public Sub StartShowsTheLoadingPageTopMostWithTheMenuDisabled()
        InKiosk(Sub(form)
                    Assert.True(form.TopMost)
                    Assert.False(form.MenuStrip1.Enabled)
                    Assert.EndsWith("wbap/loading.html", form.WebView22.Source.AbsolutePath)
                    Assert.True(Until(Function() form.WebView22.Text.Contains("Loading the parking portal")), form.WebView22.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub LoadOpensTheStartPageAndEnablesTheMenu()
        InKiosk(Sub(form)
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
        InKiosk(Sub(form)
                    Assert.True(Until(Function() form.Text.StartsWith("SOFTWARE PARKING JALRENIX  " & DateTime.Now.ToLongDateString & "  ")))
                    Assert.Matches("  \d\d:\d\d:\d\d WIB$", form.Text)
                End Sub)
    End Sub
End Class
