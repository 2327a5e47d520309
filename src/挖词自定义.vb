Public Class 挖词自定义
End Class
