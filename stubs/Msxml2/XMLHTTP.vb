' Stand-in for the MSXML COM objects Msxml2.XMLHTTP, Msxml2.ServerXMLHTTP and Microsoft.XMLHTTP,
' which do not exist off Windows. CreateObject finds these classes by full name or ProgId. Only
' the members the program calls are here. Requests are real HTTP through the proxy that
' http_proxy names; https addresses are sent as plain http to it.
Imports System.IO
Imports System.Net
Imports System.Text

Namespace Msxml2

    Public Class XMLHTTP
        Private method As String
        Private url As String
        Private headers As New List(Of KeyValuePair(Of String, String))
        Private timeout As Integer = 100000
        Private body As Byte()
        Private charset As String

        Public Property readyState As Integer

        ''' <summary>
        ''' The async argument is ignored: send always waits for the whole response, whereas MSXML's
        ''' send returns at once for an asynchronous request.
        ''' </summary>
        Public Sub Open(method As String, url As String, Optional async As Object = False, Optional user As Object = Nothing, Optional password As Object = Nothing)
            Me.method = method
            Me.url = url
            headers.Clear()
            readyState = 1
        End Sub

        Public Sub setRequestHeader(name As String, value As String)
            headers.Add(New KeyValuePair(Of String, String)(name, value))
        End Sub

        ''' <summary>Resolve, connect, send and receive timeouts in milliseconds.</summary>
        Public Sub SetTimeOuts(resolveTimeout As Integer, connectTimeout As Integer, sendTimeout As Integer, receiveTimeout As Integer)
            ' The resolve timeout is ignored and the other three are summed into one limit for the
            ' whole request, whereas ServerXMLHTTP applies each limit to its own phase.
            timeout = connectTimeout + sendTimeout + receiveTimeout
        End Sub

        Public Sub send(Optional data As Object = Nothing)
            Dim request = CType(WebRequest.Create(Replace(url, "https://", "http://", 1, 1, CompareMethod.Text)), HttpWebRequest)
            request.Method = method
            request.Timeout = timeout
            ' A fresh connection each time: a pooled one the proxy has since closed would fail.
            request.KeepAlive = False
            Dim proxy = Environment.GetEnvironmentVariable("http_proxy")
            If proxy <> "" Then request.Proxy = New WebProxy(proxy)
            For Each header In headers
                Select Case LCase(header.Key)
                    Case "host", "connection", "accept-encoding"
                    Case "accept" : request.Accept = header.Value
                    Case "referer" : request.Referer = header.Value
                    Case "user-agent" : request.UserAgent = header.Value
                    Case "content-type" : request.ContentType = header.Value
                    Case Else : request.Headers.Set(header.Key, header.Value)
                End Select
            Next
            If data IsNot Nothing OrElse method.ToUpper() = "POST" Then
                Dim bytes = If(TypeOf data Is Byte(), CType(data, Byte()), Encoding.UTF8.GetBytes(If(data, "").ToString()))
                request.ContentLength = bytes.Length
                Using stream = request.GetRequestStream()
                    stream.Write(bytes, 0, bytes.Length)
                End Using
            End If
            Dim response As HttpWebResponse
            Try
                response = request.GetResponse()
            Catch ex As WebException When ex.Response IsNot Nothing
                response = ex.Response
            End Try
            Using response
                Dim buffer As New MemoryStream()
                response.GetResponseStream().CopyTo(buffer)
                body = buffer.ToArray()
                Dim type = If(response.ContentType, "")
                charset = If(type.Contains("charset="), Trim(Split(Split(type, "charset=")(1), ";")(0)), "")
            End Using
            readyState = 4
        End Sub

        Public Function waitForResponse(Optional timeoutInSeconds As Object = Nothing) As Boolean
            Return readyState = 4
        End Function

        Public ReadOnly Property ResponseBody As Byte()
            Get
                Return body
            End Get
        End Property

        Public ReadOnly Property responseText As String
            Get
                Dim encoding = System.Text.Encoding.UTF8
                Try
                    If charset <> "" Then encoding = System.Text.Encoding.GetEncoding(charset)
                Catch ex As ArgumentException
                End Try
                Return encoding.GetString(body)
            End Get
        End Property
    End Class

    Public Class ServerXMLHTTP
        Inherits XMLHTTP
    End Class
End Namespace

Namespace Microsoft
    Public Class XMLHTTP
        Inherits Msxml2.XMLHTTP
    End Class
End Namespace
