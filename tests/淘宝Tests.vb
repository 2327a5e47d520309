Imports System.Reflection

''' <summary>The Taobao tools, through the browser-engine, MSXML and site stand-ins.</summary>
Public Class 淘宝Tests
    Inherits 界面

    ''' <summary>The grid's rows without their first cell (the time the row was taken).</summary>
    Private Shared Function 去时间(rows As List(Of String)) As List(Of String)
        ' Mid from just past the first | drops the leading cell, so 10:01|1|手机壳女 becomes 1|手机壳女; a
        ' row with no | comes back whole, since InStr then gives 0.
        Return rows.Select(Function(r) Mid(r, InStr(r, "|") + 1)).ToList()
    End Function

    <Fact>
    Sub 淘宝挖词挖掘相关词查数导出导入()
        Dim form = 打开("淘宝挖词")
        控件(form, "TextBox1").Text = "连衣裙女" & vbCrLf & "保温杯"
        CType(控件(form, "CheckBox2"), CheckBox).Checked = True
        点击(form, "Button1")
        Assert.Equal({"已完成"}, 消息)
        Dim rows = 表格(form)
        ' Root, keyword, source, level, count; a word found again gains the later source.
        Dim found = rows.Select(Function(r) Split(r, "|")).ToDictionary(Function(c) c(1), Function(c) c)
        Assert.Equal({"连衣裙女", "连衣裙女夏", "下拉词;相关词", "1", "76000"}, found("连衣裙女夏"))
        ' Position 2, the source, is left out here because it can gather more than one entry.
        Assert.Equal({"保温杯", "保温杯女", "1", "151000"}, found("保温杯女").Where(Function(c, n) n <> 2))
        Assert.StartsWith("下拉词;下拉词;相关词", found("保温杯女便携")(2))
        Assert.Equal({"保温杯女", "保温杯女便携", "2", "31000"}, found("保温杯女便携").Where(Function(c, n) n <> 2))
        ' Related words get the search page's item count.
        Assert.Equal({"连衣裙女夏", "碎花连衣裙夏", "相关词", "1", "1"}, found("碎花连衣裙夏"))
        ' A seed can come back as a related word of its own suggestion, with that suggestion as
        ' its root.
        Assert.Equal({"连衣裙女夏", "连衣裙女", "1", "23"}, found("连衣裙女").Where(Function(c, n) n <> 2))
        Assert.Equal(rows.Count, rows.Select(Function(r) Split(r, "|")(1)).Distinct().Count())
        ' Every item-count cell must read as a number, including the cells of related words.
        Assert.True(rows.All(Function(r) IsNumeric(Split(r, "|")(4))))

        Dim file = 临时文件("淘宝挖词.xlsx")
        点击(form, "Button3", file)
        Assert.Equal({"词根|关键词|来源|层级|宝贝数"}.Concat(rows), 读表(file))

        点击(form, "Button5")
        ' Button5 passes the rows to 淘宝查数, whose grid adds columns after the first five; those
        ' first five must match the rows one for one.
        Dim chashu = 窗体("淘宝查数")
        Assert.Equal(rows, 表格(chashu).Select(Function(r) Join(Split(r, "|").Take(5).ToArray(), "|")))
    End Sub

    <Fact>
    Sub 淘宝挖词筛选过滤清除()
        Dim form = 打开("淘宝挖词")
        控件(form, "TextBox1").Text = "保温杯"
        点击(form, "Button1")
        控件(form, "TextBox1").Text = "女"
        点击(form, "Button4")
        ' Filtering on 女 keeps only the keywords that contain it and reports the count in
        ' GroupBox2.
        Assert.Equal({"保温杯女", "保温杯女便携"}, 表格(form).Select(Function(r) Split(r, "|")(1)))
        Assert.Equal("筛选后共有2个关键词", 控件(form, "GroupBox2").Text)
        控件(form, "TextBox1").Text = "便携" & vbCrLf
        点击(form, "Button6")
        ' The trailing line break leaves an empty filter line, which must not remove every word:
        ' only the word holding 便携 is dropped.
        Assert.Equal({"保温杯女"}, 表格(form).Select(Function(r) Split(r, "|")(1)))
        Assert.Equal("过滤后共有1个关键词", 控件(form, "GroupBox2").Text)
        点击(form, "Button2")
        Assert.Empty(表格(form))
    End Sub

    <Fact>
    Sub 淘宝挖词停止和自定义()
        Dim form = 打开("淘宝挖词")
        控件(form, "TextBox1").Text = "连衣裙"
        ' 停止 ends the run at its first second-level word, before the finish message.
        点击(form, "Button7")
        点击(form, "Button1")
        Assert.Equal({"连衣裙|连衣裙夏|下拉词|1|853000"}, 表格(form))
        Assert.Empty(消息)

        点击(form, "Button2")
        控件(form, "TextBox1").Text = "连衣裙女，保温杯女"
        点击(form, "Button8")
        点击(窗体("挖词自定义"), "Button1")
        ' The custom dialog splits the seeds at the full-width comma and mines each one only to
        ' level 1, so GroupBox2 counts three words.
        Assert.Equal({"连衣裙女|连衣裙女夏|下拉词|1|76000", "连衣裙女|连衣裙女秋冬|下拉词|1|52000", "保温杯女|保温杯女便携|下拉词|1|31000"}, 表格(form))
        Assert.Equal("挖词结果:3个词", 控件(form, "GroupBox2").Text)
    End Sub

    <Fact>
    Sub 淘宝查数登录添加查询停止导出()
        Dim form = 打开("淘宝查数")
        Dim signIn = 窗体("淘宝查数登录")
        等待(Function() Not signIn.Visible)
        ' The sign-in window closes by itself, and the form is then left holding a cookie string
        ' with _tb_token_ and a subway address.
        Assert.False(signIn.Visible)
        Assert.Contains("_tb_token_=", CType(form, telletro.淘宝查数).cookies)
        Assert.StartsWith("https://subway.simba.taobao.com/", CType(form, telletro.淘宝查数).subwayurl)

        ' Lines held by a line already kept are skipped.
        控件(form, "TextBox1").Text = "连衣裙女夏" & vbCrLf & "保温杯女" & vbCrLf & "保温杯" & vbCrLf & "不存在的词"
        点击(form, "Button4")
        ' The root column stays empty for typed words, and the three kept words stay in their
        ' input order.
        Assert.Equal({"|连衣裙女夏", "|保温杯女", "|不存在的词"}, 表格(form).Select(Function(r) Join(Split(r, "|").Take(2).ToArray(), "|")))

        点击(form, "Button6")
        点击(form, "Button1")
        Assert.Empty(消息)
        ' Stopping before a query leaves the five figure columns blank and shows no message.
        Assert.True(表格(form).All(Function(r) r.EndsWith("|||||")))

        点击(form, "Button1")
        Assert.Equal({"已完成"}, 消息)
        Dim rows = 表格(form)
        ' Yesterday's figures: impressions, click rate, conversion rate, average price, competition.
        Assert.Equal("|连衣裙女夏||||2533|0.0176|0.021|2.74|6", rows(0))
        Assert.Equal("|保温杯女||||5033|0.0251|0.006|1.81|4", rows(1))
        ' A word the site has no figures for keeps all five figure columns empty.
        Assert.Equal("|不存在的词||||||||", rows(2))

        Dim file = 临时文件("淘宝查数.xlsx")
        点击(form, "Button3", file)
        ' In the export, the unknown word's row ends at its keyword, because its blank trailing
        ' cells are not written.
        Assert.Equal({"词根|关键词|来源|层级|宝贝数|站内展现指数|点击率|点击转化率|点击市场均价|竞争度", rows(0), rows(1), "|不存在的词"}, 读表(file))
        点击(form, "Button2")
        Assert.Empty(表格(form))
    End Sub

    <Fact>
    Sub 淘宝分词取第一个宝贝标题的分词()
        Dim form = 打开("淘宝分词")
        控件(form, "TextBox1").Text = "夏季连衣裙"
        点击(form, "Button1")
        ' A line break follows each segment, so the text ends with one as well.
        Assert.Equal("夏季新款" & vbCrLf & "连衣裙碎花" & vbCrLf, 控件(form, "TextBox2").Text)
    End Sub

    <Fact>
    Sub 淘宝排名电脑端()
        Dim form = 打开("淘宝排名")
        控件(form, "TextBox1").Text = "保温杯"
        控件(form, "TextBox2").Text = "膳魔师官方旗舰店"
        点击(form, "Button1")
        Dim rows = 去时间(表格(form))
        ' Page, rank, link, title, id, sales, list price, price, postage, reviews, area, seller, shop type, credit.
        Assert.Equal(7, rows.Count)
        ' 去时间 strips the time cell so that the rest of the row compares exactly.
        Assert.Equal("1|1|https://item.taobao.com/item.htm?id=5210083|女儿童保温杯大容量|5210083|1641|154.50|103.00|0.00|1276|北京|膳魔师官方旗舰店|天猫|5金冠", rows(0))
        Assert.StartsWith("1|7|https://item.taobao.com/item.htm?id=5210089|", rows(6))
    End Sub

    <Fact>
    Sub 淘宝排名手淘并导出()
        Dim form = 打开("淘宝排名")
        控件(form, "TextBox1").Text = "保温杯"
        控件(form, "TextBox2").Text = "膳魔师官方旗舰店"
        ' Index 1 of ComboBox2 switches to the mobile results, where the credit column comes back
        ' empty.
        CType(控件(form, "ComboBox2"), ComboBox).SelectedIndex = 1
        点击(form, "Button1")
        Dim rows = 表格(form)
        Assert.Equal(7, rows.Count)
        Assert.Equal("1|2|https://item.taobao.com/item.htm?id=5210084|便携户外保温杯男|5210084|4997|108.75|72.50|0.00|767|北京|膳魔师官方旗舰店|天猫|", 去时间(rows)(1))

        Dim file = 旧文件("淘宝排名.xlsx")
        点击(form, "Button2", file)
        无旧尾(file)
        Dim sheet = 读表(file)
        Assert.Equal("时间|页码|排名|链接|宝贝标题|宝贝ID|销量（人数）|一口价|折扣价|运费|评价人数|地域|旺旺|店铺类型|信誉", sheet(0))
        ' In the sheet, prices are stored as numbers, so 72.50 reads as 72.5 and 0.00 as 0, and
        ' the empty credit cell is not written; the index is 2 because row 0 is the header.
        Assert.Equal("1|2|https://item.taobao.com/item.htm?id=5210084|便携户外保温杯男|5210084|4997|108.75|72.5|0|767|北京|膳魔师官方旗舰店|天猫", 去时间(sheet.ToList())(2))
    End Sub

    <Fact>
    Sub 淘宝排行榜两个榜单打开抓取导出()
        Dim form = 打开("淘宝排行榜")
        点击(form, "Button1")
        Dim rows = 去时间(表格(form))
        ' Rank, word, attention, place change, rise; 35 words over five pages of 20.
        Assert.Equal(35, rows.Count)
        Assert.Equal("1|手机壳女|360|1|36.5", rows(0))
        点击(form, "Button2")
        Assert.Equal("1|连衣裙|21470|9|1.5", 去时间(表格(form))(0))

        点击(form, "Button3")
        Dim browser = CType(控件(form, "WebBrowser1"), WebBrowser)
        等待(Function() browser.ReadyState = WebBrowserReadyState.Complete)
        点击(form, "Button4")
        rows = 去时间(表格(form))
        Assert.Equal(35, rows.Count)
        ' Button4 reads the page the browser has loaded, with the columns in another order and a
        ' search index added at the end.
        Assert.Equal("1|手机壳女|36.5|360|1|3600", rows(0))

        Dim file = 临时文件("排行榜.xlsx")
        点击(form, "Button5", file)
        Dim sheet = 读表(file)
        Assert.Equal("时间|排名|关键词|升降幅度|关注指数|升降位次|搜索指数", sheet(0))
        ' The export holds the browser rows, under a header that names their columns.
        Assert.Equal(rows, 去时间(sheet.Skip(1).ToList()))
    End Sub

    <Fact>
    Sub 直通车图下载手淘广告图()
        Dim form = 打开("直通车图下载")
        控件(form, "TextBox1").Text = "连衣裙"
        CType(控件(form, "CheckBox2"), CheckBox).Checked = True
        ' Without a chosen folder nothing is fetched or saved.
        点击(form, "Button1", "")
        Assert.Empty(消息)
        Assert.True(控件(form, "Button1").Enabled)

        Dim folder = 临时文件("直通车图")
        IO.Directory.CreateDirectory(folder)
        ' The dialog is a non-public property, so reflection sets its SelectedPath; the next click
        ' passes no path argument and uses that folder.
        form.GetType().GetProperty("FolderBrowserDialog1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form).SelectedPath = folder
        点击(form, "Button1")
        Assert.Equal({"已完成！"}, 消息)
        ' The ad items of ten pages of 20: id, keyword, page, index on the page.
        Dim names = IO.Directory.GetFiles(folder).Select(Function(f) IO.Path.GetFileName(f)).ToList()
        ' The ten pages hold fourteen ad items, and each is saved once under its own name.
        Assert.Equal(14, names.Count)
        Assert.Contains("5210003连衣裙1页2名.jpg", names)
        Assert.Contains("5210068连衣裙4页7名.jpg", names)
    End Sub

    <Fact>
    Sub 变动提醒价格变动报警后停止跟踪()
        ' The test rewrites catalog.json and puts its text back in Finally, so other tests read it
        ' unchanged even if an assert fails.
        Dim data = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalog.json")
        Dim original = IO.File.ReadAllText(data)
        Try
            Dim form = 打开("变动提醒")
            ' 5219999 is no item: its row stays empty and is never taken as changed.
            控件(form, "TextBox1").Text = "5210001" & vbCrLf & "5219999" & vbCrLf & "5210002"
            控件(form, "TextBox2").Text = "0.005"
            点击(form, "Button2")
            ' Column 1, a time, is skipped; the new-price and new-title cells are still empty.
            Assert.Equal({"5210001", "75.00", "", "雪纺韩版连衣裙碎花", ""}, Split(表格(form)(0), "|").Where(Function(c, i) i <> 1))
            Assert.Equal("5219999|||||", 表格(form)(1))

            ' Only the price of 5210001 changes, from 75.00 to 69.00; Replace needs the file's
            ' exact spacing and field order, or the text stays as it was.
            IO.File.WriteAllText(data, original.Replace("""id"": ""5210001"", ""title"": ""雪纺韩版连衣裙碎花"", ""category"": ""50010850"", ""pdd"": [""45"", ""57""], ""price"": ""75.00""", """id"": ""5210001"", ""title"": ""雪纺韩版连衣裙碎花"", ""category"": ""50010850"", ""pdd"": [""45"", ""57""], ""price"": ""69.00"""))
            timer.Start()
            等待(Function() 消息.Count > 0)
            ' The first six characters are the fixed start of the alert message.
            Assert.Equal("注意：系统于", Left(消息(0), 6))
            Assert.EndsWith("监测到宝贝ID5210001修改了标题或价格", 消息(0))
            Assert.Equal({"5210001", "75.00", "69.00", "雪纺韩版连衣裙碎花", "雪纺韩版连衣裙碎花"}, Split(表格(form)(0), "|").Where(Function(c, i) i <> 1))

            ' After 停止跟踪 no check follows: the rows' times stay as they are.
            点击(form, "Button1")
            等待(Function() False, 1)
            ' The waits on either side of this snapshot give any running check time to touch the
            ' rows, and none may do so.
            Dim stopped = 表格(form)
            等待(Function() False, 1)
            Assert.Equal(stopped, 表格(form))
            ' The single message is still the one alert raised before tracking stopped.
            Assert.Single(消息)
        Finally
            IO.File.WriteAllText(data, original)
        End Try
    End Sub
End Class
