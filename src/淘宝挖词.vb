' Expands seed keywords typed one per line in TextBox1 into a grid of suggested search terms. Each
' seed is sent to a suggestion service through a WebBrowser control that is waited on while events
' are pumped. Each suggestion becomes a level-1 row and is in turn queried for level-2 rows. Rows
' with the same term are then merged. When CheckBox2 is checked, search-result pages add related
' words and fill in counts. The flag field lets Button7 stop these loops, and the other buttons
' export, copy, filter or keep grid rows by substring.
Imports System.Data.OleDb
Imports System.IO
Imports System.Web.HttpUtility
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel
Imports Newtonsoft.Json

Public Class 淘宝挖词

    ''' <summary>
    ''' Button7 sets this to True, and the Button1 loops poll it after pumping events. The loop that
    ''' sees it resets it to False before leaving, so the next run starts clear.
    ''' </summary>
    Private flag
    ''' <summary>
    ''' These are scratch values shared by the methods. url is rebuilt before every request, and bz
    ''' and s hold the last row index during the dedupe passes.
    ''' </summary>
    Private url, bz, s
    Private runThread As System.Threading.Thread

    ''' <summary>
    ''' Navigates this form's own browser and spins on DoEvents until ReadyState reaches Complete,
    ''' then returns the page text. Because events keep being processed while it waits, other button
    ''' clicks can run in the middle of a caller's loop.
    ''' </summary>
    Public Function Gethtml(ByVal url) As String

        Dim wb As WebBrowser = Me.WebBrowser1

        wb.Navigate(url)

        While wb.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        Gethtml = wb.DocumentText
        wb = Nothing
    End Function

    ''' <summary>
    ''' The argument b is not used. BeginInvoke queues waci on the thread that owns the form, so its
    ''' grid and label updates run there.
    ''' </summary>
    Private Sub weituo(ByVal b As String)
        Me.BeginInvoke(New wt(AddressOf waci))
    End Sub
    '声明委托类型
    Delegate Sub wt()

    ''' <summary>
    ''' Does the same two-level expansion as Button1, but it also splits seeds on the full-width
    ''' comma and asks for a callback-wrapped reply. When merging duplicates it drops them without
    ''' joining their labels.
    ''' </summary>
    Public Function waci()
        GroupBox2.Text = "挖词结果"
        ' Full-width commas become line breaks, so "a，b" yields two seeds.
        Dim b = Replace(Me.TextBox1.Text, "，", vbCrLf)
        Dim a = Split(b, vbCrLf)
        For i = 0 To UBound(a)
            Dim f = 0, d = 0, k = 0, m = 0, j = 0, s = 0
            url = UrlEncode(a(i), System.Text.Encoding.UTF8)
            url = "http://suggest.taobao.com/sug?code=utf-8&q=" & url & "&callback=jsonp1628&k=1&area=c2c&bucketid=20"
            Dim html = Gethtml(url)

            ' Stripping the callback prefix and every ")" leaves the bare JSON object. A ")"
            ' inside a suggested term is removed as well.
            html = Replace(html, "jsonp1628(", "")
            html = Replace(html, ")", "")

            Dim jo As Newtonsoft.Json.Linq.JObject = JsonConvert.DeserializeObject(html)
            ' Each result entry is an array. Item 0 is the term, possibly wrapped in <b> tags, and
            ' item 1 goes to column 4. The row columns are source term, term, label, level and
            ' that value.
            For j = 0 To jo.Item("result").Count - 1
                Dim n = Replace(CStr(jo("result")(j)(0)), "<b>", "")
                n = Replace(n, "</b>", "")
                DataGridView1.Rows.Add(a(i), n, "下拉词", 1, jo("result")(j)(1))


                ' This compares against the raw entry, tags included, and the second level is only
                ' fetched when it differs from the seed.
                If a(i) <> jo("result")(j)(0).ToString Then
                    url = UrlEncode(n.ToString, System.Text.Encoding.UTF8)
                    url = "http://suggest.taobao.com/sug?code=utf-8&q=" & url & "&callback=jsonp1628&k=1&area=c2c&bucketid=20"
                    html = Gethtml(url)

                    html = Replace(html, "jsonp1628(", "")
                    html = Replace(html, ")", "")

                    Dim jo1 As Newtonsoft.Json.Linq.JObject = JsonConvert.DeserializeObject(html)
                    For c = 0 To jo1.Item("result").Count - 1
                        Dim h = Replace(CStr(jo1("result")(c)(0)), "<b>", "")
                        h = Replace(h, "</b>", "")
                        DataGridView1.Rows.Add(n, h, "下拉词", 2, jo1("result")(c)(1))

                    Next


                End If



            Next
        Next

        ' bz drops with each removal to follow the shrinking grid, and j1 steps back as the next
        ' row moves into its place. The first row with a keyword is kept.
        bz = DataGridView1.RowCount - 1
        Dim i1, j1
        For i1 = 0 To bz
            For j1 = i1 + 1 To bz
                If j1 > bz Then Exit For
                If DataGridView1.Item(1, i1).Value = DataGridView1.Item(1, j1).Value Then

                    DataGridView1.Rows.RemoveAt(j1)
                    bz = bz - 1
                    j1 = j1 - 1


                End If
            Next
        Next
        GroupBox2.Text = "挖词结果" & ":" & DataGridView1.RowCount & "个词"
    End Function

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' For row-header cells (column index -1), the default paint is drawn first. Then the
        ' 1-based row number is drawn right-aligned, inset by 2 pixels. Setting Handled stops the
        ' grid from painting over it.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rc As Rectangle = e.CellBounds
            rc.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString,
                e.CellStyle.Font, rc, e.CellStyle.ForeColor,
                TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any failure (network, JSON shape, missing key) jumps to N, which shows it. Rows already
        ' added stay in the grid.
        On Error GoTo N

        GroupBox2.Text = "挖词结果"
        ' Only CRLF separates seeds here, so an empty line still sends a request with an empty
        ' query.
        Dim a = Split(Me.TextBox1.Text, vbCrLf)
        For i = 0 To UBound(a)
            Dim f = 0, d = 0, k = 0, m = 0
            url = UrlEncode(a(i), System.Text.Encoding.UTF8)
            ' No callback parameter is sent, so the reply is parsed directly as JSON.
            url = "http://suggest.taobao.com/sug?code=utf-8&q=" & url & "&k=1&area=c2c&bucketid=20"
            Dim html = Gethtml(url)

            Dim jo As Newtonsoft.Json.Linq.JObject = JsonConvert.DeserializeObject(html)
            For j = 0 To jo.Item("result").Count - 1
                Dim n = Replace(jo("result")(j)(0).ToString, "<b>", "")
                n = Replace(n, "</b>", "")
                DataGridView1.Rows.Add(a(i), n, "下拉词", 1, jo("result")(j)(1))
                ' A suggestion identical to its seed is not expanded, so the seed's own echo is
                ' never fetched twice.
                If a(i) <> n Then
                    url = UrlEncode(n.ToString, System.Text.Encoding.UTF8)
                    url = "http://suggest.taobao.com/sug?code=utf-8&q=" & url & "&k=1&area=c2c&bucketid=20"
                    html = Gethtml(url)

                    Dim jo1 As Newtonsoft.Json.Linq.JObject = JsonConvert.DeserializeObject(html)
                    For c = 0 To jo1.Item("result").Count - 1
                        ' Pumping events lets the stop button run. Exit Sub bypasses label N, so
                        ' the header count and the finish message are not updated.
                        Application.DoEvents()
                        If flag = True Then
                            flag = False
                            Exit Sub
                        End If
                        Dim h = Replace(jo1("result")(c)(0).ToString, "<b>", "")
                        h = Replace(h, "</b>", "")
                        DataGridView1.Rows.Add(n, h, "下拉词", 2, jo1("result")(c)(1))

                    Next


                End If

            Next
        Next
        ' For each row i1, later rows with the same term are removed and their label is appended
        ' to row i1's with ";". For example, terms [a, b, a] become [a, b], with row 0 labelled
        ' "下拉词;下拉词". s is re-read each step because removal shrinks the grid. The j1 > s check
        ' exits before any read past the end, and stepping j1 back rechecks the row that slid into
        ' place.
        bz = DataGridView1.RowCount - 1
        s = DataGridView1.RowCount - 1
        Dim i1, j1
        For i1 = 0 To bz
            For j1 = i1 + 1 To bz
                s = DataGridView1.RowCount - 1
                If j1 > s Then Exit For
                If DataGridView1.Item(1, i1).Value.ToString = DataGridView1.Item(1, j1).Value.ToString Then
                    DataGridView1.Item(2, i1).Value = DataGridView1.Item(2, i1).Value & ";" & DataGridView1.Item(2, j1).Value
                    DataGridView1.Rows.Remove(DataGridView1.Rows.Item(j1))
                    j1 = j1 - 1
                End If
            Next
        Next

        ' When CheckBox2 is checked, a second stage draws on each term's search-results page.
        If CheckBox2.Checked = True Then
            For i = 0 To DataGridView1.RowCount - 1
                url = UrlEncode((DataGridView1.Item(1, i).Value).ToString, System.Text.Encoding.UTF8)
                url = "https://s.taobao.com/search?q=" & url & "&imgfile=&js=1&stats_click=search_radio_tmall%3A1&tab=mall&ie=utf8&cps=yes"
                Dim html = Gethtml(url)
                Application.DoEvents()
                If flag = True Then
                    flag = False
                    Exit Sub
                End If
                ' A page without the marker ends this stage for every remaining row, not just the
                ' current one.
                If InStr(1, html, "g_page_config = ") = 0 Then Exit For
                ' a1 points just past the 16-character marker. a2 is where "g_srp_loadCss()"
                ' begins, pulled back by 6 (a semicolon and five spaces). So a marker at 100 gives
                ' a1 = 116, and Mid takes the JSON between the two positions.
                Dim a1 = InStr(1, html, "g_page_config = ") + Len("g_page_config = ")
                Dim a2 = InStr(a1, html, "g_srp_loadCss()") - Len(";     ")
                html = Mid(html, a1, a2 - a1)
                Dim jo1 As Newtonsoft.Json.Linq.JObject = JsonConvert.DeserializeObject(html)
                ' The outer For bound was fixed when the loop started, so rows appended here are
                ' not searched themselves.
                For j = 0 To jo1("mainInfo")("traceInfo")("traceData")("rsKeywords").Count - 1
                    ' Related words get the label 相关词, level 1 and an empty column 4. The empty
                    ' value marks them for the count lookup below.
                    DataGridView1.Rows.Add(DataGridView1.Item(1, i).Value.ToString, jo1("mainInfo")("traceInfo")("traceData")("rsKeywords")(j).ToString, "相关词", 1, "")


                Next
            Next
            ' This repeats the merge, so a term that is both a suggestion and a related word ends
            ' up labelled "下拉词;相关词".
            bz = DataGridView1.RowCount - 1
            s = DataGridView1.RowCount - 1
            For i1 = 0 To bz
                For j1 = i1 + 1 To bz
                    s = DataGridView1.RowCount - 1
                    If j1 > s Then Exit For
                    If DataGridView1.Item(1, i1).Value.ToString = DataGridView1.Item(1, j1).Value.ToString Then
                        DataGridView1.Item(2, i1).Value = DataGridView1.Item(2, i1).Value & ";" & DataGridView1.Item(2, j1).Value
                        DataGridView1.Rows.Remove(DataGridView1.Rows.Item(j1))
                        j1 = j1 - 1
                    End If
                Next
            Next


            '''''查数
            For i = 0 To DataGridView1.RowCount - 1
                ' Only rows whose column 4 is empty, which are the related-word rows, get a count
                ' fetched.
                If DataGridView1.Item(4, i).Value.ToString = "" Then
                    url = UrlEncode((DataGridView1.Item(1, i).Value).ToString, System.Text.Encoding.UTF8)
                    url = "https://s.taobao.com/search?q=" & url & "&imgfile=&js=1&stats_click=search_radio_tmall%3A1&tab=mall&ie=utf8&cps=yes"
                    Dim html = Gethtml(url)
                    If flag = True Then
                        flag = False
                        Exit Sub
                    End If
                    ' This skips the key plus two characters and reads up to the next "}". For
                    ' text such as "totalCount":1234} it stores 1234.
                    Dim a1 = InStr(1, html, "totalCount") + Len("totalCount") + 2
                    Dim a2 = InStr(a1, html, "}")
                    Dim total = Mid(html, a1, a2 - a1)

                    DataGridView1.Item(4, i).Value = total
                End If
            Next

        End If

' This label is reached both on normal completion and on error. Err.Number decides which message
' is shown.
N:
        GroupBox2.Text = "挖词结果" & ":" & DataGridView1.RowCount & "个词"
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description) Else MsgBox("已完成")
        ProgressBar1.Visible = False
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DataGridView1.Rows.Clear()
        GroupBox2.Text = "挖词结果"
    End Sub

    Public Function Getie(ByVal url) As String
        Dim wb As WebBrowser = 淘宝搜索IE.WebBrowser1
        wb.Navigate(url)
        While wb.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        Getie = wb.DocumentText
        wb = Nothing
    End Function

    ''' <summary>
    ''' Row 0 holds the column header texts, and grid row i is written to sheet row i+1. Empty cells
    ''' are skipped. Columns 4 and up go through CInt, so a non-numeric value there jumps to label 1
    ''' with no message. Because the file is only created after the workbook is built, that jump
    ''' leaves no file behind.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo 1

        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"
        If sfd.ShowDialog = DialogResult.Cancel Then Exit Sub
        Dim filename_str As String = sfd.FileName
        Dim wb As New XSSFWorkbook

        Dim st As ISheet = wb.CreateSheet("data")
        Dim r As IRow = st.CreateRow(0)
        Dim j As Integer
        Dim I As Integer
        Dim yangs
        For j = 0 To Me.DataGridView1.Columns.Count - 1
            Dim cell1 As ICell = r.CreateCell(j)
            cell1.SetCellValue(Me.DataGridView1.Columns(j).HeaderText)
        Next


        For i = 0 To DataGridView1.Rows.Count - 1
            r = st.CreateRow(i + 1)
            For j = 0 To Me.DataGridView1.Columns.Count - 1
                If DataGridView1.Item(j, i).Value = Nothing Then Continue For
                If DataGridView1.Item(j, i).Value.ToString = "" Then Continue For
                Dim cell1 As ICell = r.CreateCell(j)
                If j >= 4 Then
                    cell1.SetCellValue(CInt(DataGridView1.Item(j, i).Value.ToString))
                Else
                    cell1.SetCellValue(DataGridView1.Item(j, i).Value.ToString)
                End If
            Next
        Next

        yangs = System.IO.File.Create(filename_str)
        wb.Write(yangs)
        yangs.Close()
        MsgBox("导出成功")
