Public Class 店铺查询登录
    ''' <summary>
    ''' Hides once the page has left the sign-in page, that is, once it is signed in.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        If InStr(1, WebBrowser1.Url.ToString, "login.taobao.com") = 0 Then Me.Hide()
    End Sub
End Class
