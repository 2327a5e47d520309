' Scrapes Taobao ranking pages into DataGridView1 and exports the grid to an .xlsx workbook. Each
' page embeds its data as a JSON object assigned to g_page_config. Every scraping handler cuts
' that object out of the HTML, parses it with Json.NET, and reads rows from mods.wbang.data.list.
' Button1 and Button2 fetch fixed ranking URLs over plain HTTP. Button4 starts from whatever page
' the embedded browser shows, then fetches the following pages with the same query. Button4 stores
' that URL in reurl, which Button3 later reopens.
Imports System.Web
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Public Class 淘宝排行榜
    ''' <summary>
    ''' Last URL scraped by Button4; Button3 navigates back to it, or to the ranking home page while
    ''' it is still empty.
    ''' </summary>
    Dim reurl
    ''' <summary>
    ''' Pumps the message loop until the browser on the 淘宝搜索IE form finishes loading, then returns
    ''' the rendered HTML.
    ''' </summary>
    Public Function Getie(url) As String
        With 淘宝搜索IE.WebBrowser1
            .Navigate(url)
            Do While Not .ReadyState = WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            Return .DocumentText
        End With
    End Function
    ''' <summary>
    ''' Synchronous GET through the COM XMLHTTP object; on any error it returns without assigning,
    ''' so the result is Nothing.
    ''' </summary>
    Public Function Gethtml(ByVal url As String) As String
        On Error GoTo err_
        With CreateObject("Msxml2.XMLHTTP")
            .Open("GET", url, False)
            .send()
            Gethtml = .responseText
        End With
        Exit Function
