' Stand-in for the browser control of the Microsoft.Web.WebView2 package, which needs Windows and
' the Edge runtime. Off Windows the kiosk builds against this instead. It holds only what Form1
' uses: a navigation loads the address (a file from disk, an http page over HTTP) and shows the
' page's text, or why it could not be loaded, in the control.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Microsoft.Web.WebView2.Core

Namespace Microsoft.Web.WebView2.WinForms
    Public Class WebView2
        Inherits Control
        Implements ISupportInitialize

        Private _source As Uri

        Public Property AllowExternalDrop As Boolean
        Public Property CreationProperties As Object
        Public Property DefaultBackgroundColor As Color
        Public Property ZoomFactor As Double
        ''' <summary>Nothing until the first navigation has completed, as with the real control.</summary>
        Public Property CoreWebView2 As CoreWebView2

        Public Event NavigationStarting(sender As Object, e As CoreWebView2NavigationStartingEventArgs)
        Public Event NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs)

        Public Property Source As Uri
            Get
                Return _source
            End Get
            Set(value As Uri)
                _source = value
                RaiseEvent NavigationStarting(Me, New CoreWebView2NavigationStartingEventArgs())
                Dim client As New WebClient()
                AddHandler client.DownloadStringCompleted, AddressOf Loaded
                client.DownloadStringAsync(value)
            End Set
        End Property

        ' Raised on the thread that started the navigation, through its synchronization context.
        Private Sub Loaded(sender As Object, e As DownloadStringCompletedEventArgs)
            Text = If(e.Error Is Nothing, WebUtility.HtmlDecode(Regex.Replace(e.Result, "<[^>]*>", "")), e.Error.Message)
            Invalidate()
            If CoreWebView2 Is Nothing Then CoreWebView2 = New CoreWebView2(Me)
            RaiseEvent NavigationCompleted(Me, New CoreWebView2NavigationCompletedEventArgs())
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(DefaultBackgroundColor)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Color.Black, TextFormatFlags.WordBreak)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Microsoft.Web.WebView2.Core
    Public Class CoreWebView2
        Private ReadOnly _view As WinForms.WebView2

        Friend Sub New(view As WinForms.WebView2)
            _view = view
        End Sub

        Public Sub Navigate(uri As String)
            _view.Source = New Uri(uri)
        End Sub
    End Class

    Public Class CoreWebView2NavigationStartingEventArgs
        Inherits EventArgs
    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
    End Class
End Namespace
