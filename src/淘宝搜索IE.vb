''' <summary>
''' Declares the class 淘宝搜索IE with an empty body and no members.
''' </summary>
Public Class 淘宝搜索IE
End Class
