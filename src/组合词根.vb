''' <summary>
''' Clicking Button1 shows the 随机标题 form, opening it from this one.
''' </summary>
Public Class 组合词根
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        随机标题.Show()
    End Sub
End Class
