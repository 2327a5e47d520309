Public Class 生意参谋
    ''' <summary>
    ''' The choices come from the sign-in: 生意参谋登录 fills ComboBox1 once its page holds a token.
    ''' </summary>
    Private Sub 生意参谋_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        生意参谋登录.WebBrowser1.Navigate("https://sycm.taobao.com")
        生意参谋登录.Show()
    End Sub
End Class
