''' <summary>
''' Watches each page the embedded browser finishes loading. When the page has a non-empty Token=
''' entry, the text from there to the next semicolon goes into token, the form hides, and 生意参谋's
''' ComboBox1 gets five report choices unless it already has two or more items. A page without 旗舰店,
''' 专卖店 or 专营店 sets storetype to 0.
''' </summary>
Public Class 生意参谋登录
    Public storetype = 1
    Public token
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim websource = WebBrowser1.DocumentText
        ' Proceeds only when the page has a Token= entry and it is not empty.
        If InStr(1, websource, "Token=") > 0 And InStr(1, websource, "Token=;") = 0 Then
            Dim a = InStr(1, websource, "Token") + 6
            Dim b = InStr(a, websource, ";")
            token = Mid(websource, a, b - a)
            Me.Hide()
            If 生意参谋.ComboBox1.Items.Count < 2 Then
                生意参谋.ComboBox1.Items.Add("流量地图")
                生意参谋.ComboBox1.Items.Add("经营分析宝贝数据")
                生意参谋.ComboBox1.Items.Add("单品分析关键词数据")
                生意参谋.ComboBox1.Items.Add("店铺分时数据")
                生意参谋.ComboBox1.Items.Add("TOP5单品分时数据")
            End If
        End If
        If InStr(1, websource, "旗舰店") = 0 And InStr(1, websource, "专卖店") = 0 And InStr(1, websource, "专营店") = 0 Then
            storetype = 0
        End If
    End Sub

    Private Sub 生意参谋登录_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
