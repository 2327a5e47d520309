Public Class 淘宝查数登录
    ''' <summary>
    ''' Once the page is the signed-in ad console, 淘宝查数 gets its address and the session's
    ''' cookies, which 查询数据 sends, and this form hides.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        If InStr(1, WebBrowser1.Url.Host, "subway.simba") > 0 Then
            淘宝查数.subwayurl = WebBrowser1.Url.ToString
            淘宝查数.cookies = WebBrowser1.Document.Cookie
            Me.Hide()
        End If
    End Sub
End Class
