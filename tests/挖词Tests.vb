''' <summary>The keyword tools that fetch with XMLHTTP, through the MSXML and site stand-ins.</summary>
Public Class 挖词Tests
    Inherits 界面

    <Fact>
    Sub 亚马逊挖词挖掘导出筛选过滤清除()
        Dim form = 打开("亚马逊挖词")
        ' Typed with the Enter key between the seeds.
        键入(控件(form, "TextBox1"), "连衣裙" & vbCr & "保温杯")
        点击(form, "Button1")
        Dim rows = 表格(form)
        Assert.Contains("连衣裙|雪纺连衣裙|下拉词|1", rows)
        Assert.Contains("保温杯|保温杯女|下拉词|1", rows)
        ' A word found at both levels is kept once, at level 1; 碎花连衣裙夏 only comes at level 2.
        Assert.Contains("连衣裙夏|碎花连衣裙夏|下拉词|2", rows)
        Assert.Equal(20, rows.Count)
        Assert.Equal(rows.Count, rows.Select(Function(r) Split(r, "|")(1)).Distinct().Count())
        Assert.Equal("挖词结果:20个词", 控件(form, "GroupBox2").Text)

        Dim file = 旧文件("亚马逊.xlsx")
        点击(form, "Button3", file)
        无旧尾(file)
        Assert.Equal({"词根|关键词|来源|层级"}.Concat(rows), 读表(file))

        控件(form, "TextBox1").Text = "夏"
        点击(form, "Button4")
        Assert.Equal({"连衣裙夏", "连衣裙夏季", "连衣裙夏季新款", "连衣裙女夏", "连衣裙夏季新款韩版", "碎花连衣裙夏"}, 表格(form).Select(Function(r) Split(r, "|")(1)))
        控件(form, "TextBox1").Text = "女" & vbCrLf & "新款"
        点击(form, "Button6")
        Assert.Equal({"连衣裙夏", "连衣裙夏季", "碎花连衣裙夏"}, 表格(form).Select(Function(r) Split(r, "|")(1)))

        点击(form, "Button2")
        Assert.Empty(表格(form))
        Assert.False(控件(form, "Button3").Enabled)
    End Sub

    <Fact>
    Sub 苏宁挖词挖三层并清除()
        Dim form = 打开("苏宁挖词")
        控件(form, "TextBox1").Text = "连衣裙" & vbCrLf & "保温杯"
        点击(form, "Button1")
        Dim rows = 表格(form)
        Assert.Contains("连衣裙|连衣裙夏|下拉词|1", rows)
        Assert.Contains("连衣裙夏|连衣裙夏季|下拉词|2", rows)
        Assert.Contains("连衣裙夏季|连衣裙夏季新款|下拉词|3", rows)
        Assert.Contains("保温杯女|保温杯女便携|下拉词|2", rows)
        ' The first entry of each answer echoes the typed word and is skipped.
        Assert.DoesNotContain("连衣裙|连衣裙|下拉词|1", rows)
        Assert.Equal({"已完成！"}, 消息)
        点击(form, "Button2")
        Assert.Empty(表格(form))
    End Sub

    <Fact>
    Sub 百度挖词下拉词和相关词()
        Dim form = 打开("百度挖词")
        控件(form, "TextBox1").Text = "手机壳" & vbCrLf & "保温杯"
        CType(控件(form, "CheckBox1"), CheckBox).Checked = True
        CType(控件(form, "CheckBox2"), CheckBox).Checked = True
        点击(form, "Button1")
        Dim rows = 表格(form)
        Assert.Equal({"已完成"}, 消息)
        Assert.Contains("手机壳|手机壳苹果|下拉词|1", rows)
        Assert.Contains("手机壳苹果|手机壳苹果13|下拉词|2", rows)
        Assert.Contains("手机壳|透明手机壳|相关词|1", rows)
        Assert.Equal(rows.Count, rows.Distinct().Count())
        Assert.Contains("保温杯|保温杯女|下拉词|1", rows)
        Assert.Contains("保温杯|儿童保温杯|相关词|1", rows)
        ' Related words are searched for theirs too.
        Assert.Contains(rows, Function(r) r.StartsWith("透明手机壳|") And r.EndsWith("|相关词|2"))
        Assert.True(控件(form, "Button3").Enabled)
        Dim file = 旧文件("百度.xlsx")
        点击(form, "Button3", file)
        无旧尾(file)
        Assert.Equal({"词根|关键词|来源|层级"}.Concat(rows), 读表(file))
        点击(form, "Button2")
        Assert.Empty(表格(form))

        ' A word with no related searches: the failure is told and the form is usable again.
        控件(form, "TextBox1").Text = "zzz"
        点击(form, "Button1")
        Assert.StartsWith("出错：", 消息.Last())
        Assert.True(控件(form, "Button2").Enabled)
        Assert.False(控件(form, "ProgressBar1").Visible)
    End Sub

    <Fact>
    Sub 今日头条挖词三层下拉词和相关词()
        Dim form = 打开("今日头条挖词")
        控件(form, "TextBox1").Text = "连衣裙" & vbCrLf & "保温杯"
        CType(控件(form, "CheckBox1"), CheckBox).Checked = True
        点击(form, "Button1")
        ' Columns: root, source, level, keyword.
        Dim rows = 表格(form)
        Assert.Contains("连衣裙|下拉词|1|连衣裙夏", rows)
        Assert.Contains("连衣裙夏季|下拉词|3|连衣裙夏季新款", rows)
        Assert.Contains("保温杯女|下拉词|2|保温杯女便携", rows)
        ' Neither word holds a suggestion's text, so only the related words find them.
        Assert.Contains("连衣裙夏|相关词|1|连衣裙", rows)
        Assert.Contains("连衣裙夏季新款|相关词|1|长款连衣裙", rows)
        Assert.Equal(rows.Count, rows.Select(Function(r) Split(r, "|")(3)).Distinct().Count())
        Dim file = 旧文件("头条挖词.xlsx")
        点击(form, "Button3", file)
        无旧尾(file)
        Assert.Equal({"词根|来源|层级|关键词"}.Concat(rows), 读表(file))
        点击(form, "Button2")
        Assert.Empty(表格(form))
    End Sub

    <Fact>
    Sub 京东挖词经淘宝搜索IE挖三层并筛选过滤导出清除()
        Dim form = 打开("京东挖词")
        控件(form, "TextBox1").Text = "连衣裙" & vbCrLf & "保温杯"
        点击(form, "Button1")
        ' Columns: root, keyword, source, level, item count; each keyword once, at its first level.
        Dim rows = 表格(form)
        Assert.Contains("连衣裙|连衣裙夏|下拉词|1|853000", rows)
        Assert.Contains("连衣裙夏|连衣裙夏季|下拉词|2|502000", rows)
        Assert.Contains("连衣裙夏季|连衣裙夏季新款|下拉词|3|214000", rows)
        Assert.Contains("保温杯|保温杯女|下拉词|1|151000", rows)
        Assert.Equal(rows.Count, rows.Select(Function(r) Split(r, "|")(1)).Distinct().Count())
        Assert.Equal("挖词结果:" & rows.Count & "个词", 控件(form, "GroupBox2").Text)

        Dim file = 临时文件("京东.xlsx")
        点击(form, "Button3", file)
        Assert.Equal({"词根|关键词|来源|层级|宝贝数"}.Concat(rows), 读表(file))

        控件(form, "TextBox1").Text = "女"
        点击(form, "Button4")
        Assert.True(表格(form).All(Function(r) Split(r, "|")(1).Contains("女")))
        Assert.Contains("保温杯女|保温杯女便携|下拉词|2|31000", 表格(form))
        控件(form, "TextBox1").Text = "便携"
        点击(form, "Button6")
        Assert.Equal({"连衣裙女", "连衣裙女夏", "连衣裙女秋冬", "保温杯女"}, 表格(form).Select(Function(r) Split(r, "|")(1)))
        Assert.Equal("过滤后共有4个关键词", 控件(form, "GroupBox2").Text)

        点击(form, "Button2")
        Assert.Empty(表格(form))
        Assert.False(控件(form, "Button3").Enabled)
    End Sub
End Class