err_:
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        WebBrowser1.Visible = True
        DataGridView1.Visible = False
        If reurl = "" Then
            WebBrowser1.Navigate("https://top.taobao.com")
        Else
            WebBrowser1.Navigate(reurl)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Columns are rebuilt on each click because Button4 replaces them with headers taken from
        ' the page.
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        DataGridView1.Columns.Add(0, "时间")
        DataGridView1.Columns.Add(1, "排名")
        DataGridView1.Columns.Add(2, "关键词")
        DataGridView1.Columns.Add(3, "关注指数")
        DataGridView1.Columns.Add(4, "升降位次")
        DataGridView1.Columns.Add(5, "升降幅度")
        ' Five pages of 20 entries, requested with offsets s = 0, 20, 40, 60, 80.
        For i = 0 To 4 Step 1
            Dim num, re, re_start, re_end
            num = i * 20
            re = "https://top.taobao.com/index.php?spm=a1z5i.1.7.11.wWdxnq&rank=focus&type=up&s=" & num
            re = Gethtml(re)
            ' The JSON starts right after the 16-character marker "g_page_config = ". If the
            ' marker is at position 30, the slice starts at 46.
            re_start = InStr(1, re, "g_page_config = ") + Len("g_page_config = ")
            ' The end is the position of g_srp_loadCss() minus 6, the length of a semicolon plus
            ' five spaces. A call found at 200 gives an end of 194, so Mid takes 148 characters
            ' (positions 46 to 193).
            re_end = InStr(re_start, re, "g_srp_loadCss()") - Len(";     ")
            re = Mid(re, re_start, re_end - re_start)
            ' Removes a trailing semicolon that may still follow the object's closing braces, so
            ' the text parses as JSON.
            re = Replace(re, "}}};", "}}}")
            Dim jb As JObject = JsonConvert.DeserializeObject(re)
            For v = 0 To (jb("mods")("wbang")("data")("list").Count - 1) Step 1
                ' The values are not in source order: col4's num goes under 关注指数, col5 under 升降位次
                ' and col3 under 升降幅度.
                DataGridView1.Rows.Add(Now, jb("mods")("wbang")("data")("list")(v)("col1")("text"), jb("mods")("wbang")("data")("list")(v)("col2")("text"), jb("mods")("wbang")("data")("list")(v)("col4")("num"), jb("mods")("wbang")("data")("list")(v)("col5")("text"), jb("mods")("wbang")("data")("list")(v)("col3")("text"))
            Next
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        DataGridView1.Columns.Add(0, "时间")
        DataGridView1.Columns.Add(1, "排名")
        DataGridView1.Columns.Add(2, "关键词")
        DataGridView1.Columns.Add(3, "关注指数")
        DataGridView1.Columns.Add(4, "升降位次")
        DataGridView1.Columns.Add(5, "升降幅度")
        ' Same as Button1 but with type=hot instead of type=up.
        For i = 0 To 4 Step 1
            Dim num, re, re_start, re_end
            num = i * 20
            re = "https://top.taobao.com/index.php?spm=a1z5i.2.8.6.F0Vxqt&rank=focus&type=hot&s=" & num
            re = Gethtml(re)
            re_start = InStr(1, re, "g_page_config = ") + Len("g_page_config = ")
            re_end = InStr(re_start, re, "g_srp_loadCss()") - Len(";     ")
            re = Mid(re, re_start, re_end - re_start)
            re = Replace(re, "}}};", "}}}")
            Dim jb As JObject = JsonConvert.DeserializeObject(re)
            For v = 0 To (jb("mods")("wbang")("data")("list").Count - 1) Step 1
                DataGridView1.Rows.Add(Now, jb("mods")("wbang")("data")("list")(v)("col1")("text"), jb("mods")("wbang")("data")("list")(v)("col2")("text"), jb("mods")("wbang")("data")("list")(v)("col4")("num"), jb("mods")("wbang")("data")("list")(v)("col5")("text"), jb("mods")("wbang")("data")("list")(v)("col3")("text"))
            Next
        Next
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Any failure in parsing or fetching skips that statement and continues, so the grid can
        ' end up partly filled.
        On Error Resume Next
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        Dim url As Object
        ' This URL is reused below with &s= appended to request the later pages of the same
        ' ranking.
        url = WebBrowser1.Url.ToString
        If url = "" Then Exit Sub
        reurl = url
        Dim re, num
        ' The first page is taken from the already loaded browser document, not fetched again.
        re = WebBrowser1.DocumentText
        WebBrowser1.Visible = False
        DataGridView1.Visible = True
        Dim re_start, re_end
        re_start = InStr(1, re, "g_page_config = ") + Len("g_page_config = ")
        re_end = InStr(re_start, re, "g_srp_loadCss()") - Len(";     ")
        re = Mid(re, re_start, re_end - re_start)
        re = Replace(re, "}}};", "}}}")
        Dim jb As JObject = JsonConvert.DeserializeObject(re)
        Dim col1, col2, col3, col4, col5, col6
        DataGridView1.Columns.Add(0, "时间")
        ' Headers come from titleRow, read as keys col1 through colN, where N is the number of
        ' properties in titleRow.
        For v = 1 To (jb("mods")("wbang")("data")("titleRow").Count) Step 1
            DataGridView1.Columns.Add(v, jb("mods")("wbang")("data")("titleRow")("col" & v)("text").ToString)
        Next
        For i = 0 To (jb("mods")("wbang")("data")("list").Count - 1) Step 1
            ' An entry whose colK object has no properties becomes an empty cell. col4 is read
            ' from num and the others from text.
            If jb("mods")("wbang")("data")("list")(i)("col1").Count = 0 Then
                col1 = ""
            Else
                col1 = jb("mods")("wbang")("data")("list")(i)("col1")("text")
            End If
            If jb("mods")("wbang")("data")("list")(i)("col2").Count = 0 Then
                col2 = ""
            Else
                col2 = jb("mods")("wbang")("data")("list")(i)("col2")("text")
            End If
            If jb("mods")("wbang")("data")("list")(i)("col3").Count = 0 Then
                col3 = ""
            Else
                col3 = jb("mods")("wbang")("data")("list")(i)("col3")("text")
            End If
            If jb("mods")("wbang")("data")("list")(i)("col4").Count = 0 Then
                col4 = ""
            Else
                col4 = jb("mods")("wbang")("data")("list")(i)("col4")("num")
            End If
            If jb("mods")("wbang")("data")("list")(i)("col5").Count = 0 Then
                col5 = ""
            Else
                col5 = jb("mods")("wbang")("data")("list")(i)("col5")("text")
            End If
            If jb("mods")("wbang")("data")("list")(i)("col6").Count = 0 Then
                col6 = ""
            Else
                col6 = jb("mods")("wbang")("data")("list")(i)("col6")("text")
            End If
            ' Rows always carry seven values: the time plus col1 to col6.
            DataGridView1.Rows.Add(Now, col1, col2, col3, col4, col5, col6)
        Next
        ' Pages 2 to 5, at offsets 20 to 80, are fetched directly with Gethtml and parsed the same
        ' way as the first page.
        For i = 1 To 4 Step 1
            num = i * 20
            re = Gethtml(url & "&s=" & num)
            re_start = InStr(1, re, "g_page_config = ") + Len("g_page_config = ")
            re_end = InStr(re_start, re, "g_srp_loadCss()") - Len(";     ")
            re = Mid(re, re_start, re_end - re_start)
            re = Replace(re, "}}};", "}}}")
            jb = JsonConvert.DeserializeObject(re)
            For v = 0 To (jb("mods")("wbang")("data")("list").Count - 1) Step 1
                If jb("mods")("wbang")("data")("list")(v)("col1").Count = 0 Then
                    col1 = ""
                Else
                    col1 = jb("mods")("wbang")("data")("list")(v)("col1")("text")
                End If
                If jb("mods")("wbang")("data")("list")(v)("col2").Count = 0 Then
                    col2 = ""
                Else
                    col2 = jb("mods")("wbang")("data")("list")(v)("col2")("text")
                End If
                If jb("mods")("wbang")("data")("list")(v)("col3").Count = 0 Then
                    col3 = ""
                Else
                    col3 = jb("mods")("wbang")("data")("list")(v)("col3")("text")
                End If
                If jb("mods")("wbang")("data")("list")(v)("col4").Count = 0 Then
                    col4 = ""
                Else
                    col4 = jb("mods")("wbang")("data")("list")(v)("col4")("num")
                End If
                If jb("mods")("wbang")("data")("list")(v)("col5").Count = 0 Then
                    col5 = ""
                Else
                    col5 = jb("mods")("wbang")("data")("list")(v)("col5")("text")
                End If
                If jb("mods")("wbang")("data")("list")(v)("col6").Count = 0 Then
                    col6 = ""
                Else
                    col6 = jb("mods")("wbang")("data")("list")(v)("col6")("text")
                End If
                DataGridView1.Rows.Add(Now, col1, col2, col3, col4, col5, col6)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Any exception jumps to err_ and leaves silently, with no file written and no message shown.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        On Error GoTo err_
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"
        If sfd.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Dim fpath As String = sfd.FileName
        Dim workbook As New XSSFWorkbook()
        Dim sheet1 As ISheet = workbook.CreateSheet("data")
        ' Row 0 of the sheet holds the grid headers, so grid row i is written to sheet row i + 1.
        Dim row1 = sheet1.CreateRow(0)
        For j As Integer = 0 To DataGridView1.Columns.Count - 1
            Dim celljy = row1.CreateCell(j)
            celljy.SetCellValue(DataGridView1.Columns(j).HeaderText)
        Next
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            row1 = sheet1.CreateRow(i + 1)
            For j As Integer = 0 To DataGridView1.Columns.Count - 1
                ' Cells that are Nothing or empty are skipped, so no sheet cell is created for
                ' them.
                If DataGridView1.Item(j, i).Value = Nothing Then
                    GoTo ex
                ElseIf DataGridView1.Item(j, i).Value.ToString = "" Then
                    GoTo ex
                End If
                Dim celljy = row1.CreateCell(j)
                ' Columns from index 3 on are written as numbers, so their text must convert with
                ' CDbl. Otherwise the error handler ends the export.
                If j > 2 Then
                    celljy.SetCellValue(CDbl(DataGridView1.Item(j, i).Value.ToString))
                Else
                    If j = 0 Then
                        ' The time column is parsed back into a date and written as formatted
                        ' text, not as an Excel date value.
                        celljy.SetCellValue(Format(CDate(DataGridView1.Item(j, i).Value.ToString), "yyyy/MM/dd H:mm:ss"))
                    Else
                        celljy.SetCellValue(DataGridView1.Item(j, i).Value.ToString)
                    End If
                End If
ex:
            Next
        Next
        ' File.Create truncates any existing file at the chosen path before the workbook is
        ' written.
        Dim kk = File.Create(fpath)
        workbook.Write(kk)
        kk.Close()
        MsgBox("导出成功")
        Exit Sub
err_:
    End Sub
End Class
