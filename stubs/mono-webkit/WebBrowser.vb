' Stand-in for a browser engine: Mono's WinForms WebBrowser loads the assembly mono-webkit and
' creates Mono.WebKit.WebBrowser when MONO_BROWSER_ENGINE=webkit. It loads pages with WebClient,
' parses them with HtmlAgilityPack and shows the current markup as text; it runs no scripts and
' draws no page. Members that Mono's WebBrowser does not need are plain defaults.
Namespace Mono.WebKit

    Public Class WebBrowser
        Implements IWebBrowser, INavigation

        Private Host As Windows.Forms.Control
        Private ReadOnly View As New Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = Windows.Forms.ScrollBars.Both, .Dock = Windows.Forms.DockStyle.Fill}
        Private ReadOnly History As New List(Of String)
        Private Position As Integer = -1
        Private Pending As String
        Private Page As Element

        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean Implements IWebBrowser.Load
            Host = Windows.Forms.Control.FromHandle(handle)
            Host.Controls.Add(View)
            Return True
        End Function

        Public ReadOnly Property Document As IDocument Implements IWebBrowser.Document
            Get
                Return Page
            End Get
        End Property

        Public ReadOnly Property Navigation As INavigation Implements IWebBrowser.Navigation
            Get
                Return Me
            End Get
        End Property

        'The page is loaded after Navigate has returned, on the window's thread.
        Public Sub Go(ByVal url As String) Implements INavigation.Go
            If Not url.Contains("://") Then url = "http://" & url
            History.RemoveRange(Position + 1, History.Count - Position - 1)
            History.Add(url)
            Open(History.Count - 1)
        End Sub

        Private Sub Open(ByVal index As Integer)
            Position = index
            Pending = History(index)
            Host.BeginInvoke(New Windows.Forms.MethodInvoker(AddressOf LoadPending))
        End Sub

        Private Sub LoadPending()
            If Pending Is Nothing Then Return
            Dim address As Uri = Nothing
            If Not Uri.TryCreate(Pending, UriKind.Absolute, address) Then address = New Uri("about:blank")
            Dim html As New HtmlAgilityPack.HtmlDocument
            Try
                html.LoadHtml(New Net.WebClient().DownloadString(Pending))
            Catch ex As System.Exception
                html.LoadHtml("<html><body>" & HtmlAgilityPack.HtmlDocument.HtmlEncode(ex.Message) & "</body></html>")
            End Try
            Pending = Nothing
            RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(address.AbsoluteUri, ""))
            Page = New Element(Me, html.DocumentNode)
            Show()
            RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(address.AbsoluteUri))
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(address.AbsoluteUri))
        End Sub

        'Shows the current markup; called again whenever the program changes the page.
        Friend Sub Show()
            View.Text = Page.Node.OuterHtml.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        End Sub

        Public Function Back() As Boolean Implements INavigation.Back
            If Not CanGoBack Then Return False
            Open(Position - 1)
            Return True
        End Function

        Public Function Forward() As Boolean Implements INavigation.Forward
            If Not CanGoForward Then Return False
            Open(Position + 1)
            Return True
        End Function

        Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
            Get
                Return Position > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
            Get
                Return Position < History.Count - 1
            End Get
        End Property

        Public Sub Reload(ByVal options As ReloadOption) Implements INavigation.Reload
            If Position >= 0 Then Open(Position)
        End Sub

        'Drops a load that has not happened yet.
        Public Sub [Stop]() Implements INavigation.Stop, IWebBrowser.Shutdown
            Pending = Nothing
        End Sub

        Public Sub Reload() Implements INavigation.Reload
            Reload(ReloadOption.None)
        End Sub

        ' Plain defaults
        Public Event LoadStarted As LoadStartedEventHandler Implements IWebBrowser.LoadStarted
        Public Event LoadCommited As LoadCommitedEventHandler Implements IWebBrowser.LoadCommited
        Public Event LoadFinished As LoadFinishedEventHandler Implements IWebBrowser.LoadFinished
        Public Event Alert As AlertEventHandler Implements IWebBrowser.Alert
        Public Event ContextMenuShown As ContextMenuEventHandler Implements IWebBrowser.ContextMenuShown
        Public Event CreateNewWindow(ByVal sender As Object, ByVal e As CreateNewWindowEventArgs) Implements IWebBrowser.CreateNewWindow
        Public Event Focus As EventHandler Implements IWebBrowser.Focus
        Public Event NodeEvent As NodeEventHandler Implements IWebBrowser.KeyDown, IWebBrowser.KeyPress, IWebBrowser.KeyUp, IWebBrowser.MouseClick, IWebBrowser.MouseDoubleClick, IWebBrowser.MouseDown, IWebBrowser.MouseEnter, IWebBrowser.MouseLeave, IWebBrowser.MouseMove, IWebBrowser.MouseUp
        Public Event NavigationRequested As NavigationRequestedEventHandler Implements IWebBrowser.NavigationRequested
        ''' <summary>
        ''' ProgressChanged, StatusChanged, SecurityChanged and the key and mouse events are never
        ''' raised in this stub, whereas a browser raises them as pages load and the user acts.
        ''' </summary>
        Public Event ProgressChanged As ProgressChangedEventHandler Implements IWebBrowser.ProgressChanged
        Public Event SecurityChanged As SecurityChangedEventHandler Implements IWebBrowser.SecurityChanged
        Public Event StatusChanged As StatusChangedEventHandler Implements IWebBrowser.StatusChanged
        Public ReadOnly Property Initialized As Boolean = True Implements IWebBrowser.Initialized
        Public Property Offline As Boolean Implements IWebBrowser.Offline
        Public ReadOnly Property Window As IWindow Implements IWebBrowser.Window
        ''' <summary>
        ''' Stays 0 however many pages History holds, where a browser reports the length of its
        ''' history.
        ''' </summary>
        Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount
        Public Sub Nothing0() Implements IWebBrowser.Activate, IWebBrowser.Deactivate, IWebBrowser.FocusOut, INavigation.Home
        End Sub
        Public Sub Nothing1(ByVal text As String) Implements IWebBrowser.ExecuteScript, IWebBrowser.Render
        End Sub
        Public Sub Nothing2(ByVal width As Integer, ByVal height As Integer) Implements IWebBrowser.Resize
        End Sub
        Public Sub Render(ByVal data As Byte()) Implements IWebBrowser.Render
        End Sub
        ''' <summary>
        ''' Content passed to either Render overload is ignored, so the view keeps the previous
        ''' page; a browser would show the supplied content.
        ''' </summary>
        Public Sub Render(ByVal html As String, ByVal uri As String, ByVal contentType As String) Implements IWebBrowser.Render
        End Sub
        Public Sub FocusIn(ByVal focus As FocusOption) Implements IWebBrowser.FocusIn
        End Sub
        ''' <summary>
        ''' Going to a history index, absolute or relative, does nothing in this stub, unlike Back
        ''' and Forward; a browser would load that entry.
        ''' </summary>
        Public Sub Go(ByVal index As Integer) Implements INavigation.Go
        End Sub
        Public Sub Go(ByVal index As Integer, ByVal relative As Boolean) Implements INavigation.Go
        End Sub
        ''' <summary>
        ''' This overload ignores its address and flags and loads nothing, unlike Go(url) above.
        ''' </summary>
        Public Sub Go(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go
        End Sub
    End Class
End Namespace
