' Stand-in for a browser engine, not a browser: Mono's WebBrowser control loads this assembly,
' "mono-webkit", when MONO_BROWSER_ENGINE=webkit, and Debian has no engine for it. It renders
' nothing: Go loads the page's text with WebClient and raises the load events that the control
' waits for. Visual Basic cannot implement Mono.WebBrowser.IWebBrowser (its CreateNewWindow event
' returns a value), so the engine is a remoting proxy that answers each call by its method name,
' as the browser, its navigation, its document and the document's element.
Namespace Mono.WebKit

    <Engine()>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return New Engine(serverType).GetTransparentProxy()
        End Function
    End Class

    Public Class Engine
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly handlers As New Dictionary(Of String, [Delegate])
        Private client As WebClient
        Private address As String
        Private text As String

        Public Sub New(ByVal serverType As Type)
            MyBase.New(serverType)
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
            End If
            Dim message As IMethodCallMessage = msg
            Dim result As Object = Nothing
            Select Case message.MethodName
                Case "Load", "get_Initialized"
                    result = True
                Case "get_Navigation", "get_DocumentElement"
                    result = GetTransparentProxy()
                Case "get_Document"
                    ' No document until a load has ended.
                    If address IsNot Nothing Then result = GetTransparentProxy()
                Case "get_Url"
                    result = address
                Case "get_OuterHTML"
                    result = text
                Case "Go"
                    Go(message.InArgs(0))
                Case "Stop"
                    If client IsNot Nothing Then client.CancelAsync()
                Case Else
                    If message.MethodName.StartsWith("add_") Then handlers(message.MethodName.Substring(4)) = message.InArgs(0)
            End Select
            Dim returnType As Type = CType(message.MethodBase, MethodInfo).ReturnType
            If result Is Nothing AndAlso returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(returnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, message.LogicalCallContext, message)
        End Function

        Private Sub Go(ByVal url As String)
            ' A load that a newer Go replaces raises nothing.
            If client IsNot Nothing Then client.CancelAsync()
            Dim web As New WebClient()
            client = web
            Raise("LoadStarted", New LoadStartedEventArgs(url, ""))
            AddHandler web.DownloadStringCompleted, Sub(sender, e) Finish(web, url, e)
            web.DownloadStringAsync(New Uri(url))
        End Sub

        Private Sub Finish(ByVal web As WebClient, ByVal url As String, ByVal e As DownloadStringCompletedEventArgs)
            If web IsNot client Then Return
            client = Nothing
            address = url
            ' A failed load shows its error, as a browser's error page does; a stopped one is empty.
            text = If(e.Error IsNot Nothing, e.Error.Message, If(e.Cancelled, "", e.Result))
            Raise("LoadCommited", New LoadCommitedEventArgs(url))
            Raise("LoadFinished", New LoadFinishedEventArgs(url))
        End Sub

        Private Sub Raise(ByVal name As String, ByVal e As EventArgs)
            Dim handler As [Delegate] = Nothing
            If handlers.TryGetValue(name, handler) Then handler.DynamicInvoke(GetTransparentProxy(), e)
        End Sub
    End Class
End Namespace
