' Stand-in browser engine, not a real browser: Mono's System.Windows.Forms.WebBrowser has no
' engine here, and with MONO_BROWSER_ENGINE=webkit Mono loads the class Mono.WebKit.WebBrowser from
' the assembly mono-webkit. This one answers the engine's calls (Mono.WebBrowser.IWebBrowser and
' the navigation and document objects it hands out) by name through a remoting proxy: a
' navigation fetches the page with WebClient and then reports the load as finished, and the
' document gives back that page's address and text. It draws nothing.
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Threading

Namespace Mono.WebKit

    <EngineProxy>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return CType(New EngineProxy(serverType, New PageState).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ' What one browser holds: its event handlers and the last page it loaded.
    Friend Class PageState
        Public Handlers As New Dictionary(Of String, [Delegate])
        Public Url As String
        Public Html As String = ""
    End Class

    Friend Class EngineProxy
        Inherits RealProxy
        Implements Runtime.Remoting.IRemotingTypeInfo

        Private ReadOnly _state As PageState

        Public Sub New(proxiedType As Type, state As PageState)
            MyBase.New(proxiedType)
            _state = state
        End Sub

        Public Property TypeName As String Implements Runtime.Remoting.IRemotingTypeInfo.TypeName

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements Runtime.Remoting.IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                ' Mono does not implement InitializeServerObject; its own construction reply is made instead.
                Dim replyType = GetType(RealProxy).Assembly.GetType("System.Runtime.Remoting.Messaging.ConstructionResponse")
                Return CType(Activator.CreateInstance(replyType, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing,
                                                      New Object() {GetTransparentProxy(), Nothing, msg}, Nothing), IMessage)
            End If
            Dim methodCall = CType(msg, IMethodCallMessage)
            Dim method = CType(methodCall.MethodBase, MethodInfo)
            Dim name = methodCall.MethodName
            Dim result As Object = Nothing
            If name = "Load" Then
                result = True
            ElseIf name = "Go" AndAlso TypeOf methodCall.GetArg(0) Is String Then
                Go(CStr(methodCall.GetArg(0)))
            ElseIf name = "get_Navigation" OrElse name = "get_Document" OrElse name = "get_DocumentElement" Then
                result = New EngineProxy(method.ReturnType, _state).GetTransparentProxy()
            ElseIf name = "get_Url" Then
                result = _state.Url
            ElseIf name = "get_OuterHTML" Then
                result = _state.Html
            ElseIf name.StartsWith("add_") Then
                _state.Handlers(name.Substring(4)) = [Delegate].Combine(Handler(name.Substring(4)), CType(methodCall.GetArg(0), [Delegate]))
            ElseIf name.StartsWith("remove_") Then
                _state.Handlers(name.Substring(7)) = [Delegate].Remove(Handler(name.Substring(7)), CType(methodCall.GetArg(0), [Delegate]))
            ElseIf method.ReturnType.IsValueType AndAlso method.ReturnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(method.ReturnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, methodCall.LogicalCallContext, methodCall)
        End Function

        Private Function Handler(eventName As String) As [Delegate]
            Dim found As [Delegate] = Nothing
            _state.Handlers.TryGetValue(eventName, found)
            Return found
        End Function

        ' Fetches the page, then reports the finished load from the caller's message loop, so that
        ' the navigation call returns first, as a real browser's does.
        Private Sub Go(url As String)
            Dim html As String
            Try
                Using client As New WebClient With {.Encoding = Text.Encoding.UTF8}
                    html = client.DownloadString(url)
                End Using
            Catch ex As WebException
                ' A page that fails to load still completes: with the server's error page, or empty.
                html = ""
                If ex.Response IsNot Nothing Then
                    Using reader As New IO.StreamReader(ex.Response.GetResponseStream(), Text.Encoding.UTF8)
                        html = reader.ReadToEnd()
                    End Using
                End If
            End Try
            SynchronizationContext.Current.Post(
                Sub()
                    _state.Url = url
                    _state.Html = html
                    Dim finished = Handler("LoadFinished")
                    If finished IsNot Nothing Then
                        Dim argsType = finished.Method.GetParameters()(1).ParameterType
                        finished.DynamicInvoke(GetTransparentProxy(), Activator.CreateInstance(argsType, url))
                    End If
                End Sub, Nothing)
        End Sub
    End Class
End Namespace
