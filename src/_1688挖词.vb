Public Class _1688挖词
End Class
