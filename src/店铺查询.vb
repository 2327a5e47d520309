' A form that takes a shop link from TextBox1, loads its pages in the embedded WebBrowser1, and
' fills DataGridView1 with one row per listed item: running number, shop name, title, item id,
' price, units sold and total sold. The three text boxes then show the query's totals. Button1
' picks one of three paths by the link text. Two of them cut a shop id and user id out of the
' first page and read a paged JSON search endpoint; the third scrapes backslash-escaped HTML
' returned by the shop's asynchronous search URL, page by page. Every page load blocks in GetUCIE
' or Gethtml until the browser reports Complete, and Sleep spaces the requests. Button2 writes the
' grid to an .xlsx file with NPOI, and Button3 clears the grid and the boxes.
Imports System.IO
Imports System.Text
Imports System.Web.HttpUtility
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports NPOI.POIXMLDocument
Public Class 店铺查询
    ''' <summary>
    ''' Declared without a type, so these hold Object values and their arithmetic is late-bound.
    ''' They add up over every page of one query, and the totals boxes are filled from them.
    ''' </summary>
    Private sum_sales_price
    Private sum_sales_amount
    ''' <summary>
    ''' In the JSON branches this adds totalSoldQuantity values; the scraping branch overwrites it
    ''' with the running item number instead.
    ''' </summary>
    Private sum_goods
    '获取动态内容
    Function GetUCIE(url) As String
        Dim sHTML As String, sStream As IO.Stream
        With Me.WebBrowser1
            .Navigate(url)
            '等待访问动态链接完成
            While .ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            sStream = .DocumentStream
            sHTML = New System.IO.StreamReader(sStream, Encoding.GetEncoding("GBK")).ReadToEnd()
            sStream.Close()
            Return sHTML
        End With
    End Function
    '暂停
    Public Shared Sub Sleep(ByVal Interval)

        Dim t As Date = DateTime.Now
        ' One tick is 100 ns, so Interval is in milliseconds: Sleep(1000) waits about a second.
        ' DoEvents keeps the form painting and responding while it waits.
        Dim span As Long = Interval * 10000
        While DateTime.Now.Ticks - t.Ticks < span
            Application.DoEvents()
        End While

    End Sub
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Only row header cells of data rows qualify (ColumnIndex is -1). Column headers and the
        ' corner cell keep the default painting.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect = e.CellBounds
            ' The text is inset 2 px from the border, and RowIndex 0 shows "1". Setting Handled
            ' stops the default painting from drawing over the number.
            indexRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same wait as GetUCIE, but it returns DocumentText as the browser decoded it. The JSON
    ''' branches use it for the search endpoint responses.
    ''' </summary>
    Public Function Gethtml(url) As String
        Dim sHTML As String
        With Me.WebBrowser1
            .Navigate(url)
            '等待访问动态链接完成
            While .ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            sHTML = .DocumentText
            Return sHTML
        End With
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Any failure (missing JSON field, bad number, negative Mid length, progress value out of
        ' range) jumps to ending, which shows it. Rows already added stay in the grid.
        On Error GoTo ending
        Dim shopLink
        Dim pageCount
        Dim myStr As String
        Dim html, Start, Ends, homeEnd, searchUrl
        Dim page
        Dim begin
        ' An empty link does nothing; the progress bar is not shown and no totals are reset.
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        shopLink = TextBox1.Text
        sum_sales_price = 0
        sum_sales_amount = 0


        ProgressBar1.Visible = True
        Dim addtotal As Integer = 1
        myStr = TextBox1.Text
        ' The first page is loaded from the link as typed. Every branch cuts its ids or markers
        ' out of this text.
        html = GetUCIE(myStr)

        ' A link containing "hk" takes this branch even if it also contains "tmall". At the
        ' ElseIf, myStr still holds the typed link, so that test runs on the same text.
        If InStr(1, shopLink, "hk") > 0 Then
            ' If a marker is missing, InStr returns 0 and Start becomes just the marker length.
            ' For example, "shopId=123;" yields "123", and userId runs up to the next double
            ' quote.
            Start = InStr(1, html, "shopId=") + Len("shopId=")
            Ends = InStr(Start, html, ";")
            Dim shopId = Mid(html, Start, Ends - Start)

            Start = InStr(1, html, "userId=") + Len("userId=")
            Ends = InStr(Start, html, Chr(34))
            Dim userId = Mid(html, Start, Ends - Start)
            myStr = "https://hkjebn.m.tmall.com/shop/shop_auction_search.do?suid=" & userId & "&sort=s&p=1&from=h5&shop_id=" & shopId & "&ajson=1&_tm_source=tmallsearch"
            html = Gethtml(myStr)
            Sleep(1000)


            Dim jsonString As String = html
            ' The response must parse as a JSON object; shop_title, total_page, items and
            ' total_results are read from it below.
            Dim jsonObj As JObject = JsonConvert.DeserializeObject(jsonString)

            Dim shop_title = jsonObj("shop_title").ToString
            Dim total_page = CType(jsonObj("total_page").ToString, Integer)
            ProgressBar1.Maximum = total_page
            ProgressBar1.Value = 1
            ' Page 1 rows are numbered from 1 by addtotal, which keeps counting through the later
            ' pages.
            For i As Integer = 0 To jsonObj("items").Count - 1
                sum_sales_amount += CType(jsonObj("items")(i)("sold").ToString, Integer)
                ' The estimated revenue is price times units sold, as in the other branches.
                sum_sales_price += CDbl(jsonObj("items")(i)("price").ToString) * CDbl(jsonObj("items")(i)("sold").ToString)
                sum_goods += CType(jsonObj("items")(i)("totalSoldQuantity").ToString, Integer)
                DataGridView1.Rows.Add(addtotal, shop_title, jsonObj("items")(i)("title").ToString, jsonObj("items")(i)("item_id").ToString, CDbl(jsonObj("items")(i)("price").ToString), CDbl(jsonObj("items")(i)("sold").ToString), CDbl(jsonObj("items")(i)("totalSoldQuantity").ToString))
                addtotal += 1
            Next
            ' With total_page equal to 1 this loop is skipped. Later pages add to the sold and
            ' revenue sums but not to sum_goods.
            For page = 2 To total_page
                ProgressBar1.Value = page
                myStr = "https://hkjebn.m.tmall.com/shop/shop_auction_search.do?suid=" & userId & "&sort=s&p=" & page & "&from=h5&shop_id=" & shopId & "&ajson=1&_tm_source=tmallsearch"
                html = Gethtml(myStr)
                Sleep(1000)


                jsonString = html
                jsonObj = JsonConvert.DeserializeObject(jsonString)

                For i As Integer = 0 To jsonObj("items").Count - 1
                    sum_sales_amount += CType(jsonObj("items")(i)("sold").ToString, Integer)
                    sum_sales_price += CDbl(jsonObj("items")(i)("price").ToString) * CDbl(jsonObj("items")(i)("sold").ToString)
                    DataGridView1.Rows.Add(addtotal, shop_title, jsonObj("items")(i)("title").ToString, jsonObj("items")(i)("item_id").ToString, CDbl(jsonObj("items")(i)("price").ToString), CDbl(jsonObj("items")(i)("sold").ToString), CDbl(jsonObj("items")(i)("totalSoldQuantity").ToString))
                    addtotal += 1
                Next
            Next
            Text_amount.Text = CInt(sum_sales_amount)
            Text_price.Text = CDbl(sum_sales_price)
            ' jsonObj is now the last page fetched, so the goods count is that response's
            ' total_results, not sum_goods.
            Text_goods.Text = CInt(jsonObj("total_results").ToString)
        ElseIf InStr(1, myStr, "tmall") > 0 Then
            Start = InStr(1, html, "shopId=") + Len("shopId=")
            Ends = InStr(Start, html, ";")
            Dim shopId = Mid(html, Start, Ends - Start)

            Start = InStr(1, html, "userId=") + Len("userId=")
            Ends = InStr(Start, html, Chr(34))
            Dim userId = Mid(html, Start, Ends - Start)
            ' Same id extraction as the first branch, but against a different host and with
            ' page_size=12 in the request.
            myStr = "https://amlxl.m.tmall.com/shop/shop_auction_search.do?suid=" & userId & "&sort=s&p=1&page_size=12&from=h5&shop_id=" & shopId & "&ajson=1&_tm_source=tmallsearch"
            html = Gethtml(myStr)
            Sleep(1000)


            Dim jsonString As String = html
            Dim jsonObj As JObject = JsonConvert.DeserializeObject(jsonString)

            Dim shop_title = jsonObj("shop_title").ToString
            Dim total_page = CType(jsonObj("total_page").ToString, Integer)
            ProgressBar1.Maximum = total_page
            ProgressBar1.Value = 1
            For i As Integer = 0 To jsonObj("items").Count - 1
                ProgressBar1.Value = page
                sum_sales_amount += CType(jsonObj("items")(i)("sold").ToString, Integer)
                ' The price keeps its cents: "12.90" with 40 sold adds 516.
                sum_sales_price = CDbl(jsonObj("items")(i)("price").ToString) * CType(jsonObj("items")(i)("sold").ToString, Integer) + sum_sales_price
                sum_goods += CType(jsonObj("items")(i)("totalSoldQuantity").ToString, Integer)
                ' Price, sold and total go in as strings here, while later pages add numbers;
                ' Button2 converts columns 4 to 6 with CDbl either way.
                DataGridView1.Rows.Add(addtotal, shop_title, jsonObj("items")(i)("title").ToString, jsonObj("items")(i)("item_id").ToString, jsonObj("items")(i)("price").ToString, jsonObj("items")(i)("sold").ToString, jsonObj("items")(i)("totalSoldQuantity").ToString)
                addtotal += 1
            Next
            For page = 2 To total_page

                myStr = "https://amlxl.m.tmall.com/shop/shop_auction_search.do?suid=" & userId & "&sort=s&p=" & page & "&page_size=12&from=h5&shop_id=" & shopId & "&ajson=1&_tm_source=tmallsearch"
                html = Gethtml(myStr)
                Sleep(1000)


                jsonString = html
                jsonObj = JsonConvert.DeserializeObject(jsonString)

                For i As Integer = 0 To jsonObj("items").Count - 1
                    sum_sales_amount += CType(jsonObj("items")(i)("sold").ToString, Integer)
                    sum_sales_price = CDbl(jsonObj("items")(i)("price").ToString) * CType(jsonObj("items")(i)("sold").ToString, Integer) + sum_sales_price
                    DataGridView1.Rows.Add(addtotal, shop_title, jsonObj("items")(i)("title").ToString, jsonObj("items")(i)("item_id").ToString, CDbl(jsonObj("items")(i)("price").ToString), CInt(jsonObj("items")(i)("sold").ToString), CInt(jsonObj("items")(i)("totalSoldQuantity").ToString))
                    addtotal += 1
                Next
            Next
            ' As in the first branch, the goods count is total_results from the last page fetched.
            Text_amount.Text = CInt(sum_sales_amount)
            Text_price.Text = CDbl(sum_sales_price)
            Text_goods.Text = CInt(jsonObj("total_results").ToString)
        Else

            homeEnd = InStr(1, shopLink, "com") + 2
            myStr = Mid(shopLink, 1, homeEnd)
            myStr = myStr & "/search.htm?"
            html = GetUCIE(myStr)


            ' The shop name is whatever lies between the two marker strings. It fills column 1 of
            ' every row this branch adds.
            Start = InStr(1, html, "欢迎前来淘宝网") + Len("欢迎前来淘宝网")
            Ends = InStr(Start, html, " 旺铺")
            Dim Mark = Mid(html, Start, Ends - Start)
            Start = InStr(1, html, "J_ShopAsynSearchURL")
            ' The value attribute after J_ShopAsynSearchURL holds the async search URL; the +1
            ' skips its opening quote, and the URL ends at the next quote.
            Start = InStr(Start, html, "value=") + Len("value=") + 1

            Ends = InStr(Start, html, Chr(34))

            searchUrl = Mid(html, Start, Ends - Start)
            ' Removing "amp;" turns each "&amp;" into "&" so the URL can be requested.
            searchUrl = Replace(searchUrl, "amp;", "")
            myStr = Mid(shopLink, 1, homeEnd)
            myStr = myStr & searchUrl
            ' This response carries HTML with a backslash before each quote, which is why the
            ' markers below end in "\".
            html = GetUCIE(myStr)
            '主页取页数
            Start = InStr(1, html, "page-info\") + Len("page-info\") + 4
            Ends = InStr(Start, html, "<")
            pageCount = Mid(html, Start, Ends - Start)
            ' Val keeps only the leading number and gives 0 if there is none. The count is
            ' replaced again further down.
            pageCount = Val(pageCount)
            ProgressBar1.Maximum = pageCount
            '总数据
            Dim Strs() As String = Split(html, "评论")
            Dim end1 = UBound(Strs)
            Start = 1
            ProgressBar1.Value = 1
            ' Rows are added after those of earlier queries, so addtotal starts at the row count.
            addtotal = DataGridView1.Rows.Count
            For i As Integer = 0 To end1 - 1
                DataGridView1.Rows.Add()
                ' addtotal indexes the grid row, while column 0 gets the number of the item on
                ' this page, starting at 1.
                DataGridView1.Rows(addtotal).Cells(0).Value = CStr(i + 1)
                DataGridView1.Rows(addtotal).Cells(1).Value = CStr(Mark)


                Start = 1
                ' The +1 skips the quote after the backslash, and the name runs up to the next
                ' backslash. Price and sale count are searched from where the name ended, each
                ' skipping 2 characters; data-id is searched from the block start.
                Start = InStr(Start, Strs(i), "<img alt=\") + Len("<img alt=\") + 1
                Ends = InStr(Start, Strs(i), "\")
                Dim name As String = Mid(Strs(i), Start, Ends - Start)
                DataGridView1.Rows(addtotal).Cells(2).Value = name
                Start = InStr(Ends, Strs(i), "c-price\") + Len("c-price\") + 2

                Ends = InStr(Start, Strs(i), "</span>")
                Dim price = Mid(Strs(i), Start, Ends - Start)
                DataGridView1.Rows(addtotal).Cells(4).Value = CDbl(price)
                Start = InStr(Ends, Strs(i), "sale-num\") + Len("sale-num\") + 2

                Ends = InStr(Start, Strs(i), "</span>")
                Dim sale_amount = Mid(Strs(i), Start, Ends - Start)
                DataGridView1.Rows(addtotal).Cells(5).Value = CDbl(sale_amount)
                Start = InStr(1, Strs(i), "data-id=\") + Len("data-id=\") + 1
                Ends = InStr(Start, Strs(i), "\")
                Dim id = Mid(Strs(i), Start, Ends - Start)
                DataGridView1.Rows(addtotal).Cells(3).Value = CStr(id)
                addtotal += 1
                ' sale_amount and price are strings converted in the late-bound + and *. For
                ' example, "5.5" and "10" add 10 units and 55 to the revenue.
                sum_sales_amount += sale_amount
                sum_sales_price = price * sale_amount + sum_sales_price
                ' Overwritten, not added to, so it ends as the number of items found on page 1.
                sum_goods = i + 1
            Next

            '多页
            Strs = Split(html, "J_SearchAsync\")
            pageCount = UBound(Strs)
            ' The page 1 item count is used as the page size when numbering items on later pages.
            begin = end1
            If pageCount > 1 Then
                For page = 2 To pageCount
                    ProgressBar1.Value = page
                    ' For each page, search.htm is reloaded to read the async URL afresh before
                    ' pageNo is appended.
                    myStr = Mid(shopLink, 1, homeEnd)
                    myStr = myStr & "/search.htm?"
                    html = GetUCIE(myStr)
                    Sleep(600)
                    Start = InStr(1, html, "J_ShopAsynSearchURL")
                    Start = InStr(Start, html, "value=") + Len("value=") + 1
                    Ends = InStr(Start, html, Chr(34))
                    searchUrl = Mid(html, Start, Ends - Start)
                    searchUrl = Replace(searchUrl, "amp;", "")
                    myStr = Mid(shopLink, 1, homeEnd)
                    myStr = myStr & searchUrl & "&pageNo=" & page
                    html = GetUCIE(myStr)

                    Strs = Split(html, "评论")
                    end1 = UBound(Strs)
                    Start = 1
                    For i As Integer = 0 To end1 - 1
                        DataGridView1.Rows.Add()
                        ' For example, with 24 items on page 1, page 3, i = 0 gets number 49.
                        DataGridView1.Rows(addtotal).Cells(0).Value = begin * (page - 1) + i + 1
                        DataGridView1.Rows(addtotal).Cells(1).Value = CStr(Mark)


                        Start = 1
                        Start = InStr(Start, Strs(i), "<img alt=\") + Len("<img alt=\") + 1
                        Ends = InStr(Start, Strs(i), "\")
                        Dim name As String = Mid(Strs(i), Start, Ends - Start)
                        DataGridView1.Rows(addtotal).Cells(2).Value = name
                        Start = InStr(Ends, Strs(i), "c-price\") + Len("c-price\") + 2
                        Ends = InStr(Start, Strs(i), "</span>")
                        Dim price = Mid(Strs(i), Start, Ends - Start)
                        DataGridView1.Rows(addtotal).Cells(4).Value = CDbl(price)

                        Start = InStr(Ends, Strs(i), "sale-num\") + Len("sale-num\") + 2
                        Ends = InStr(Start, Strs(i), "</span>")
                        Dim sale_amount = Mid(Strs(i), Start, Ends - Start)
                        DataGridView1.Rows(addtotal).Cells(5).Value = CDbl(sale_amount)

                        Start = InStr(1, Strs(i), "data-id=\") + Len("data-id=\") + 1
                        Ends = InStr(Start, Strs(i), "\")
                        Dim id = Mid(Strs(i), Start, Ends - Start)
                        DataGridView1.Rows(addtotal).Cells(3).Value = CStr(id)
                        addtotal += 1
                        sum_sales_amount += sale_amount
                        sum_sales_price = price * sale_amount + sum_sales_price
                        ' Ends as the number of the last item listed, which is what Text_goods
                        ' shows.
                        sum_goods = begin * (page - 1) + i + 1
                    Next
                Next
            End If
            Text_amount.Text = CDbl(sum_sales_amount)
            Text_price.Text = CDbl(sum_sales_price)
            Text_goods.Text = CDbl(sum_goods)
            ' After this, execution falls into ending with Err.Number still 0, so no error box
            ' appears.
            MsgBox("已完成！")
            ProgressBar1.Visible = False
        End If
' Reached on success as well as on error. It hides the progress bar in both cases.
ending:
        ProgressBar1.Visible = False
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description)
    End Sub

    ''' <summary>
    ''' When this form first appears, it opens the login form and points that form's browser at the
    ''' login page.
    ''' </summary>
    Private Sub 店铺查询_shown(sender As Object, e As EventArgs) Handles Me.Shown
        店铺查询登录.Show()
        店铺查询登录.WebBrowser1.Navigate("https://login.taobao.com/member/login.jhtml")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo ending
        ' Exports the grid to an .xlsx file. Any error jumps to the ending label, which shows no
        ' message.
        Dim dialog As New SaveFileDialog
        dialog.Filter = "Excel Files|*.xlsx"
        If dialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim savefilename As String = dialog.FileName
        Dim wb = New XSSFWorkbook()
        Dim sheet = wb.CreateSheet("data")
        Dim rowIndex = 0
        Dim row = sheet.CreateRow(rowIndex)

        ' Sheet row 0 gets the column header texts; grid row i goes to sheet row i + 1.
        For i = 0 To DataGridView1.Columns.Count - 1
            Dim dataGridView1Col As DataGridViewColumn = DataGridView1.Columns(i)
            Dim rowCol = row.CreateCell(i)
            rowCol.SetCellValue(dataGridView1Col.HeaderText)
        Next

        For i = 0 To DataGridView1.Rows.Count - 1
            row = sheet.CreateRow(i + rowIndex + 1)
            For j = 0 To DataGridView1.Columns.Count - 1
                ' Cells whose value is Nothing or empty text are not created, so they stay blank
                ' in the sheet.
                If DataGridView1(j, i).Value = Nothing Then
                    Continue For
                End If
                If DataGridView1(j, i).Value.ToString = "" Then
                    Continue For
                End If
                Dim dataRow As NPOI.SS.UserModel.ICell = row.CreateCell(j)
                ' Columns 4, 5 and 6 hold price, units sold and total sold.
                If j = 4 Or j = 5 Or j = 6 Then
                    ' Written as a number with its decimals. A non-numeric value jumps to ending and
                    ' the file is never written.
                    dataRow.SetCellValue(CDbl(DataGridView1(j, i).Value.ToString))
                Else
                    dataRow.SetCellValue(DataGridView1(j, i).Value.ToString)
                End If

            Next
        Next

        ' File.Create replaces any existing file of that name.
        Dim stream = File.Create(savefilename)
        wb.Write(stream)
        MsgBox("导出成功")
ending:
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Clears the rows, the link and the totals boxes. The sum fields are left as they are;
        ' Button1 zeroes the sold and revenue sums when it starts.
        DataGridView1.Rows.Clear()
        TextBox1.Text = ""
        Text_amount.Text = ""
        Text_goods.Text = ""
        Text_price.Text = ""
        ProgressBar1.Visible = False
    End Sub

End Class
