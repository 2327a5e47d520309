''' <summary>The tools that sign in first, through the browser-engine and site stand-ins.</summary>
Public Class 登录Tests
    Inherits 界面

    ''' <summary>Chooses a data type and opens 服装 (4), then picks the node with the given key.</summary>
    Private Shared Sub 选类目(form As Form, type As String, key As String)
        ' Selecting the node keyed "4" is what loads its children, so the first wait below holds
        ' until the key appears somewhere in the tree. Each wait is followed by a fixed pause so
        ' that loading can settle.
        Dim tree = CType(控件(form, "TreeView1"), TreeView)
        CType(控件(form, "ComboBox1"), ComboBox).SelectedItem = type
        tree.SelectedNode = tree.Nodes("4")
        等待(Function() tree.Nodes.Find(key, True).Any())
        等待(Function() False, 3)
        ' The search covers all depths and picks the first match. That node is the category whose
        ' rows the next fetch returns.
        tree.SelectedNode = tree.Nodes.Find(key, True)(0)
        等待(Function() False, 3)
    End Sub

    Private Shared Sub 爬取(form As Form)
        ' Both pickers span two months, so every grid below holds one set of rows for each month.
        CType(控件(form, "DateTimePicker1"), DateTimePicker).Value = #5/1/2016#
        CType(控件(form, "DateTimePicker2"), DateTimePicker).Value = #6/1/2016#
    End Sub

    <Fact>
    Sub 生e经登录选类目爬取五种数据导出清除()
        Dim form = 打开("生e经")
        Dim tree = CType(控件(form, "TreeView1"), TreeView)
        ' The tree is enabled only after sign-in finishes, so its Enabled state is the signal the
        ' test waits on. 等待 gives up silently on timeout, which is why the assertions repeat its
        ' conditions.
        Assert.False(tree.Enabled)
        点击(form, "Button1")
        等待(Function() tree.Enabled)
        ' After sign-in the window is hidden, not closed: 窗体 still finds it among the open forms.
        Assert.False(窗体("生e经_登录").Visible)
        爬取(form)

        ' 行业数据: 女装's sub-industry with sub-industries of its own; its rows are those.
        选类目(form, "行业数据", "50010850")
        Assert.Equal({"16"}, tree.Nodes("4").Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
        Assert.Equal({"50010850"}, tree.Nodes("4").Nodes("16").Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
        Assert.True(控件(form, "Button2").Enabled)
        点击(form, "Button2")
        Dim rows = 表格(form)
        ' Name, volume, sales index, quality items, month, property, type, category; two months.
        Assert.Equal(6, rows.Count)
        Assert.StartsWith("雪纺连衣裙|57924|59390|19|", rows(0))
        Assert.EndsWith("||行业数据|连衣裙", rows(0))
        ' Six rows over two months gives three a month, so index 3 is the first row of the second
        ' month.
        Assert.StartsWith("雪纺连衣裙|62751|64339|19|", rows(3))
        ' The file starts at 100,000 bytes, so 无旧尾 can tell whether the workbook truncated it. The
        ' timer answers the overwrite question with OK.
        Dim file = 旧文件("生e经.xlsx")
        点击(form, "Button4", file)
        无旧尾(file)
        Dim sheet = 读表(file)
        ' Row 0 of the sheet is the header, so the grid's rows start at sheet row 1. The grid's
        ' rows(3) becomes sheet(4).
        Assert.Equal("名称|成交量|销售额指数|高质宝贝数|年月|属性|数据类别|类目", sheet(0))
        ' In the sheet the month column holds a formatted day, while the grid's row was only
        ' checked at its start and end.
        Assert.Equal("雪纺连衣裙|57924|59390|19|2016/05/01||行业数据|连衣裙", sheet(1))
        Assert.Equal("雪纺连衣裙|62751|64339|19|2016/06/01||行业数据|连衣裙", sheet(4))

        ' 属性数据: a leaf fills the property list; the checked property's values are fetched.
        选类目(form, "属性数据", "5001085001")
        Dim props = CType(控件(form, "CheckedListBox2"), CheckedListBox)
        Assert.Equal({"全部", "尺码", "发货地"}, props.Items.Cast(Of String))
        ' Index 1 is 尺码. It is both checked and selected before fetching.
        props.SetItemChecked(1, True)
        props.SelectedIndex = 1
        点击(form, "Button2")
        rows = 表格(form)
        Assert.Equal(10, rows.Count)
        ' One of the ten rows holds that size's values, tagged with the property name and the leaf
        ' category.
        Assert.Contains(rows, Function(r) r.StartsWith("均码|12554|") And r.EndsWith("|尺码|属性数据|雪纺连衣裙"))

        选类目(form, "品牌数据", "50010850")
        ' The sub-industry that ends 女装's list is there too.
        Assert.Equal({"50010850", "162104"}, tree.Nodes("4").Nodes("16").Nodes.Cast(Of TreeNode).Select(Function(n) n.Name))
        点击(form, "Button2")
        rows = 表格(form)
        ' Four rows over two months gives two brands a month.
        Assert.Equal(4, rows.Count)
        Assert.StartsWith("韩都衣舍旗舰店|180524|", rows(0))
        Assert.EndsWith("||品牌数据|连衣裙", rows(0))

        选类目(form, "top店铺", "50010850")
        点击(form, "Button2")
        rows = 表格(form)
        ' Shop, hot index, quality items, seller, month, type, category.
        Assert.Equal(4, rows.Count)
        Assert.StartsWith("韩都衣舍旗舰店|180524|62|韩都衣舍旗舰店|", rows(0))
        Assert.EndsWith("|top店铺|连衣裙", rows(0))

        选类目(form, "top宝贝", "50010850")
        点击(form, "Button2")
        rows = 表格(form)
        ' Title, price, volume, seller; twenty items a month.
        Assert.Equal(40, rows.Count)
        Assert.StartsWith("新款显瘦连衣裙长款|112.90|5986|韩都衣舍旗舰店|", rows(0))

        点击(form, "Button3")
        ' Clearing empties the grid and disables export until new rows arrive.
        Assert.Empty(表格(form))
        Assert.False(控件(form, "Button4").Enabled)
    End Sub

    <Fact>
    Sub 生意参谋登录填选项而空令牌不填()
        Dim form = 打开("生意参谋")
        Dim choices = CType(控件(form, "ComboBox1"), ComboBox)
        等待(Function() choices.Items.Count > 0)
        Dim signIn = 窗体("生意参谋登录")
        ' The sign-in window hides once it has filled the choices.
        Assert.False(signIn.Visible)
        Assert.Equal({"流量地图", "经营分析宝贝数据", "单品分析关键词数据", "店铺分时数据", "TOP5单品分时数据"}, choices.Items.Cast(Of String))
        ' Signed out, the page's token is empty and the choices are not filled.
        choices.Items.Clear()
        ' The choices were cleared first, so any refill after this page loads would show. The
        ' fixed wait checks that nothing arrives.
        CType(控件(signIn, "WebBrowser1"), WebBrowser).Navigate("https://sycm.taobao.com/logout.htm")
        等待(Function() False, 2)
        Assert.Empty(choices.Items)
        ' Nor on a page with no token entry at all.
        CType(控件(signIn, "WebBrowser1"), WebBrowser).Navigate("https://item.taobao.com/item.htm?id=5210001")
        等待(Function() False, 2)
        Assert.Empty(choices.Items)
    End Sub

    <Fact>
    Sub 生意参谋数据拷贝打开导出清除()
        Dim form = 打开("生意参谋数据拷贝")
        ' The grid stays hidden until a copy fills it.
        Assert.False(控件(form, "DataGridView1").Visible)
        点击(form, "Button1")
        等待(Function() 控件(form, "DataGridView1").Visible)
        Assert.False(窗体("生意参谋登陆2").Visible)
        ' The two sets lie at the same place, so only the one just copied shows.
        Dim shown = Function() String.Concat({"DataGridView1", "DataGridView2", "Button2", "Button3", "DataGridView3", "Button4", "Button5"}.Select(Function(c) If(控件(form, c).Visible, 1, 0)))
        ' Each digit follows the control order of the list above. Here the first set's two grids
        ' and two buttons show, and the hourly set's three controls do not.
        Assert.Equal("1111000", shown())
        ' The copied rows carry yesterday's date in this format.
        Dim day = Format(Today.AddDays(-1), "yyyy-MM-dd")
        Dim flow = 表格(form, "DataGridView1")
        Assert.Equal(6, flow.Count)
        Assert.Equal("新款显瘦连衣裙长款|" & day & "|无线|手淘搜索|997|19.99%|2991|19.99%", flow(0))
        Dim keywords = 表格(form, "DataGridView2")
        Assert.Equal(6, keywords.Count)
        Assert.StartsWith("新款显瘦连衣裙长款|" & day & "|无线|", keywords(0))

        Dim file = 临时文件("生意参谋.xlsx")
        点击(form, "Button2", file)
        Using stream = IO.File.OpenRead(file)
            Dim book = New NPOI.XSSF.UserModel.XSSFWorkbook(stream)
            ' Seven rows are the header plus the six rows of DataGridView1. Sheet "data2" likewise
            ' holds DataGridView2's header and six rows.
            Assert.Equal(7, book.GetSheet("data").LastRowNum + 1)
            Assert.Equal("引流关键词", book.GetSheet("data2").GetRow(0).GetCell(3).StringCellValue)
            Assert.Equal(7, book.GetSheet("data2").LastRowNum + 1)
        End Using
        点击(form, "Button3")
        Assert.Empty(表格(form, "DataGridView1"))
        Assert.Empty(表格(form, "DataGridView2"))
        ' The hourly table is another page; the browser stand-in shows no link to follow there.
        CType(控件(窗体("生意参谋登陆2"), "WebBrowser1"), WebBrowser).Navigate("http://sycm.taobao.com/hours.htm")
        等待(Function() 控件(form, "DataGridView3").Visible)
        ' Loading the hourly page flips the digits: the first set hides and the hourly grid and
        ' its buttons show.
        Assert.Equal("0000111", shown())
        Assert.Equal("时段|访客数|支付金额", Join(CType(控件(form, "DataGridView3"), DataGridView).Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray(), "|"))
        Assert.Equal(4, 表格(form, "DataGridView3").Count)
        Dim hours = 临时文件("分时.xlsx")
        点击(form, "Button4", hours)
        ' The sheet equals the header line followed by the grid's rows, cell for cell.
        Assert.Equal({"时段|访客数|支付金额"}.Concat(表格(form, "DataGridView3")), 读表(hours))

        点击(form, "Button5")
        ' Button5 removes the columns too, not only the rows.
        Assert.Empty(CType(控件(form, "DataGridView3"), DataGridView).Columns)

    End Sub

    <Fact>
    Sub _1688挖词登录后可用()
        Dim form = 打开("_1688挖词")
        等待(Function() form.Enabled)
        ' The form stays disabled until sign-in completes.
        Assert.True(form.Enabled)
    End Sub

    <Fact>
    Sub 评价登录从宝贝页取卖家()
        Dim form = 打开("单品评价")
        Dim signIn = 窗体("评价登录")
        控件(form, "TextBox1").Text = "https://item.taobao.com/item.htm?id=5210084&spm=a1"
        点击(form, "Button1")
        等待(Function() CType(signIn, telletro.评价登录).sellerId IsNot Nothing)
        ' The seller id is read from the item page, while the sign-in form loads it.
        Assert.Equal("2200004017", CType(signIn, telletro.评价登录).sellerId)
        ' The id is the URL's id parameter; the following &spm part is dropped.
        Assert.Equal("5210084", CType(form, telletro.单品评价).id)
    End Sub

    <Fact>
    Sub 店铺查询登录后隐藏()
        Dim form = 打开("店铺查询")
        Dim signIn = 窗体("店铺查询登录")
        等待(Function() Not signIn.Visible)
        Assert.False(signIn.Visible)
        ' After sign-in the browser rests on a page under this host.
        Assert.Contains("i.taobao.com", CType(控件(signIn, "WebBrowser1"), WebBrowser).Url.ToString())
    End Sub
End Class
