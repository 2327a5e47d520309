Public Class 工具箱
    Implements IMessageFilter

    Private Sub 工具箱_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Application.AddMessageFilter(Me)
        ' One button a tool; each shows the tool's default instance, through which the tools
        ' reach each other.
        For Each tool In Split("淘宝挖词 淘宝查数 京东挖词 百度挖词 苏宁挖词 亚马逊挖词 今日头条挖词 今日头条搜索 拼多多 淘宝排名 淘宝排行榜 淘宝分词 淘口令解密 生成二维码 速卖通搜索 京东评价 单品评价 变动提醒 合并文件 天气后报 _1688广告法 店铺查询 直通车图下载 蘑菇街店铺搜索 生意参谋数据拷贝 生e经 组合词根 _1688挖词 生意参谋")
            Dim button As New Button With {.Text = tool, .Name = tool, .AutoSize = True}
            AddHandler button.Click, Sub() CallByName(My.Forms, tool, CallType.Get).Show()
            FlowLayoutPanel1.Controls.Add(button)
        Next
    End Sub

    ''' <summary>
    ''' Under Mono a multi-line TextBox turns a typed Enter into a bare line feed; Windows gives vbCrLf,
    ''' by which the tools split their boxes into lines. So the Enter character is typed as vbCrLf.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Const WM_CHAR = &H102
        Dim box = TryCast(Control.FromHandle(m.HWnd), TextBox)
        If m.Msg <> WM_CHAR OrElse m.WParam.ToInt32() <> 13 OrElse box Is Nothing OrElse Not box.Multiline Then Return False
        box.SelectedText = vbCrLf
        Return True
    End Function
End Class
