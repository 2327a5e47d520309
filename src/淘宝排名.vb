' Finds where one seller's listings rank in Taobao search results for a list of keywords, then
' exports the findings to an Excel file. Button1 takes each line of TextBox1 as a keyword and
' fetches up to 100 result pages. It reads them either through the browser control on 淘宝搜索IE
' (desktop pages with embedded JSON) or through an XMLHTTP request (mobile JSON). It then adds a
' grid row for each listing whose nick equals TextBox2. Button2 writes the grid to an .xlsx file
' through NPOI, and Button3 removes rows and columns so the next search rebuilds its headers. The
' Load handler gives every combo box an index before Button1 reads them.
Imports System.Web
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Text
Public Class 淘宝排名
    ''' <summary>
    ''' Busy-waits for Interval milliseconds while pumping messages so the form stays responsive. A
    ''' tick is 100 ns, so Interval * 10000 converts milliseconds to ticks: Sleep(500) loops until
    ''' 5,000,000 ticks have passed.
    ''' </summary>
    Shared Sub Sleep(ByVal Interval) '延时函数
        Dim StartTime As DateTime = DateTime.Now
        While DateTime.Now.Ticks - StartTime.Ticks < Interval * 10000
            Application.DoEvents()
        End While
    End Sub
    ''' <summary>
    ''' Synchronous GET through the late-bound COM XMLHTTP object. The False argument makes send
    ''' block until the response arrives. Any error jumps to the label, so the function returns
    ''' Nothing, its default value.
    ''' </summary>
    Public Function Gethtml(url As String) As String
        On Error GoTo 1

        Dim Http As Object
        Http = CreateObject("Msxml2.XMLHTTP")
        Http.Open("GET", url, False)
        Http.send()
        Gethtml = Http.responseText
        Http = Nothing

