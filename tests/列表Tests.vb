Imports System.Reflection
Imports System.Web

''' <summary>The list tools, through the MSXML and site stand-ins.</summary>
Public Class 列表Tests
    Inherits 界面

    <Fact>
    Sub 京东评价获取停止导出()
        Dim form = 打开("京东评价")
        控件(form, "TextBox1").Text = "100012345"
        ' 停止 before a fetch stops it after its first page, and is then cleared.
        点击(form, "Button3")
        点击(form, "Button1")
        Assert.Equal(10, 表格(form).Count)
        Assert.Empty(消息)
        点击(form, "Button1")
        Dim rows = 表格(form)
        Assert.Equal(23, rows.Count)
        Assert.Equal("100012345|10480000000|5|质量很好，和图片一样（第1条）|2017-05-01 08:00:00", rows(0))
        Assert.Equal("100012345|10480000022|", Left(rows(22), 22))
        Assert.Equal({"已完成！"}, 消息)

        ' Saved over a larger earlier file, the workbook ends with its zip directory's last record.
        Dim file = 旧文件("京东评价.xlsx")
        点击(form, "Button2", file)
        无旧尾(file)
        Dim sheet = 读表(file)
        Assert.Equal("SKU ID|用户ID|评分|评价|评价日期", sheet(0))
        Assert.Equal("100012345|10480000000|5|质量很好，和图片一样（第1条）|2017/05/01", sheet(1))
        Assert.Equal(24, sheet.Count)
    End Sub

    <Fact>
    Sub 拼多多抓取类目导出清除()
        Dim form = 打开("拼多多")
        Dim tree = CType(控件(form, "TreeView1"), TreeView)
        tree.SelectedNode = tree.Nodes.Find("57", True)(0)
        点击(form, "Button1")
        Dim rows = 表格(form)
        ' The 70 dresses of 裙装; prices in yuan from the fen the site sends.
        Assert.Equal(70, rows.Count)
        Assert.Equal(Format(Now, "yyyy-MM-dd") & "|1|5210001|雪纺韩版连衣裙碎花|75|4774|2", rows(0))
        Assert.True(控件(form, "Button2").Enabled)

        Dim file = 临时文件("拼多多.xlsx")
        点击(form, "Button2", file)
        Dim sheet = 读表(file)
        Assert.Equal("日期|排序|产品ID|商品名称|售价|销量|开团人数", sheet(0))
        Assert.Equal(71, sheet.Count)
        Assert.Equal("|1|5210001|雪纺韩版连衣裙碎花|75|4774|2", Mid(sheet(1), InStr(sheet(1), "|")))

        点击(form, "Button3")
        Assert.Empty(表格(form))
        Assert.False(控件(form, "Button2").Enabled)

        ' 导航仪 under 车载用品 has its own id, not 除螨仪's.
        tree.SelectedNode = tree.Nodes.Find("66", True)(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "导航仪")
        点击(form, "Button1")
        Assert.Equal({"车载导航仪高清"}, 表格(form).Select(Function(r) Split(r, "|")(3)))
    End Sub

    <Fact>
    Sub 速卖通搜索按销量取三页导出清除()
        Dim form = 打开("速卖通搜索")
        控件(form, "TextBox1").Text = "连衣裙"
        CType(控件(form, "ComboBox1"), ComboBox).SelectedIndex = 1
        CType(控件(form, "ComboBox3"), ComboBox).SelectedIndex = 1
        点击(form, "Button1")
        Dim rows = 表格(form)
        ' Ten a page, most orders first: rank, page, title, id, shop, price, orders, rating, feedback.
        Assert.Equal(30, rows.Count)
        Assert.Equal("1|1|新款显瘦连衣裙长款|5210007|韩都衣舍旗舰店|US $112.90|4988|4.5|299", rows(0))
        Assert.StartsWith("1|2|", rows(10))
        Assert.StartsWith("10|3|", rows(29))

        Dim file = 临时文件("速卖通.xlsx")
        点击(form, "Button2", file)
        Assert.Equal({"排名|页码|标题|ID|店铺名|价格|销量|评分|评分人数"}.Concat(rows), 读表(file))

        点击(form, "Button3")
        Assert.Empty(表格(form))

        ' An item nobody has ordered yet has no order count, not the one before it.
        控件(form, "TextBox1").Text = "仪"
        CType(控件(form, "ComboBox3"), ComboBox).SelectedIndex = 0
        点击(form, "Button1")
        Assert.Equal({"812", ""}, 表格(form).Select(Function(r) Split(r, "|")(6)))
    End Sub

    <Fact>
    Sub 蘑菇街店铺搜索取两页导出清除()
        Dim form = 打开("蘑菇街店铺搜索")
        Assert.False(控件(form, "Button2").Enabled)
        控件(form, "TextBox1").Text = "https://shop.mogujie.com/1ab2c3"
        点击(form, "Button1")
        Dim rows = 表格(form)
        ' 62 goods: a page of 60, then 2.
        Assert.Equal(62, rows.Count)
        Assert.Equal("1ab2c3|雪纺韩版连衣裙碎花|https://shop.mogujie.com/detail/5210001|4774|529|¥75.00|S M L", rows(0))
        Assert.True(控件(form, "Button2").Enabled)
        Assert.True(控件(form, "Button3").Enabled)

        Dim file = 旧文件("蘑菇街.xlsx")
        点击(form, "Button2", file)
        无旧尾(file)
        Assert.Equal({"店铺名|标题|产品连接|销量|收藏数|价格_折扣价|属性"}.Concat(rows), 读表(file))

        点击(form, "Button3")
        Assert.Empty(表格(form))
    End Sub

    <Fact>
    Sub 今日头条搜索取三页清除导出()
        Dim form = 打开("今日头条搜索")
        控件(form, "TextBox1").Text = "连衣裙"
        CType(控件(form, "ComboBox3"), ComboBox).SelectedIndex = 1
        点击(form, "Button1")
        Dim rows = 表格(form)
        ' 25 articles: 20 on the first page, 5 on the second; the related-search entry is skipped.
        Assert.Equal(25, rows.Count)
        Assert.Equal("1|买买买研究所|www.toutiao.com/c/user/5000/|碎花连衣裙指南1|http://toutiao.com/group/6460000000/|fashion|218|2017-08-01 09:00", rows(0))
        Assert.StartsWith("25|", rows(24))

        Dim file = 临时文件("头条.xlsx")
        点击(form, "Button3", file)
        Assert.Equal({"序号|公众号|公众号主页|文章标题|文章链接|内容类型|评论数|发布日期"}.Concat(rows), 读表(file))
        点击(form, "Button2")
        Assert.Empty(表格(form))
    End Sub

    <Fact>
    Sub 淘口令解密已知口令和缺少第二个符号()
        Dim form = 打开("淘口令解密")
        控件(form, "TextBox1").Text = "【雪纺连衣裙】复制这条信息￥AbCd1234xyz￥后打开手机淘宝"
        点击(form, "Button1")
        Assert.Equal("https://item.taobao.com/item.htm?id=5210001", 控件(form, "TextBox2").Text)
        Assert.Equal("雪纺韩版连衣裙碎花", 控件(form, "TextBox3").Text)
        Assert.Equal("2017-06-30 23:59:59", 控件(form, "TextBox4").Text)

        ' Without a second ￥ the code can't be cut out, and the user is told so.
        控件(form, "TextBox1").Text = "复制这条信息￥Zx9QpL2mNs后打开手机淘宝"
        点击(form, "Button1")
        Assert.Equal({"未找到淘口令"}, 消息)
        Assert.Equal("雪纺韩版连衣裙碎花", 控件(form, "TextBox3").Text)
    End Sub

    Private Shared Function 读码(file As String) As String
        Using picture As New Drawing.Bitmap(file)
            Return New ZXing.BarcodeReader().Decode(picture).Text
        End Using
    End Function

    Private Shared Function 搜索链接(keyword As String, id As String) As String
        Return "https://s.m.taobao.com/h5?q=" & HttpUtility.UrlEncode(keyword, Text.Encoding.UTF8) & "&OpenP4P=true&nid_up=" & id
    End Function

    <Fact>
    Sub 生成二维码并另存()
        Dim form = 打开("生成二维码")
        Dim clickPicture = Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(控件(form, "PictureBox1"), {EventArgs.Empty})
        ' Before a picture is made, clicking it asks for no file and saves nothing.
        files.Enqueue(临时文件("无.png"))
        timer.Start()
        clickPicture()
        Assert.Equal(1, files.Count)
        files.Clear()
        控件(form, "TextBox1").Text = "连衣裙"
        控件(form, "TextBox2").Text = "https://item.taobao.com/item.htm?id=5210001"
        点击(form, "Button1")
        Dim picture = IO.Path.Combine(Application.StartupPath, "二维码图", "连衣裙5210001.png")
        Assert.Equal(搜索链接("连衣裙", "5210001"), 读码(picture))

        Dim copy = 临时文件("二维码.png")
        点击(form, "Button2")
        窗体("批量生成二维码").Close()
        files.Enqueue(copy)
        timer.Start()
        clickPicture()
        Assert.Equal({"已完成！"}, 消息)
        Assert.Equal(搜索链接("连衣裙", "5210001"), 读码(copy))

        ' A keyword that can't be a file name: the failure is told.
        控件(form, "TextBox1").Text = "连衣裙/夏"
        点击(form, "Button1")
        Assert.StartsWith("出错：", 消息.Last())
    End Sub

    <Fact>
    Sub 批量生成二维码每行一张()
        Dim form = 打开("生成二维码")
        点击(form, "Button2")
        Dim batch = 窗体("批量生成二维码")
        控件(batch, "TextBox1").Text = "保温杯" & vbTab & "https://item.taobao.com/item.htm?id=5210084" & vbCrLf & "手机壳" & vbTab & "https://item.taobao.com/item.htm?id=5210072&spm=a1"
        点击(batch, "Button1")
        Assert.Equal({"已完成！"}, 消息)
        Assert.Equal(搜索链接("保温杯", "5210084"), 读码(IO.Path.Combine(Application.StartupPath, "二维码图", "保温杯5210084.png")))
        Assert.Equal(搜索链接("手机壳", "5210072"), 读码(IO.Path.Combine(Application.StartupPath, "二维码图", "手机壳5210072.png")))
    End Sub
End Class
