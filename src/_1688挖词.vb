Public Class _1688挖词
    ''' <summary>
    ''' Stays disabled until 登录 has loaded the 1688 sign-in; 登录 shows itself while it is not
    ''' signed in.
    ''' </summary>
    Private Sub _1688挖词_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        登录.WebBrowser1.Navigate("https://login.1688.com/member/signin.htm")
    End Sub
End Class
