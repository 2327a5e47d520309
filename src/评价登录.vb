Public Class 评价登录
    Public sellerId
End Class