1:
    End Function
    ''' <summary>
    ''' Draws the 1-based row number in the row header, right-aligned inside a 2-pixel margin.
    ''' ColumnIndex &lt; 0 selects the row-header column, and RowIndex &gt;= 0 excludes the top-left
    ''' corner cell.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' Paints background and borders first so the number lands on top. Setting Handled
            ' afterwards stops the default painting from covering it.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim RectB As Rectangle = e.CellBounds
            RectB.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics,
                       (e.RowIndex + 1).ToString(),
                       e.CellStyle.Font,
                       RectB,
                       e.CellStyle.ForeColor,
                       TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Navigates the browser control on 淘宝搜索IE and spins DoEvents until the page reports Complete,
    ''' then returns the rendered source. There is no timeout, so a page that never completes keeps
    ''' this loop running.
    ''' </summary>
    Public Function Getie(ByVal url) As String

        With 淘宝搜索IE.WebBrowser1
            .Navigate(url)
            While .ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            Getie = .DocumentText
        End With
    End Function

    ''' <summary>
    ''' With Resume Next, a page that fails to load is skipped, a field a listing lacks stays empty,
    ''' and the loop goes on. Columns are added only when the grid has none, which is also the
    ''' state Button3 leaves it in.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        ProgressBar1.Visible = True
        If DataGridView1.ColumnCount = 0 Then
            DataGridView1.Columns.Add(0, "时间")
            DataGridView1.Columns.Add(1, "页码")
            DataGridView1.Columns.Add(2, "排名")
            DataGridView1.Columns.Add(3, "链接")
            DataGridView1.Columns.Add(4, "宝贝标题")
            DataGridView1.Columns.Add(5, "宝贝ID")
            DataGridView1.Columns.Add(6, "销量（人数）")
            DataGridView1.Columns.Add(7, "一口价")
            DataGridView1.Columns.Add(8, "折扣价")
            DataGridView1.Columns.Add(9, "运费")
            DataGridView1.Columns.Add(10, "评价人数")
            DataGridView1.Columns.Add(11, "地域")
            DataGridView1.Columns.Add(12, "旺旺")
            DataGridView1.Columns.Add(13, "店铺类型")
            DataGridView1.Columns.Add(14, "信誉")
        End If
        Dim Id, Url, S
        Dim U, StartRank, EndRank, StartIndex, EndIndex
        Dim i As Integer
        ' Index 0 leaves the desktop sort parameter empty (default order), 1 sorts by popularity
        ' and 2 by sales. The mobile branch only checks whether the index is 0.
        Select Case ComboBox1.SelectedIndex
            Case 0
                S = ""
            Case 1
                S = "renqi-desc"
            Case 2
                S = "sale-desc"
        End Select
        Dim Data
        ' One keyword per line. The bar's maximum is the last index, so it fills after the final
        ' keyword.
        U = Split(TextBox1.Text, vbNewLine)
        ProgressBar1.Maximum = UBound(U)
        Dim W, Nid, Category, Title, Url2, PriceOrg, PriceNow, Area, Postage, Vol, Com, Wangwang, XinYu2, XinYu, C, Shop
        For i = 0 To UBound(U)
            ' Caps each keyword at 100 result pages.
            EndRank = 100
            ' UTF-8 encoding keeps Chinese keywords intact in the query string.
            Id = HttpUtility.UrlEncode(U(i), Encoding.UTF8)
            Dim a
            Select Case ComboBox2.SelectedIndex
                Case 0
                    For a = 1 To EndRank Step 1
                        ' Desktop pages hold 44 items, and s is the offset of the first one: page
                        ' 1 gives 0 and page 3 gives 88.
                        StartRank = (a - 1) * 44
                        ' Index 0 means no region filter; any other choice appends the combo text
                        ' as the loc parameter.
                        If ComboBox4.SelectedIndex = 0 Then
                            Url = "http://s.taobao.com/search?q=" & Id & "&sort=" & S & "&s=" & StartRank  '接口URL
                        Else
                            Url = "http://s.taobao.com/search?q=" & Id & "&sort=" & S & "&s=" & StartRank & "&loc=" & HttpUtility.UrlEncode(ComboBox4.Text, Encoding.UTF8) '地域加上接url上
                        End If
                        ' Half-second pause between page loads spaces out the requests.
                        Sleep(500)
                        Data = Getie(Url)
                        ' Listing data sits in the page as a script assignment. StartIndex lands
                        ' just past the 16-character prefix, and EndIndex steps 6 characters back
                        ' from g_srp_loadCss() to drop the semicolon and padding. For a prefix at
                        ' 1000 and the call at 5000, Mid keeps 3978 characters starting at 1016.
                        StartIndex = InStr(1, Data, "g_page_config = ") + Len("g_page_config = ") '截取发开始字符串      
                        EndIndex = InStr(StartIndex, Data, "g_srp_loadCss()") - Len(";     ") '截止结束字符串 
                        Data = Mid(Data, StartIndex, EndIndex - StartIndex) '截取代码
                        Dim ObjPC As JObject = Nothing
                        ObjPC = JsonConvert.DeserializeObject(Data)
                        ' A page whose text did not parse into an object is skipped.
                        If ObjPC Is Nothing Then Continue For
                        ' W is the 0-based position on the page. The grid stores the page number a
                        ' and W + 1, so the overall position is (a - 1) * 44 + W + 1.
                        For W = 0 To ObjPC("mods")("itemlist")("data")("auctions").Count - 1 Step 1
                            If ObjPC("mods")("itemlist")("data")("auctions")(W)("nick").ToString = TextBox2.Text Then '提取数据
                                ' Each listing starts empty, so a field it lacks is not an earlier listing's.
                                Nid = Nothing : Category = Nothing : Title = Nothing : Url2 = "" : PriceOrg = Nothing : PriceNow = Nothing : Area = Nothing : Postage = Nothing : Vol = Nothing : Com = Nothing : Wangwang = Nothing : XinYu2 = Nothing : XinYu = Nothing
                                Nid = ObjPC("mods")("itemlist")("data")("auctions")(W)("nid")
                                Category = ObjPC("mods")("itemlist")("data")("auctions")(W)("category")
                                Title = ObjPC("mods")("itemlist")("data")("auctions")(W)("raw_title")
                                ' The detail link gets an https: prefix so the grid holds a
                                ' complete URL.
                                Url2 = "https:" & ObjPC("mods")("itemlist")("data")("auctions")(W)("detail_url").ToString
                                PriceOrg = ObjPC("mods")("itemlist")("data")("auctions")(W)("view_price")
                                PriceNow = ObjPC("mods")("itemlist")("data")("auctions")(W)("view_fee")
                                Area = ObjPC("mods")("itemlist")("data")("auctions")(W)("item_loc")
                                Postage = ObjPC("mods")("itemlist")("data")("auctions")(W)("reserve_price")
                                ' Strips the payment and receipt suffixes so only the count
                                ' remains, which lets Button2 export it as a number.
                                Vol = Replace(ObjPC("mods")("itemlist")("data")("auctions")(W)("view_sales"), "人付款", "")
                                Vol = Replace(Vol, "人收货", "")
                                Com = ObjPC("mods")("itemlist")("data")("auctions")(W)("comment_count")
                                Wangwang = ObjPC("mods")("itemlist")("data")("auctions")(W)("nick")
                                XinYu2 = ObjPC("mods")("itemlist")("data")("auctions")(W)("shopcard")("sellerCredit")
                                C = ObjPC("mods")("itemlist")("data")("auctions")(W)("shopcard")("isTmall")
                                ' isTmall is a JSON boolean, whose text form is "True".
                                If C.ToString = "True" Then
                                    Shop = "天猫"
                                Else
                                    Shop = "淘宝"
                                End If

                                ' Credit levels 1 to 20 fall into four bands of five: hearts,
                                ' diamonds, crowns, gold crowns. For example, 13 is the third step
                                ' of the crown band. Any other value leaves XinYu as Nothing from
                                ' the reset above.
                                Select Case CInt(XinYu2.ToString)
                                    Case 1
                                        XinYu = "1心"
                                    Case 2
                                        XinYu = "2心"
                                    Case 3
                                        XinYu = "3心"
                                    Case 4
                                        XinYu = "4心"
                                    Case 5
                                        XinYu = "5心"
                                    Case 6
                                        XinYu = "1钻"
                                    Case 7
                                        XinYu = "2钻"
                                    Case 8
                                        XinYu = "3钻"
                                    Case 9
                                        XinYu = "4钻"
                                    Case 10
                                        XinYu = "5钻"
                                    Case 11
                                        XinYu = "1皇冠"
                                    Case 12
                                        XinYu = "2皇冠"
                                    Case 13
                                        XinYu = "3皇冠"
                                    Case 14
                                        XinYu = "4皇冠"
                                    Case 15
                                        XinYu = "5皇冠"
                                    Case 16
                                        XinYu = "1金冠"
                                    Case 17
                                        XinYu = "2金冠"
                                    Case 18
                                        XinYu = "3金冠"
                                    Case 19
                                        XinYu = "4金冠"
                                    Case 20
                                        XinYu = "5金冠"
                                End Select


                                ' Values are placed by position, so this argument order decides
                                ' which header each value appears under.
                                DataGridView1.Rows.Add(Now, a, W + 1, Url2.ToString, Title, Nid, Vol, Postage, PriceOrg, PriceNow, Com, Area, Wangwang, Shop, XinYu)

                            End If
                        Next
                    Next
                ' Mobile search returns JSON directly, 20 items per page (n=20), and a is passed
                ' straight as the page number.
                Case 1 '手机
                    For a = 1 To EndRank Step 1

                        ProgressBar1.Value = a
                        ' Index 0 keeps the default order; any other choice adds sort=_sale.
                        If ComboBox1.SelectedIndex = 0 Then
                            Url = "https://s.m.taobao.com/search?event_submit_do_new_search_auction=1&_input_charset=utf-8&topSearch=1&atype=b&searchfrom=1&action=home%3Aredirect_app_action&from=1&q=" & Id & "&sst=1&n=20&buying=buyitnow&m=api4h5&abtest=21&wlsort=21&page=" & a
                        Else
                            Url = "https://s.m.taobao.com/search?event_submit_do_new_search_auction=1&_input_charset=utf-8&topSearch=1&atype=b&searchfrom=1&action=home%3Aredirect_app_action&from=1&q=" & Id & "&sst=1&n=20&buying=buyitnow&m=api4h5&abtest=21&wlsort=21&sort=_sale&page=" & a
                        End If
                        Data = Gethtml(Url)
                        Dim ObjMobile As JObject = Nothing
                        ObjMobile = JsonConvert.DeserializeObject(Data)
                        If ObjMobile Is Nothing Then Continue For
                        For W = 0 To ObjMobile("listItem").Count - 1 Step 1
                            If ObjMobile("listItem")(W)("nick").ToString = TextBox2.Text Then '提取数据 
                                ' Wangwang, XinYu2 and XinYu are not reset because mobile rows
                                ' never write them.
                                Nid = Nothing : Category = Nothing : Title = Nothing : Url2 = "" : PriceOrg = Nothing : PriceNow = Nothing : Area = Nothing : Postage = Nothing : Vol = Nothing : Com = Nothing
                                ' Here Nid holds the nick and Category the item id; the Rows.Add
                                ' call below puts them under 旺旺 and 宝贝ID.
                                Nid = ObjMobile("listItem")(W)("nick")
                                Category = ObjMobile("listItem")(W)("item_id").ToString
                                Title = ObjMobile("listItem")(W)("title")
                                Url2 = "https://item.taobao.com/item.htm?id=" & ObjMobile("listItem")(W)("item_id").ToString
                                PriceOrg = ObjMobile("listItem")(W)("originalPrice")
                                PriceNow = ObjMobile("listItem")(W)("price")
                                Area = ObjMobile("listItem")(W)("sellerLoc")
                                Postage = ObjMobile("listItem")(W)("freight")
                                Vol = ObjMobile("listItem")(W)("sold")
                                Com = ObjMobile("listItem")(W)("commentCount")
                                C = ObjMobile("listItem")(W)("isB2c")

                                ' isB2c is "1" for Tmall listings.
                                If C.ToString = "1" Then
                                    Shop = "天猫"
                                Else
                                    Shop = "淘宝"
                                End If

                                ' Only 14 values are passed, so mobile rows leave the credit
                                ' column empty.
                                DataGridView1.Rows.Add(Now, a, W + 1, Url2.ToString, Title, Category, Vol, PriceOrg, PriceNow, Postage, Com, Area, Nid, Shop)
                            End If
                        Next


                    Next
            End Select
            ' Advances the bar once per finished keyword.
            ProgressBar1.Value = i


        Next
        MsgBox("已完成")
        ' Export and clear become available only after a search has filled the grid.
        Button2.Enabled = True
        Button3.Enabled = True
        ProgressBar1.Visible = False


    End Sub

    ''' <summary>
    ''' Builds an XSSF workbook with one sheet named "data". Row 0 holds the grid's header texts and
    ''' grid row i becomes sheet row i + 1.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo 1
        Dim S As SaveFileDialog = New SaveFileDialog()
        S.Filter = "Excel Files|*.xlsx"
        If S.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim PathSave As String
        PathSave = S.FileName
        Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet As NPOI.SS.UserModel.ISheet
        sheet = wb.CreateSheet("data")
        Dim row As NPOI.SS.UserModel.IRow
        row = sheet.CreateRow(0)
        Dim j, k As Integer
        Dim f
        For k = 0 To DataGridView1.Columns.Count - 1
            Dim cell As NPOI.SS.UserModel.ICell = row.CreateCell(k)
            cell.SetCellValue(DataGridView1.Columns.Item(k).HeaderText)
        Next

        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            row = sheet.CreateRow(i + 1)
            For j = 0 To DataGridView1.Columns.Count - 1
                ' Null and empty grid values get no cell at all, so they stay blank in Excel.
                If DataGridView1(j, i).Value = Nothing Then '空单元格不输出
                Else
                    If DataGridView1(j, i).Value.ToString = "" Then

                    Else
                        Dim cell As NPOI.SS.UserModel.ICell = row.CreateCell(j)
                        ' Sales, the two prices, freight and comment count are written as numbers.
                        ' Text that CDbl cannot convert jumps to the label, which ends the export
                        ' with no file written and no message.
                        If j = 6 Or j = 7 Or j = 8 Or j = 9 Or j = 10 Then '数值格式转换
                            cell.SetCellValue(CDbl(DataGridView1(j, i).Value.ToString))
                        Else '文本行格式转换
                            If j = 0 Then
                                ' Column 0 holds the search time (Now). It is rewritten as text in
                                ' a fixed pattern so the sheet does not depend on the local date
                                ' format.
                                cell.SetCellValue(Format(CDate(DataGridView1(j, i).Value.ToString), "yyyy/MM/dd H:mm:ss"))
                            Else
                                cell.SetCellValue(DataGridView1(j, i).Value.ToString)
                            End If
                        End If
                    End If
                End If

            Next
        Next

        ' Creates or overwrites the chosen file, and the workbook serializes the .xlsx into that
        ' stream.
        f = System.IO.File.Create(PathSave)
        wb.Write(f)
        MsgBox("导出成功")

1:
    End Sub

    ''' <summary>
    ''' Removing the columns as well means Button1 re-adds all headers on the next search.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Every combo box starts on its first entry, so Button1's Select Case branches always receive
    ''' a valid index.
    ''' </summary>
    Private Sub 淘宝排名_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0
    End Sub
End Class
