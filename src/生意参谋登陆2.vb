Public Class 生意参谋登陆2
End Class
