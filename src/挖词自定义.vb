''' <summary>
''' On Button1's click, hides this form first, then calls 淘宝挖词.waci.
''' </summary>
Public Class 挖词自定义
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Hide()
        淘宝挖词.waci()
    End Sub
End Class
