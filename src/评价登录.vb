Public Class 评价登录
    Public sellerId

    ''' <summary>
    ''' An item page names its seller as sellerId:'…'; 单品评价 builds the review address with it.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim webSource = WebBrowser1.DocumentText
        Dim a = InStr(1, webSource, "sellerId:'")
        If a > 0 Then
            a = a + Len("sellerId:'")
            sellerId = Mid(webSource, a, InStr(a, webSource, "'") - a)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Visible = False
        单品评价.zhixing()
    End Sub

    ''' <summary>
    ''' After a new sign-in, zhixing resumes at the page where it stopped (单品评价.rowsc).
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Button2.Visible = False
        单品评价.zhixing()
    End Sub
End Class
