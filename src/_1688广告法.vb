' Checks the products of one 1688 shop for banned advertising words and lists the results in
' DataGridView1. Button1 loads the banned words from the MySQL table adver and builds the shop's
' offer-list address from the URL in TextBox1. It fetches each list page through the browser on
' the _1688广告法IE form. For each product link it checks the title and the detail page text against
' every word, adding one grid row per product. GetUCIE and Sleep both wait by pumping window
' messages, so the form stays responsive during the scan.
Imports System.IO
Imports MySql.Data.MySqlClient
Public Class _1688广告法

    ''' <summary>
    ''' The recognized text is written into TextBox1, which also holds the shop URL, and True is
    ''' returned. The caller gets only that flag, not the text.
    ''' </summary>
    Private Function OCRImageFile(ByVal strName As String) As Boolean '先实例化：Dim bCheck As Boolean=OCRImageFile("C:\0T ..\AA.gif")
        Dim objNewDoc As Object
        objNewDoc = CreateObject("MODI.Document")
        objNewDoc.Create(strName) '将图片载入modi对象
        Err.Clear()
        objNewDoc.Images(0).OCR(2052, True, True) '执行OCR
        '取出识别结果:
        TextBox1.Text = (objNewDoc.Images(0).Layout.Text)
        OCRImageFile = True
    End Function

    ''' <summary>
    ''' Navigates the other form's WebBrowser1 and spins on DoEvents until loading completes, then
    ''' decodes the raw document stream as GBK.
    ''' </summary>
    Public Function GetUCIE(ByVal url) As String
        Dim objresponse As Stream
        Dim objStreamReader As StreamReader
        With My.Forms._1688广告法IE.WebBrowser1
            .Navigate(url)
            Do While .ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            objresponse = .DocumentStream
            objStreamReader = New StreamReader(objresponse, System.Text.Encoding.GetEncoding("GBK"))
            GetUCIE = objStreamReader.ReadToEnd
            objresponse.Close()
        End With
    End Function

    ''' <summary>
    ''' Interval is in milliseconds, at 10,000 ticks each, so Sleep(500) waits 5,000,000 ticks. It
    ''' busy-waits while still processing UI events.
    ''' </summary>
    Public Shared Sub Sleep(ByVal Interval)
        Dim StartTime As Date
        StartTime = DateTime.Now
        Dim WaitTicks As Long = Interval * 10000
        While DateTime.Now.Ticks - StartTime.Ticks < WaitTicks
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Only row-header cells of data rows qualify. After default painting, the 1-based row number
    ''' is drawn 2 px inside the cell, so row index 0 shows "1". Handled stops the default painting
    ''' from covering it.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If (e.ColumnIndex < 0) And (e.RowIndex >= 0) Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            '获取显示序列号的区域
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)
            '居右对齐显示序列号
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ConnectStr As String = "Database='01tools';Data Source=db.toolbox.example;Port=7767;User ID=guest;Password=YOUR_PASSWORD;CharSet=utf8;"
        Dim Conn As MySqlConnection = New MySqlConnection(ConnectStr) '实例化Conn链接MySql连接语句
        Dim command As MySqlCommand 'Command对象，内放执行命令
        Dim myda As MySqlDataReader 'Data对象，内放执行命令返回的字段等
        '建立库链接结束
        Dim SqlStr As String = "select * from adver" '查询语句
        command = New MySqlCommand(SqlStr, Conn) '实例化调用MySql命令
        Dim dt As DataTable = New DataTable '实例化调用表对象
        Conn.Open() '打开库链接
        myda = command.ExecuteReader() '执行命令，赋值Data返回的字段数据
        dt.Load(myda) '调用datatable的Load方法 表对象加载Data数据
        Conn.Close()
        '链接数据库结束
        Dim posi As Object
        ' Adding 2 makes posi the last character of "com": if "com" starts at 18, the base is
        ' characters 1–20. Without "com", posi is 2.
        posi = InStr(1, TextBox1.Text, "com") + 2
        Dim searchhead As Object
        Dim listurl As Object
        Dim totalpage As Object
        Dim pages As Object
        Dim detailurls As Object
        Dim detailurl As Object
        searchhead = Mid(TextBox1.Text, 1, posi) + "/page/offerlist.htm?" '拼搜索路径，shop输入
        listurl = GetUCIE(searchhead) '获取搜索页
        '确定始末
        totalpage = InStr(1, listurl, "page-count") + 12 '抓总页数
        posi = InStr(totalpage, listurl, "</em>") '抓最后一页页数
        ' Longer than five characters, or no closing tag, means no page count was found, so one
        ' page is assumed.
        If posi < totalpage Then pages = 1 Else pages = Mid(listurl, totalpage, posi - totalpage)
        If Len(pages) > 5 Then pages = 1
        ProgressBar1.Visible = True
        ProgressBar1.Maximum = pages
        ' From here totalpage is reused as the search start inside each link segment.
        totalpage = 1
        ProgressBar1.Value = 1

        Dim bantitle As Object, bantitlename As Object '初始化，用于储存最后返回的变量数据
        Dim bantext As Object, detailtext As Object
        ' Element 0 is text before the first product link and is skipped by starting at 1. Each
        ' later element begins with the rest of a detail address, which ends at the first double
        ' quote.
        detailurls = Split(listurl, "https://detail.1688.com/offer") '分割，抓取信息
        For supplierlist As Integer = 1 To UBound(detailurls) Step 1 '循环，不断分割、抓取、拼后续搜索路径
            totalpage = 1
            posi = InStr(1, detailurls(supplierlist), """") '分割细化，取最终值
            detailurl = "https://detail.1688.com/offer" + Mid(detailurls(supplierlist), 1, posi - 1) '拼商品详情页路径
            ' Adding 7 skips the 6 characters of "title=" plus the opening quote, so the title
            ' runs up to the next quote.
            totalpage = InStr(totalpage, detailurls(supplierlist), "title=") + 7 '抓取商品名
            posi = InStr(totalpage, detailurls(supplierlist), """")
            bantitlename = Mid(detailurls(supplierlist), totalpage, posi - totalpage)
            For i As Integer = 0 To dt.Rows.Count - 1 '查询禁词
                Dim banword As Object = dt.Rows(i).Item(1)
                ' Matches accumulate tab-separated. Both lists are cleared after each row so one
                ' product's words don't carry into the next.
                If InStr(1, bantitlename, banword) > 0 Then bantitle = bantitle & dt.Rows(i).Item(1) & vbTab '判断，标题是否存在违禁词
            Next
            detailtext = GetUCIE(detailurl) '进一步抓取产品详情页
            posi = InStr(1, detailtext, "技术支持：") '抓取详情页商品说明部分
            ' Keeps text up to the marker's first character. If the marker is absent, posi is 0
            ' and the text becomes empty, so no detail words match.
            detailtext = Mid(detailtext, 1, posi)
            Sleep(500) '防频繁访问
            For j As Integer = 0 To dt.Rows.Count - 1 '查询禁词
                Dim banword As Object = dt.Rows(j).Item(1)
                If InStr(1, detailtext, banword) > 0 Then bantext = bantext & dt.Rows(j).Item(1) & vbTab
            Next
            ' Values go in column order: detail URL, title, title hits, detail-text hits.
            DataGridView1.Rows.Add(detailurl, bantitlename, bantitle, bantext) '追加内容到datagridview表显示
            bantitle = ""
            bantext = ""
        Next
        ' Page 1 was already handled from the first request, so this starts at 2 and does nothing
        ' when pages is 1.
        For pagenumbers As Object = 2 To CInt(pages) Step 1 '速度非常慢，需定时读取值 替结果变量赋值
            '抓取后面所对应公司搜索页。pagenumbers,
            ProgressBar1.Value = pagenumbers
            ' "pageNum=" follows the "?" already ending searchhead.
            listurl = GetUCIE(searchhead & "pageNum=" & pagenumbers) '获取搜索页
            '从第二页开始，页面不足（规定商品数量），列表会按照链接显示
            detailurls = Split(listurl, "https://detail.1688.com/offer") '分割，抓取信息
            totalpage = 1
            For supplierlist As Integer = 1 To UBound(detailurls) Step 1 '拼接详情页路径，查询符合条件的广告词
                totalpage = 1
                posi = InStr(1, detailurls(supplierlist), """")
                detailurl = "https://detail.1688.com/offer" + Mid(detailurls(supplierlist), 1, posi - 1)
                totalpage = InStr(totalpage, detailurls(supplierlist), "title=") + 7 '抓取商品名
                posi = InStr(totalpage, detailurls(supplierlist), """")
                bantitlename = Mid(detailurls(supplierlist), totalpage, posi - totalpage)
                For i As Integer = 0 To dt.Rows.Count - 1 '查询禁词
                    Dim banword As Object = dt.Rows(i).Item(1)
                    If InStr(1, bantitlename, banword) > 0 Then bantitle = bantitle & dt.Rows(i).Item(1) & vbTab
                Next
                detailtext = GetUCIE(detailurl) '进一步抓取产品详情页
                posi = InStr(1, detailtext, "技术支持：")
                detailtext = Mid(detailtext, 1, posi)
                For j As Integer = 0 To dt.Rows.Count - 1
                    Dim banword As Object = dt.Rows(j).Item(1)
                    If InStr(1, detailtext, banword) > 0 Then bantext = bantext & dt.Rows(j).Item(1) & vbTab
                Next
                DataGridView1.Rows.Add(detailurl, bantitlename, bantitle, bantext) '追加内容到datagridview表显示
                bantitle = ""
                bantext = ""
            Next
        Next
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim bcheck As Boolean
        ' The returned flag is ignored. The result lands in TextBox1 and replaces the shop URL.
        bcheck = OCRImageFile("https://cbu01.alicdn.com/img/ibank/2016/519/717/3068717915_456751572.jpg")
    End Sub

End Class
