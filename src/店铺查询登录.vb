Public Class 店铺查询登录
End Class
