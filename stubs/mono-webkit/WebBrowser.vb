' Stand-in for the browser engine that Mono's WebBrowser control loads when
' MONO_BROWSER_ENGINE=webkit (assembly mono-webkit, class Mono.WebKit.WebBrowser); Debian has no
' engine, so pages never load. It renders nothing. Navigation.Go fetches the page over HTTP,
' through the proxy that http_proxy names (https is sent as plain http), and raises LoadStarted,
' LoadCommited and LoadFinished from the message loop a moment later. The document gives the
' page's text, title, address and the cookies received; cookies are kept for the whole program,
' as a browser does. Members that Mono's WebBrowser never calls throw NotImplementedException.
Imports System.IO
Imports System.Net
Imports System.Runtime.CompilerServices
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Web
Imports System.Windows.Forms
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit

    ''' <summary>
    ''' The class Mono creates by name. Visual Basic can't declare IWebBrowser's CreateNewWindow
    ''' event (its delegate returns a value), so what is made is a proxy (Browser) that answers the
    ''' interface's members by name.
    ''' </summary>
    <Engine>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    Friend Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return New Browser().GetTransparentProxy()
        End Function
    End Class

    ''' <summary>IWebBrowser and its INavigation, answered by name.</summary>
    Friend Class Browser
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private Shared ReadOnly cookies As New CookieContainer()
        Private ReadOnly handlers As New Dictionary(Of String, [Delegate])
        Private page As Page
        Private delay As Threading.Timer

        Public Sub New()
            MyBase.New(GetType(WebBrowser))
        End Sub

        Public Function CanCastTo(type As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return type.IsAssignableFrom(GetType(IWebBrowser)) OrElse type Is GetType(INavigation) OrElse type.IsAssignableFrom(GetType(WebBrowser))
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Overrides Function Invoke(message As IMessage) As IMessage
            If TypeOf message Is IConstructionCallMessage Then Return EnterpriseServicesHelper.CreateConstructionReturnMessage(message, GetTransparentProxy())
            Dim c = CType(message, IMethodCallMessage)
            Dim result As Object = Nothing
            Dim name = c.MethodName
            If name.StartsWith("add_") Then
                name = name.Substring(4)
                handlers(name) = [Delegate].Combine(If(handlers.ContainsKey(name), handlers(name), Nothing), c.Args(0))
            ElseIf name.StartsWith("remove_") Then
                name = name.Substring(7)
                If handlers.ContainsKey(name) Then handlers(name) = [Delegate].Remove(handlers(name), c.Args(0))
            Else
                Select Case name & "/" & c.ArgCount
                    Case "Load/3"
                        ' Mono's control calls Shutdown from its finalizer too, and at exit the
                        ' runtime can no longer reach this proxy; a disposed control still calls it.
                        GC.SuppressFinalize(Control.FromHandle(c.Args(0)))
                        result = True
                    Case "get_Initialized/0" : result = True
                    Case "get_Offline/0" : result = False
                    Case "get_Navigation/0" : result = GetTransparentProxy()
                    Case "get_Document/0" : result = If(page Is Nothing, Nothing, page.GetTransparentProxy())
                    Case "Go/1"
                        If TypeOf c.Args(0) IsNot String Then Return Unknown(c)
                        Go(c.Args(0), True)
                    Case "Reload/1"
                        ' As Internet Explorer does, a refresh reloads the page without load events.
                        If page IsNot Nothing Then Go(page.Url, False)
                    ' Called by Mono's WebBrowser control; nothing is drawn, so these do nothing.
                    Case "Shutdown/0", "FocusIn/1", "FocusOut/0", "Activate/0", "Deactivate/0", "Resize/2"
                    Case "Render/1"
                        If TypeOf c.Args(0) IsNot Byte() Then Return Unknown(c)
                    Case "GetType/0" : result = GetType(WebBrowser)
                    Case "GetHashCode/0" : result = RuntimeHelpers.GetHashCode(Me)
                    Case "Equals/1" : result = Object.ReferenceEquals(c.Args(0), GetTransparentProxy())
                    Case Else : Return Unknown(c)
                End Select
            End If
            Return New ReturnMessage(result, Nothing, 0, c.LogicalCallContext, c)
        End Function

        Friend Shared Function Unknown(c As IMethodCallMessage) As IMessage
            Return New ReturnMessage(New NotImplementedException(c.MethodName), c)
        End Function

        Private Sub Go(url As String, events As Boolean)
            Dim context = If(SynchronizationContext.Current, New SynchronizationContext())
            Dim address = New Uri(url)
            Dim request = CType(WebRequest.Create(If(address.Scheme = "https", "http" & url.Substring(5), url)), HttpWebRequest)
            Dim proxy = Environment.GetEnvironmentVariable("http_proxy")
            If proxy <> "" Then request.Proxy = New WebProxy(proxy)
            request.CookieContainer = cookies
            request.KeepAlive = False
            Dim response As HttpWebResponse
            Try
                response = request.GetResponse()
            Catch ex As WebException When ex.Response IsNot Nothing
                response = ex.Response
            End Try
            Using response
                Dim final = New UriBuilder(response.ResponseUri)
                If address.Scheme = "https" AndAlso final.Scheme = "http" Then final.Scheme = "https" : final.Port = -1
                Dim type = If(response.ContentType, "")
                Dim charset = If(type.Contains("charset="), Trim(Split(Split(type, "charset=")(1), ";")(0)), "utf-8")
                Dim text = New StreamReader(response.GetResponseStream(), Encoding.GetEncoding(charset)).ReadToEnd()
                page = New Page(text, final.Uri.ToString(), cookies.GetCookieHeader(response.ResponseUri))
            End Using
            Dim loaded = page.Url
            ' A real page takes a while, so the events come a moment later, as the caller's
            ' message loop runs on.
            If events Then delay = New Threading.Timer(Sub() context.Post(Sub()
                                                                  Raise("LoadStarted", New LoadStartedEventArgs(loaded, ""))
                                                                  Raise("LoadCommited", New LoadCommitedEventArgs(loaded))
                                                                  Raise("LoadFinished", New LoadFinishedEventArgs(loaded))
                                                              End Sub, Nothing), Nothing, 50, Timeout.Infinite)
        End Sub

        Private Sub Raise(name As String, e As EventArgs)
            If handlers.ContainsKey(name) AndAlso handlers(name) IsNot Nothing Then handlers(name).DynamicInvoke(GetTransparentProxy(), e)
        End Sub
    End Class

    ''' <summary>
    ''' A loaded page, seen as the document (IDocument) and as its root element (IElement): the
    ''' members Mono's WebBrowser and HtmlDocument read are answered, every other one throws.
    ''' </summary>
    Friend Class Page
        Inherits RealProxy

        Private ReadOnly text, address, cookie As String

        Public Sub New(text As String, address As String, cookie As String, Optional type As Type = Nothing)
            MyBase.New(If(type, GetType(IDocument)))
            Me.text = text
            Me.address = address
            Me.cookie = cookie
        End Sub

        Public ReadOnly Property Url As String
            Get
                Return address
            End Get
        End Property

        Public Overrides Function Invoke(message As IMessage) As IMessage
            Dim c = CType(message, IMethodCallMessage)
            Dim result As Object
            Select Case c.MethodName
                Case "get_DocumentElement" : result = New Page(text, address, cookie, GetType(IElement)).GetTransparentProxy()
                Case "get_OuterHTML" : result = text
                Case "get_Title" : result = HttpUtility.HtmlDecode(Regex.Match(text, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value)
                Case "get_Url" : result = address
                Case "get_Cookie" : result = cookie
                Case "GetHashCode" : result = RuntimeHelpers.GetHashCode(Me)
                Case "Equals" : result = Object.ReferenceEquals(c.Args(0), GetTransparentProxy())
                Case Else : Return Browser.Unknown(c)
            End Select
            Return New ReturnMessage(result, Nothing, 0, c.LogicalCallContext, c)
        End Function
    End Class
End Namespace
