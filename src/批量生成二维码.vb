Public Class 批量生成二维码
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each line holds a keyword and an item link, split by a tab; 生成二维码 makes each picture
        ' into its 二维码图 folder.
        For Each line In Split(TextBox1.Text, vbCrLf)
            If InStr(line, vbTab) = 0 Then Continue For
            生成二维码.TextBox1.Text = Split(line, vbTab)(0)
            生成二维码.TextBox2.Text = Split(line, vbTab)(1)
            生成二维码.Button1.PerformClick()
        Next
        MsgBox("已完成！")
    End Sub
End Class