1:
    End Sub


    ''' <summary>
    ''' Copies every cell as a string into the other form's grid, which has just been cleared, so
    ''' row i lines up with the row that was just added. A null cell or a missing target column ends
    ''' the copy silently at label 1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo 1
        淘宝查数.DataGridView1.Rows.Clear()
        For i = 0 To Me.DataGridView1.RowCount - 1
            淘宝查数.DataGridView1.Rows.Add()
            For j = 0 To Me.DataGridView1.ColumnCount - 1
                淘宝查数.DataGridView1.Item(j, i).Value = Me.DataGridView1.Item(j, i).Value.ToString
            Next
        Next
        淘宝查数.Show()
1:
    End Sub

    ''' <summary>
    ''' Waits without blocking the UI. Interval is in milliseconds because 1 ms is 10,000 ticks, so
    ''' Sleep(500) waits for 5,000,000 ticks.
    ''' </summary>
    Function Sleep(ByVal Interval)
        Dim dtmTimer As Date = Date.Now
        Dim lngTics As Long = Interval * 10000
        Do While Date.Now.Ticks - dtmTimer.Ticks < lngTics
            Application.DoEvents()
        Loop
    End Function

    ''' <summary>
    ''' Removes every row whose term contains any non-empty line of TextBox1. With the filter "x",
    ''' rows [ax, b] become [b]. d is re-read after each removal, and j steps back so the row that
    ''' moved up is checked too.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo N

        Dim d As Integer = 0
        Dim jiaoyangcishu = Split(Me.TextBox1.Text, vbCrLf)

        For i = 0 To UBound(jiaoyangcishu)
            ' An empty line is no word.
            If jiaoyangcishu(i) = "" Then Continue For
            d = Me.DataGridView1.Rows.Count - 1
            For j = 0 To d
                Dim r = 0
                d = Me.DataGridView1.Rows.Count - 1
                If j > d Then Exit For
                If InStr(1, Me.DataGridView1.Item(1, j).Value.ToString, jiaoyangcishu(i)) > 0 Then r += 1
                If r > 0 Then
                    Me.DataGridView1.Rows.Remove(Me.DataGridView1.Rows.Item(j))
                    j -= 1
                End If

            Next
        Next
