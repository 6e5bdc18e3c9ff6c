' Stand-in for the web engine (a renderer, which can't be had here) that Mono's WebBrowser control
' loads when MONO_BROWSER_ENGINE=webkit. It fetches the page with WebClient, which honours
' http_proxy, and hands the HTML over as the document; a failed fetch gives the error response's
' body, or the error's message, as a browser shows an error page. It draws nothing.
Public Class WebBrowser
    Implements IWebBrowser

    Private host As System.Windows.Forms.Control
    Private html As String

    Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean Implements IWebBrowser.Load
        host = System.Windows.Forms.Control.FromHandle(handle)
        Return True
    End Function

    Public ReadOnly Property Initialized As Boolean Implements IWebBrowser.Initialized
        Get
            Return host IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property Navigation As INavigation Implements IWebBrowser.Navigation
        Get
            Return Answering(Of INavigation)(Function(member, args) If(member = "Go", Go(args(0)), Nothing))
        End Get
    End Property

    Public ReadOnly Property Document As IDocument Implements IWebBrowser.Document
        Get
            If html Is Nothing Then Return Nothing
            Dim page = html
            Dim root = Answering(Of IElement)(Function(member, args) If(member = "get_OuterHTML", page, Nothing))
            Return Answering(Of IDocument)(Function(member, args) If(member = "get_DocumentElement", root, Nothing))
        End Get
    End Property

    Private Function Go(url As String) As Object
        Dim client As New WebClient()
        AddHandler client.DownloadStringCompleted, Sub(sender, e) host.BeginInvoke(Sub() Loaded(url, e))
        client.DownloadStringAsync(New Uri(url))
        Return Nothing
    End Function

    Private Sub Loaded(url As String, e As DownloadStringCompletedEventArgs)
        Dim failed = TryCast(e.Error, WebException)
        If e.Error Is Nothing Then
            html = e.Result
        ElseIf failed IsNot Nothing AndAlso failed.Response IsNot Nothing Then
            html = New IO.StreamReader(failed.Response.GetResponseStream()).ReadToEnd()
        Else
            html = e.Error.Message
        End If
        ' The three load events are raised together only after the fetch has finished, whereas a
        ' real engine raises LoadStarted when loading begins.
        RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, ""))
        RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
    End Sub

    ' A proxy over a DOM interface that answers the members the control calls.
    Private Shared Function Answering(Of T)(answer As Func(Of String, Object(), Object)) As T
        Return DirectCast(New Answerer(GetType(T), answer).GetTransparentProxy(), T)
    End Function

    Private Class Answerer
        Inherits RealProxy
        Private ReadOnly answer As Func(Of String, Object(), Object)

        Public Sub New(type As Type, answer As Func(Of String, Object(), Object))
            MyBase.New(type)
            Me.answer = answer
        End Sub

        Public Overrides Function Invoke(message As IMessage) As IMessage
            Dim inCall = DirectCast(message, IMethodCallMessage)
            Return New ReturnMessage(answer(inCall.MethodName, inCall.Args), Nothing, 0, inCall.LogicalCallContext, inCall)
        End Function
    End Class

    Public Sub Activate() Implements IWebBrowser.Activate
    End Sub
    Public Sub Deactivate() Implements IWebBrowser.Deactivate
    End Sub
    ''' <summary>
    ''' The script is ignored here, while a real engine runs it in the page.
    ''' </summary>
    Public Sub ExecuteScript(script As String) Implements IWebBrowser.ExecuteScript
    End Sub
    Public Sub FocusIn(focus As FocusOption) Implements IWebBrowser.FocusIn
    End Sub
    Public Sub FocusOut() Implements IWebBrowser.FocusOut
    End Sub
    Public Sub Render(data As Byte()) Implements IWebBrowser.Render
    End Sub
    Public Sub Render(html As String) Implements IWebBrowser.Render
    End Sub
    Public Sub Render(html As String, uri As String, contentType As String) Implements IWebBrowser.Render
    End Sub
    Public Sub Resize(width As Integer, height As Integer) Implements IWebBrowser.Resize
    End Sub
    Public Sub Shutdown() Implements IWebBrowser.Shutdown
    End Sub
    Public Property Offline As Boolean Implements IWebBrowser.Offline
    ''' <summary>
    ''' Window stays Nothing here, where a real engine supplies the page's window object.
    ''' </summary>
    Public ReadOnly Property Window As IWindow Implements IWebBrowser.Window

    Public Event LoadStarted As LoadStartedEventHandler Implements IWebBrowser.LoadStarted
    Public Event LoadCommited As LoadCommitedEventHandler Implements IWebBrowser.LoadCommited
    Public Event LoadFinished As LoadFinishedEventHandler Implements IWebBrowser.LoadFinished
    Public Event Alert As AlertEventHandler Implements IWebBrowser.Alert
    Public Event ContextMenuShown As ContextMenuEventHandler Implements IWebBrowser.ContextMenuShown
    Public Event CreateNewWindow(sender As Object, e As CreateNewWindowEventArgs) Implements IWebBrowser.CreateNewWindow
    Public Event Focus As EventHandler Implements IWebBrowser.Focus
    Public Event KeyDown As NodeEventHandler Implements IWebBrowser.KeyDown
    Public Event KeyPress As NodeEventHandler Implements IWebBrowser.KeyPress
    Public Event KeyUp As NodeEventHandler Implements IWebBrowser.KeyUp
    Public Event MouseClick As NodeEventHandler Implements IWebBrowser.MouseClick
    Public Event MouseDoubleClick As NodeEventHandler Implements IWebBrowser.MouseDoubleClick
    Public Event MouseDown As NodeEventHandler Implements IWebBrowser.MouseDown
    Public Event MouseEnter As NodeEventHandler Implements IWebBrowser.MouseEnter
    Public Event MouseLeave As NodeEventHandler Implements IWebBrowser.MouseLeave
    Public Event MouseMove As NodeEventHandler Implements IWebBrowser.MouseMove
    Public Event MouseUp As NodeEventHandler Implements IWebBrowser.MouseUp
    Public Event NavigationRequested As NavigationRequestedEventHandler Implements IWebBrowser.NavigationRequested
    Public Event ProgressChanged As ProgressChangedEventHandler Implements IWebBrowser.ProgressChanged
    Public Event SecurityChanged As SecurityChangedEventHandler Implements IWebBrowser.SecurityChanged
    Public Event StatusChanged As StatusChangedEventHandler Implements IWebBrowser.StatusChanged
End Class
