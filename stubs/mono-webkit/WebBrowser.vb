' Stand-in for the browser engine behind Mono's WebBrowser control (on Windows, Internet Explorer).
' Mono loads the assembly "mono-webkit" and makes Mono.WebKit.WebBrowser its IWebBrowser when
' MONO_BROWSER_ENGINE=webkit; no HTML engine can be had here, so this one renders nothing. It keeps
' an in-memory page (the body's HTML), fetches what it is sent to (http and file addresses; one that
' can't be had gives an empty page), keeps a history and raises the load events on the UI thread.
' VB can't implement IWebBrowser (its CreateNewWindow delegate returns a value), so a RealProxy
' answers the engine, navigation, window, document and body calls by name.
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Threading
Imports System.Windows.Forms
Imports Mono.WebBrowser

Namespace Mono.WebKit
    <EngineProxy()> Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)> Public Class EngineProxyAttribute
        Inherits ProxyAttribute
        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return CType(New Engine(serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    Public Class Engine
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private host As Control
        Private ReadOnly handlers As New Dictionary(Of String, [Delegate])
        Private ReadOnly history As New List(Of String)
        Private index As Integer = -1
        Private url As String = "about:blank"
        Private html As String = ""
        Private status As String = ""
        Private loads, pending As Integer

        Public Sub New(ByVal serverType As Type)
            MyBase.New(serverType)
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim c = CType(msg, IMethodCallMessage)
            Dim a = c.Args
            Dim r As Object = Nothing
            Select Case c.MethodName
                Case "Load"
                    host = Control.FromHandle(CType(a(0), IntPtr))
                    ' Nothing native to shut down: the control's finalizer would only call Shutdown,
                    ' which Mono can no longer send through the proxy while the process ends.
                    GC.SuppressFinalize(host)
                    r = True
                Case "get_Initialized"
                    r = True
                Case "get_Window", "get_Document", "get_Navigation", "get_Body", "get_DocumentElement", "get_Owner"
                    r = GetTransparentProxy()
                Case "get_InnerHTML"
                    r = html
                Case "set_InnerHTML"
                    html = If(CStr(a(0)), "")
                Case "Write"
                    html &= CStr(a(0))
                Case "get_Url"
                    r = url
                Case "get_StatusText"
                    r = status
                Case "Go"
                    Start(CStr(a(0)), -1)
                Case "Home"
                    Start("about:blank", -1)
                Case "Reload"
                    ' Mono's control also calls Refresh when it is enabled or shown, where IE only
                    ' repaints: then the document, which Mono has dropped, is handed back as it is.
                    If Not New StackTrace().GetFrames().Any(Function(f) f.GetMethod().Name = "OnEnabledChanged" OrElse f.GetMethod().Name = "SetVisibleCore") Then
                        Start(url, index)
                    ElseIf pending = 0 Then
                        Raise("LoadFinished", New LoadFinishedEventArgs(url))
                    End If
                Case "Back"
                    r = index > 0
                    If r Then Start(history(index - 1), index - 1)
                Case "Forward"
                    r = index < history.Count - 1
                    If r Then Start(history(index + 1), index + 1)
                Case "get_CanGoBack"
                    r = index > 0
                Case "get_CanGoForward"
                    r = index < history.Count - 1
                Case "get_HistoryCount"
                    r = history.Count
                Case "Stop"
                    If pending <> 0 Then
                        pending = 0
                        Raise("LoadFinished", New LoadFinishedEventArgs(url))
                    End If
                Case "Equals"
                    r = a(0) Is GetTransparentProxy()
                Case "GetHashCode"
                    r = GetHashCode()
                Case Else
                    If c.MethodName.StartsWith("add_") Then
                        Dim d As [Delegate] = Nothing
                        handlers.TryGetValue(c.MethodName.Substring(4), d)
                        handlers(c.MethodName.Substring(4)) = [Delegate].Combine(d, CType(a(0), [Delegate]))
                    ElseIf c.MethodName.StartsWith("remove_") AndAlso handlers.ContainsKey(c.MethodName.Substring(7)) Then
                        handlers(c.MethodName.Substring(7)) = [Delegate].Remove(handlers(c.MethodName.Substring(7)), CType(a(0), [Delegate]))
                    End If
                    Dim t = CType(c.MethodBase, MethodInfo).ReturnType
                    If t.IsValueType AndAlso t IsNot GetType(Void) Then r = Activator.CreateInstance(t)
            End Select
            Return New ReturnMessage(r, Nothing, 0, c.LogicalCallContext, c)
        End Function

        ' Starts a load of address; at is its place in the history, or -1 for a new entry.
        Private Sub Start(ByVal address As String, ByVal at As Integer)
            Dim u As Uri = Nothing
            If Not Uri.TryCreate(address, UriKind.Absolute, u) Then u = New Uri("http://" & address)
            Dim target = u.AbsoluteUri
            loads += 1
            pending = loads
            Dim n = loads
            Raise("LoadStarted", New LoadStartedEventArgs(target, ""))
            Raise("ProgressChanged", New ProgressChangedEventArgs(0, 100))
            SetStatus(target)
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Dim text = ""
                    Try
                        Using w As New WebClient()
                            w.Encoding = System.Text.Encoding.UTF8
                            text = w.DownloadString(u)
                        End Using
                    Catch
                    End Try
                    Try
                        host.BeginInvoke(New MethodInvoker(Sub() Finish(n, target, text, at)))
                    Catch ex As InvalidOperationException
                        ' The control is gone: the load is dropped with it.
                    End Try
                End Sub)
        End Sub

        Private Sub Finish(ByVal n As Integer, ByVal target As String, ByVal text As String, ByVal at As Integer)
            If n <> pending Then Return
            pending = 0
            Dim couldBack = index > 0, couldForward = index < history.Count - 1
            If at < 0 Then
                history.RemoveRange(index + 1, history.Count - index - 1)
                history.Add(target)
                index = history.Count - 1
            Else
                index = at
            End If
            url = target
            html = text
            Raise("LoadCommited", New LoadCommitedEventArgs(url))
            Raise("ProgressChanged", New ProgressChangedEventArgs(100, 100))
            SetStatus(url)
            Raise("LoadFinished", New LoadFinishedEventArgs(url))
            ' Mono's control never raises these itself.
            If couldBack <> (index > 0) Then HostEvent("OnCanGoBackChanged")
            If couldForward <> (index < history.Count - 1) Then HostEvent("OnCanGoForwardChanged")
        End Sub

        Private Sub SetStatus(ByVal text As String)
            status = text
            Raise("StatusChanged", New StatusChangedEventArgs(text, 0))
        End Sub

        Private Sub Raise(ByVal name As String, ByVal e As EventArgs)
            Dim d As [Delegate] = Nothing
            If handlers.TryGetValue(name, d) AndAlso d IsNot Nothing Then d.DynamicInvoke(GetTransparentProxy(), e)
        End Sub

        Private Sub HostEvent(ByVal name As String)
            host.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(host, New Object() {EventArgs.Empty})
        End Sub
    End Class
End Namespace
