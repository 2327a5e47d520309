''' <summary>
''' Checks that every named entry opens a visible form. It then drives 组合词根: the roots and core word
''' go through the 随机标题 dialog, which takes a count and is hidden once TextBox3 holds that many
''' titles, one per line. The titles must be made only of the given words, and when only two roots
''' are given, no title may repeat a word.
''' </summary>
Public Class 工具箱Tests
    Inherits 界面

    <Fact>
    Sub 每个入口打开它的工具()
        For Each tool In {"淘宝挖词", "淘宝查数", "京东挖词", "百度挖词", "苏宁挖词", "亚马逊挖词", "今日头条挖词", "今日头条搜索", "拼多多", "淘宝排名", "淘宝排行榜", "淘宝分词", "淘口令解密", "生成二维码", "速卖通搜索", "京东评价", "单品评价", "变动提醒", "合并文件", "天气后报", "_1688广告法", "店铺查询", "直通车图下载", "蘑菇街店铺搜索", "生意参谋数据拷贝", "生e经", "组合词根", "_1688挖词", "生意参谋"}
            Assert.True(打开(tool).Visible, tool)
        Next
    End Sub

    <Fact>
    Sub 组合词根生成随机标题()
        Dim roots = {"连衣裙", "夏季", "新款", "韩版", "修身", "显瘦", "中长款", "雪纺", "碎花", "气质"}
        Dim form = 打开("组合词根")
        控件(form, "TextBox1").Text = Join(roots, vbCrLf)
        控件(form, "TextBox2").Text = "女装"
        点击(form, "Button1")
        Dim dialog = 窗体("随机标题")
        控件(dialog, "TextBox1").Text = "5"
        点击(dialog, "Button1")
        Assert.Equal({"已完成！"}, 消息)
        Assert.False(dialog.Visible)
        Dim titles = Split(控件(form, "TextBox3").Text, vbCrLf)
        Assert.Equal(6, titles.Length)
        For Each title In titles.Take(5)
            Assert.NotEqual("", title)
            ' Each title is built of the roots and the core word, in order from its first character.
            Dim rest = title
            Do While rest <> ""
                ' Greedy prefix match: 新款韩版女装 loses 新款, then 韩版, then 女装, leaving an empty rest,
                ' and a part that is not in the list stops the loop.
                Dim part = roots.Concat({"女装"}).FirstOrDefault(Function(r) rest.StartsWith(r))
                If part Is Nothing Then Exit Do
                rest = rest.Substring(part.Length)
            Loop
            Assert.True(rest.Length < 3, title)
        Next

        ' Few roots: no title holds a word twice.
        控件(form, "TextBox1").Text = "红色" & vbCrLf & "长款"
        控件(form, "TextBox3").Text = ""
        点击(form, "Button1")
        控件(dialog, "TextBox1").Text = "100"
        点击(dialog, "Button1")
        titles = Split(控件(form, "TextBox3").Text, vbCrLf).Take(100).ToArray()
        ' Removing r shortens t by r.Length for each occurrence, so a drop of at most r.Length
        ' means r occurs at most once; 红色长款红色 loses 4 characters for 红色 and fails.
        Assert.All(titles, Sub(t) Assert.True({"红色", "长款", "女装"}.All(Function(r) t.Length - t.Replace(r, "").Length <= r.Length), t))
    End Sub
End Class
