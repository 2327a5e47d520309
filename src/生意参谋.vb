Public Class 生意参谋
End Class
