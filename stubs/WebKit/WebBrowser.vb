' Stand-in for the browser engine that System.Windows.Forms.WebBrowser hands every call to under
' Mono, which Debian does not ship; Mono loads it by the name mono-webkit when
' MONO_BROWSER_ENGINE=webkit. It renders nothing: it reads the page that an address names, keeps its
' title and the visited addresses, and raises the load events that WebBrowser turns into Navigating,
' Navigated and DocumentCompleted.
'
' Visual Basic declares no event whose delegate returns a value, as IWebBrowser.CreateNewWindow's
' does, so no class here can implement IWebBrowser. Creating WebBrowser instead gives a proxy that
' casts to Mono.WebBrowser's interfaces and hands each call to the Engine member of that name and
' signature; a call that Engine has no member for does nothing. The engine shows one page at a time,
' so the same proxy answers as the browser, its navigation and its document.
<EngineProxy> Public Class WebBrowser
    Inherits ContextBoundObject
End Class

<AttributeUsage(AttributeTargets.Class)> Friend Class EngineProxyAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
        Return New EngineProxy().GetTransparentProxy()
    End Function
End Class

Friend Class EngineProxy
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Private ReadOnly engine As Engine

    Public Sub New()
        MyBase.New(GetType(WebBrowser))
        engine = New Engine(Me)
    End Sub

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

    Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return fromType.Assembly Is GetType(IWebBrowser).Assembly
    End Function

    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        Dim construction = TryCast(msg, IConstructionCallMessage)
        If construction IsNot Nothing Then Return EnterpriseServicesHelper.CreateConstructionReturnMessage(construction, GetTransparentProxy())
        Dim called = DirectCast(msg, IMethodCallMessage)
        Dim target = GetType(Engine).GetMethod(called.MethodName, DirectCast(called.MethodSignature, Type()))
        Dim returnType = DirectCast(called.MethodBase, MethodInfo).ReturnType
        Dim result As Object = Nothing
        If target IsNot Nothing Then
            result = target.Invoke(engine, called.Args)
        ElseIf returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then
            result = Activator.CreateInstance(returnType)
        End If
        Return New ReturnMessage(result, Nothing, 0, called.LogicalCallContext, called)
    End Function
End Class

Friend Class Engine
    Private ReadOnly proxy As EngineProxy
    Private host As System.Windows.Forms.WebBrowser
    Private shownUrl As String
    Private ReadOnly visited As New List(Of String)
    Private current As Integer = -1
    ' The number of the load under way, or 0 when none is.
    Private pending As Integer
    Private loads As Integer

    Public Sub New(ByVal proxy As EngineProxy)
        Me.proxy = proxy
    End Sub

    Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
        host = Control.FromHandle(handle)
        AddHandler host.DocumentCompleted, AddressOf ReadDocument
        Return True
    End Function

    Public ReadOnly Property Document As Object
        Get
            Return If(shownUrl Is Nothing, Nothing, proxy.GetTransparentProxy())
        End Get
    End Property

    Public ReadOnly Property Navigation As Object
        Get
            Return proxy.GetTransparentProxy()
        End Get
    End Property

    Public Property Title As String

    Public ReadOnly Property Url As String
        Get
            Return shownUrl
        End Get
    End Property

    Public ReadOnly Property CanGoBack As Boolean
        Get
            Return current > 0
        End Get
    End Property

    Public ReadOnly Property CanGoForward As Boolean
        Get
            Return current < visited.Count - 1
        End Get
    End Property

    Public Function Back() As Boolean
        If Not CanGoBack Then Return False
        current -= 1
        Start(visited(current))
        Return True
    End Function

    Public Function Forward() As Boolean
        If Not CanGoForward Then Return False
        current += 1
        Start(visited(current))
        Return True
    End Function

    Public Sub Reload()
        If current >= 0 Then Start(visited(current))
    End Sub

    Public Sub Reload(ByVal [option] As ReloadOption)
        Reload()
    End Sub

    ' The start page that the registry sets for Internet Explorer, about:blank when none is set.
    Public Sub Home()
        Dim main = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\Main")
        Go(If(main?.GetValue("Start Page"), "about:blank").ToString())
    End Sub

    Public Sub Go(ByVal url As String)
        visited.RemoveRange(current + 1, visited.Count - current - 1)
        visited.Add(url)
        current += 1
        Start(url)
    End Sub

    ' A load cut short ends on the page still shown, as an engine reports the end of a stopped load.
    Public Sub [Stop]()
        If pending = 0 Then Return
        pending = 0
        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(If(shownUrl, "about:blank")))
    End Sub

    ' The page is read on a worker thread; the load ends on the UI message loop, unless Stop or
    ' another load comes first.
    Private Sub Start(ByVal url As String)
        loads += 1
        Dim ticket = loads
        pending = ticket
        Threading.ThreadPool.QueueUserWorkItem(
            Sub()
                Dim pageTitle = Fetch(url)
                Try
                    host.BeginInvoke(New MethodInvoker(Sub() Finish(ticket, url, pageTitle)))
                Catch ex As InvalidOperationException
                    ' The window closed during the load.
                End Try
            End Sub)
    End Sub

    Private Sub Finish(ByVal ticket As Integer, ByVal url As String, ByVal pageTitle As String)
        If ticket <> pending Then Return
        pending = 0
        Title = pageTitle
        shownUrl = url
        RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, ""))
        RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
    End Sub

    ' WebBrowser.DocumentTitle reads a document that only the control's Document getter makes; this
    ' handler comes before the program's, so DocumentCompleted finds the title.
    Private Sub ReadDocument()
        Dim unused = host.Document
    End Sub

    ' The page's title: the text of its title element, the local path of a folder, or the message of
    ' the error that kept the page from being read.
    Private Shared Function Fetch(ByVal url As String) As String
        Try
            Dim address As New Uri(url)
            If address.IsFile AndAlso Directory.Exists(address.LocalPath) Then Return address.LocalPath
            If address.Scheme = "about" Then Return ""
            Dim html = New WebClient With {.Encoding = Text.Encoding.UTF8}.DownloadString(address)
            Dim found = Regex.Match(html, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Return WebUtility.HtmlDecode(found.Groups(1).Value).Trim()
        Catch ex As System.Exception
            Return ex.Message
        End Try
    End Function

    Public Event LoadStarted As LoadStartedEventHandler
    Public Event LoadCommited As LoadCommitedEventHandler
    Public Event LoadFinished As LoadFinishedEventHandler
End Class