N:
        GroupBox2.Text = "过滤后共有" & Me.DataGridView1.RowCount & "个关键词"
    End Sub

    ''' <summary>
    ''' Keeps only rows whose term contains the line, applying one line after another. With several
    ''' lines, only rows that contain all of them survive. An empty line matches every term, because
    ''' InStr with an empty search string returns 1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo N
        Dim t As Integer = 0
        Dim jiaoyangcishu = Split(Me.TextBox1.Text, vbCrLf)

        For i = 0 To UBound(jiaoyangcishu)
            t = Me.DataGridView1.Rows.Count - 1
            For j = 0 To t
                Dim r = 0
                t = Me.DataGridView1.Rows.Count - 1
                If j > t Then Exit For
                If InStr(1, Me.DataGridView1.Item(1, j).Value.ToString, jiaoyangcishu(i)) > 0 Then r += 1
                If r = 0 Then
                    Me.DataGridView1.Rows.Remove(Me.DataGridView1.Rows.Item(j))
                    j -= 1
                End If

            Next
        Next
N:
        GroupBox2.Text = "筛选后共有" & Me.DataGridView1.RowCount & "个关键词"
    End Sub


    ''' <summary>
    ''' Only raises the stop request. The running loop notices it at its next flag check.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        flag = True
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        挖词自定义.Show()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Ctrl+A selects the whole text box.
        If e.Control And e.KeyCode = Keys.A Then TextBox1.SelectAll()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
