' Builds a Taobao mobile search link from a keyword and an item id, then downloads a QR code image
' of that link from a web service and shows it. Button1 stores the file's path in picturePath, and
' PictureBox1's click handler needs that path before it can copy the file. Button2 opens the batch
' form.
Imports System.Web
Public Class 生成二维码
    Dim picturePath
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim url = "https://s.m.taobao.com/h5?"
        Dim keyword = HttpUtility.UrlEncode(TextBox1.Text, System.Text.Encoding.UTF8)
        ' UrlEncode writes spaces as +, so they are turned into %20 for the query.
        keyword = Replace(keyword, "+", "%20")
        ' The id starts 3 characters past the first "id" in TextBox2, so "id=123&x" gives 123;
        ' with no following & it runs to the end of the text.
        Dim all = InStr(1, TextBox2.Text, "id") + 3
        Dim id1 = InStr(all, TextBox2.Text, "&")
        Dim id2
        If id1 = 0 Then
            id2 = Mid(TextBox2.Text, all, Len(TextBox2.Text) - all + 1)
        Else
            id2 = Mid(TextBox2.Text, all, id1 - all)
        End If
        ' The whole link is encoded again so it can pass as the QR service's text parameter.
        url = HttpUtility.UrlEncode(url & "q=" & keyword & "&OpenP4P=true&nid_up=" & id2, System.Text.Encoding.UTF8)
        Dim WC As New System.Net.WebClient()
        WC.DownloadFile("http://qr.liantu.com/api.php?&w=200&text=" & url, Application.StartupPath & "\二维码图\" & TextBox1.Text & id2 & ".png")
        ' A picture that could not be made is told; the one shown before stays.
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description) : Exit Sub
        PictureBox1.ImageLocation = Application.StartupPath & "\二维码图\" & TextBox1.Text & id2 & ".png"
        picturePath = Application.StartupPath & "\二维码图\" & TextBox1.Text & id2 & ".png"
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        '保存文件
        ' Until a picture is made there is nothing to save.
        If picturePath Is Nothing Then Exit Sub
        Dim f As New SaveFileDialog
        f.Filter = "(.png)|*.png"
        If f.ShowDialog = DialogResult.Cancel Then Exit Sub
        Dim savePath As String
        savePath = f.FileName
        FileIO.FileSystem.CopyFile(picturePath, savePath, True)
        MsgBox("已完成！")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '批量生成二维码
        批量生成二维码.Show()
    End Sub
End Class
