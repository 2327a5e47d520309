Public Class 批量生成二维码
End Class
