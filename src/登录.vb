''' <summary>
''' After each page load, hides the form if the page text contains workJsContent and shows it
''' otherwise, then enables _1688挖词 in either case.
''' </summary>
Public Class 登录
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim webSource = WebBrowser1.DocumentText
        Dim a = InStr(1, webSource, "workJsContent")
        If a > 0 Then
            Me.Hide()
        Else
            Me.Show()
        End If
        _1688挖词.Enabled = True
    End Sub

    Private Sub 登录_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
