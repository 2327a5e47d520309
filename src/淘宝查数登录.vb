Public Class 淘宝查数登录
End Class
