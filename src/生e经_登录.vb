' Once the embedded browser has loaded a page whose HTML contains "index.php?tab=3", login counts
' as done: the form keeps the URL's digits in c, enables the main form's tree view and hides
' itself.
Imports System.Runtime.InteropServices

Public Class 生e经_登录
    Public c ' 通过特定url获得的session
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted ' 当登录检测到之后的事件
        Dim wb As Object = WebBrowser1.DocumentText
        If InStr(1, wb, "index.php?tab=3") > 0 Then
            Dim title As Object = WebBrowser1.DocumentTitle
            Dim url As Object = WebBrowser1.Url

            ' All digits are joined in order, so a URL like "x.php?id=12&s=34" gives "1234".
            c = GetNumbers(url.ToString()) ' 获取url的数字

            生e经.TreeView1.Enabled = True
            Me.Hide()

        End If
    End Sub

    Private Function GetNumbers(ByVal strp As String) As String
        Dim pureNumber As String = String.Empty
        If strp Is Nothing OrElse strp.Trim() = "" Then
            pureNumber = ""
        End If
        ' This loop's c is a local Char that hides the field c.
        For Each c As Char In strp
            If Char.IsNumber(c) Then
                pureNumber = pureNumber & c.ToString()
            End If
        Next
        Return pureNumber
    End Function

   
End Class
