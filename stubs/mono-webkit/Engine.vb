' The engine of the stand-in for Mono's browser engine (see WebBrowser.vb), not a renderer. Its
' members carry the names of IWebBrowser's and INavigation's; a page is the markup written or
' loaded (Dom.vb). Mono calls it on the UI thread only; the events fire inside the call.
Imports System.Reflection
Imports WF = System.Windows.Forms

Namespace Mono.WebKit

    Friend Class Engine
        Private Page As New Doc("about:blank", "")
        Private Host As WF.WebBrowser
        Private Cancelled As Boolean

        ' Raised for each navigation, in this order: Mono turns them into Navigating, Navigated and
        ' (WebBrowser.Document ready again) DocumentCompleted. The other events never fire.
        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler

        ''' <summary>Called from the control's constructor, before Mono attaches its handlers.</summary>
        Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
            Host = TryCast(WF.Control.FromHandle(handle), WF.WebBrowser)
            ' A control left undisposed would call Shutdown from its finalizer; at the runtime's exit
            ' a call through the Relay then fails ("Method has no body") and ends the program with
            ' an error. Shutdown has nothing to do here, so that finalizer is not needed.
            If Host IsNot Nothing Then GC.SuppressFinalize(Host)
            Return True
        End Function

        Public ReadOnly Property Initialized As Boolean = True

        ''' <summary>The page; never Nothing (a blank page before the first navigation).</summary>
        Public ReadOnly Property Document As IDocument
            Get
                Return Page.Face
            End Get
        End Property

        Public ReadOnly Property Navigation As INavigation = Relay.Wrap(Of INavigation)(Me)

        ''' <summary>Every Navigate overload and the Url setter come here. A file's page is its text
        ''' (a missing file gives an empty page); any other URL gives an empty page.</summary>
        Public Sub Go(url As String)
            Dim target = Resolve(url).AbsoluteUri
            ' The control's Navigating handlers run inside LoadStarted, but Mono does not copy their
            ' e.Cancel back: a handler of our own, attached after theirs, reads it.
            If Host IsNot Nothing Then
                RemoveHandler Host.Navigating, AddressOf Seen
                AddHandler Host.Navigating, AddressOf Seen
            End If
            Cancelled = False
            Dim e As New LoadStartedEventArgs(target, "")
            RaiseEvent LoadStarted(Me, e)
            If e.Cancel OrElse Cancelled Then
                ' The page stays. Navigate and Navigating cleared Mono's ready flags (private fields
                ' of the control): set them back, without a DocumentCompleted.
                If Host IsNot Nothing Then
                    Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                    GetType(WF.WebBrowserBase).GetField("documentReady", flags).SetValue(Host, True)
                    GetType(WF.WebBrowser).GetField("readyState", flags).SetValue(Host, WF.WebBrowserReadyState.Complete)
                End If
                Return
            End If
            Dim u As New Uri(target)
            Page = New Doc(target, If(u.IsFile AndAlso File.Exists(u.LocalPath), File.ReadAllText(u.LocalPath), ""))
            RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(target))
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(target))
        End Sub

        Private Sub Seen(sender As Object, e As WF.WebBrowserNavigatingEventArgs)
            Cancelled = e.Cancel
        End Sub

        ' "" is about:blank. A local path is a file URI, "#name" after it a fragment (not part of the
        ' file name). "#name", or any relative URL on a file page, is taken against the page.
        Private Function Resolve(url As String) As Uri
            Dim u As Uri = Nothing
            If String.IsNullOrEmpty(url) Then url = "about:blank"
            If Path.IsPathRooted(url) Then
                Dim hash = (url & "#").IndexOf("#"c)
                Return New Uri(New Uri(Path.GetFullPath(url.Substring(0, hash))).AbsoluteUri & url.Substring(hash))
            End If
            If Uri.TryCreate(url, UriKind.Absolute, u) Then Return u
            Dim here As New Uri(Page.Url)
            If url.StartsWith("#") OrElse here.IsFile Then Return New Uri(here, url)
            Return New Uri(Path.GetFullPath(url))
        End Function

        Public Sub Go(url As String, flags As LoadFlags)
            Go(url)
        End Sub
        ' WebBrowser.Refresh (also when the control is shown) clears the ready flag and reloads.
        Public Sub Reload()
            Go(Page.Url)
        End Sub
        Public Sub Reload(opt As ReloadOption)
            Go(Page.Url)
        End Sub
    End Class

End Namespace
