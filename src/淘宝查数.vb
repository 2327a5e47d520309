''' <summary>
''' Looks up traffic figures for a grid of keywords on the subway host and exports the grid to an
''' Excel workbook. Button4 splits the text box into lines and adds them as grid rows. Button1, or
''' chashu queued through weituo, gets a token from the login-info page and then posts one report
''' request per row with the shared cookies string, writing impressions, ctr, cvr, average price and
''' competition into columns 5 to 9. The fields cookies and subwayurl are Public and only read here.
''' Button1 keeps its position in rowsc so a run can resume after a new login, and Button6 stops it
''' through flag. Button3 writes every row to one sheet.
''' </summary>
Public Class 淘宝查数
    Dim token
    Public cookies
    Public subwayurl


    ''' <summary>
    ''' Busy-waits while pumping the message loop. Interval is in milliseconds and a tick is 100 ns,
    ''' so 500 gives 500 * 10000 = 5,000,000 ticks. Because DoEvents runs inside the wait, clicks
    ''' such as Button6 can be handled during it.
    ''' </summary>
    Function Sleep(ByVal Interval)
        Dim begin As Date = Now()
        Dim total As Long = Interval * 10000
        While Now.Ticks - begin.Ticks < total
            Application.DoEvents()
        End While
    End Function

    ''' <summary>
    ''' Loads url in the form's WebBrowser, which holds the browser session, and pumps messages
    ''' until the document reports Complete before returning its text. There is no timeout, so a
    ''' page that never completes keeps this loop running.
    ''' </summary>
    Function Gethtml(url) As String
        With Me.WebBrowser1
            .Navigate(url)

            Do Until .ReadyState = WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            Gethtml = .DocumentText
        End With

    End Function


    ''' <summary>
    ''' Synchronous POST through MSXML, since the third Open argument is False, with the shared
    ''' cookies string as the cookie header. para is appended to the URL rather than sent as a body,
    ''' so it must begin with &amp; when url already has a query string, as data1 does.
    ''' </summary>
    Function Gethtml_refer(ByVal url As String, ByVal refer As String, ByVal para As String) As String
        Dim Winhttp
        Winhttp = CreateObject("Msxml2.XMLHTTP", "")
        Winhttp.Open("POST", url + para, False)
        Winhttp.setRequestHeader("accept", "application/json, text/javascript, */*; q=0.01")
        Winhttp.setRequestHeader("accept-encoding", "gzip, deflate")
        Winhttp.setRequestHeader("accept-language", "zh-Hans-CN, zh-Hans; q=0.8, en-US; q=0.5, en; q=0.3")
        Winhttp.setRequestHeader("Cache-Control", "no-cache")
        Winhttp.setRequestHeader("Content-Type", "application/x-www-form-urlencoded; charset=UTF-8")
        Winhttp.setRequestHeader("cookie", cookies)
        Winhttp.setRequestHeader("host", "subway.simba.taobao.com")
        Winhttp.setRequestHeader("referer", refer)
        Winhttp.setRequestHeader("x-requested-with", "XMLHttpRequest")
        Winhttp.send()
        Gethtml_refer = Winhttp.responseText
        Winhttp = Nothing
    End Function
    ''' <summary>
    ''' Same request shape for the hk host, but url is used unchanged and para goes in the body. Any
    ''' error jumps to errhand, so the function then returns Nothing instead of raising.
    ''' </summary>
    Function Gethtml_hk(ByVal url, ByVal refer, ByVal para) As String
        On Error GoTo errhand
        Dim Winhttp
        Winhttp = CreateObject("Msxml2.XMLHTTP", "")
        Winhttp.Open("POST", url, False)
        Winhttp.setRequestHeader("accept", "application/json, text/javascript, */*; q=0.01")
        Winhttp.setRequestHeader("accept-encoding", "gzip, deflate")
        Winhttp.setRequestHeader("accept-language", "zh-CN,zh;q=0.8")
        Winhttp.setRequestHeader("Connection", "keep-alive")
        Winhttp.setRequestHeader("Content-Type", "application/x-www-form-urlencoded; charset=UTF-8")
        Winhttp.setRequestHeader("cookie", cookies)
        Winhttp.setRequestHeader("host", "subway.simba.tmall.hk")
        Winhttp.setRequestHeader("referer", refer)
        Winhttp.setRequestHeader("x-requested-with", "XMLHttpRequest")
        Winhttp.send(para)
        Gethtml_hk = Winhttp.responseText
        Winhttp = Nothing
errhand:
    End Function

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Lines are split on CR LF only, so text with bare LF separators stays one entry.
        Dim temp = Split(TextBox1.Text, vbCrLf)
        Dim strMergeArr
        Dim temp2(UBound(temp))
        Dim strMergeArr2
        Dim i As Integer
        For i = 0 To UBound(temp)
            If temp(i) = "" Then Continue For
            strMergeArr = Filter(temp, temp(i))
            ' Filter matches substrings, so a line is skipped when any kept line contains it, not
            ' only on exact duplicates: with lines abc then ab, ab is dropped.
            strMergeArr2 = Filter(temp2, temp(i))
            If UBound(strMergeArr2) >= 0 Then
            Else
                ' Kept lines stay at their original index, and the empty slots left between them
                ' are skipped by the second loop.
                temp2(i) = temp(i)
            End If
        Next

        For i = 0 To UBound(temp2)
            If temp2(i) = "" Then Continue For
            ' Column 1 gets the keyword, which is the column both query loops read.
            DataGridView1.Rows.Add("", temp2(i))

        Next
    End Sub

    Delegate Sub wt()
    ''' <summary>
    ''' Queues chashu on the form's UI thread through BeginInvoke and returns without waiting, since
    ''' chashu reads and writes grid cells.
    ''' </summary>
    Private Sub weituo(b As String)
        Me.BeginInvoke(New wt(Sub() chashu()))
    End Sub

    ''' <summary>
    ''' Runs the query loop without progress, stop flag or resume; any error jumps to errhand and
    ''' leaves the remaining rows untouched.
    ''' </summary>
    Function chashu()
        On Error GoTo errhand
        Dim shopurl
        Dim token
        Dim i
        ' token here is the local declared just above, so the login-info request runs on every
        ' call.
        If token = "" Then
            Dim html3
            If InStr(1, subwayurl, "hk") = 0 Then
                html3 = Gethtml("https://subway.simba.taobao.com/bpenv/getLoginUserInfo.htm")
            Else
                html3 = Gethtml("http://subway.simba.tmall.hk/bpenv/getLoginUserInfo.htm")
            End If

            Sleep(500)
            Dim oJSON3 As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(html3)
            token = oJSON3("result")("token").ToString
        End If
        ' Stops one row before the last, while Button1 goes up to RowCount - 1.
        For i = 0 To DataGridView1.RowCount - 2
            Dim keywords = System.Web.HttpUtility.UrlEncode(DataGridView1.Item(1, i).Value.ToString, System.Text.Encoding.UTF8)
            Dim data1 = "&sla=json&isAjaxRequest=true&token=" & token & "&_referer=%2Ftools%2Finsight%2Fqueryresult%3Fkws%3D" & keywords
            ' CheckBox2 asks for the seven days ending yesterday and CheckBox1 for yesterday
            ' alone: on the 10th these are the 3rd to the 9th, or the 9th to the 9th. With neither
            ' checked, shopurl keeps its earlier value.
            If CheckBox2.Checked = True Then
                shopurl = "https://subway.simba.taobao.com/report/getNetworkPerspective.htm?bidwordstr=" & keywords & "&startDate=" & Format(DateAdd(DateInterval.Day, -7, Today), "yyyy-MM-dd") & "&endDate=" & Format(DateAdd(DateInterval.Day, -1, Today), "yyyy-MM-dd") & "&perspectiveType=1"
            End If
            If CheckBox1.Checked = True Then
                shopurl = "https://subway.simba.taobao.com/report/getNetworkPerspective.htm?bidwordstr=" & keywords & "&startDate=" & Format(DateAdd(DateInterval.Day, -1, Today), "yyyy-MM-dd") & "&endDate=" & Format(DateAdd(DateInterval.Day, -1, Today), "yyyy-MM-dd") & "&perspectiveType=1"
            End If


            Dim html2 = Gethtml_refer(shopurl, "https://subway.simba.taobao.com/", data1)

            Sleep(1500)
            Dim oJSON2 As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(html2)
            Dim p, p2, pp
            Dim ctr_add, cvr_add, p3, cost
            ' An empty result writes nothing to the row; these zeros are not copied into the grid.
            If oJSON2("result").Count < 1 Then
                p = 0
                ctr_add = 0
                cvr_add = 0
                cost = 0
                p3 = 0
            Else
                p = CInt(oJSON2("result")(0)("impression").ToString)
                ' ctr and cvr arrive scaled by 10000. For example, 523 / 10000 = 0.0523, kept as a
                ' number as Button1_Click keeps it, so the export writes a numeric cell.
                ctr_add = CInt(oJSON2("result")(0)("ctr").ToString) / 10000
                cvr_add = CInt(oJSON2("result")(0)("cvr").ToString) / 10000
                ' avgPrice arrives in hundredths, so 250 becomes 2.5.
                cost = CInt(oJSON2("result")(0)("avgPrice").ToString) / 100
                p3 = CInt(oJSON2("result")(0)("competition").ToString)


                ' Both branches set p2 to p, so column 5 always gets the impression count.
                If oJSON2("result").Count = 2 Then
                    p2 = p
                Else
                    p2 = p
                    pp = 0
                End If
                DataGridView1.Item(5, i).Value = p2
                DataGridView1.Item(6, i).Value = ctr_add
                DataGridView1.Item(7, i).Value = cvr_add
                DataGridView1.Item(8, i).Value = cost
                DataGridView1.Item(9, i).Value = p3

            End If

        Next
errhand:
    End Function


    ''' <summary>
    ''' Resumable query loop: it starts at rowsc, moves the progress bar, checks flag each row, and
    ''' when a response lacks the text result it saves the row index and jumps to reload, so the
    ''' next click continues from that row after a new login.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        On Error GoTo errhand
        Dim p, ctr, cvr, cost, competition
        Dim p2
        Dim token
        Dim i

        ProgressBar1.Visible = True
        Dim shopurl
        Dim html3
        Dim html2
        ' token is a local here as well, so every click fetches a fresh one.
        If token = "" Then
            If InStr(1, subwayurl.ToString, "hk") = 0 Then
                html3 = Gethtml("https://subway.simba.taobao.com/bpenv/getLoginUserInfo.htm")
            Else
            End If

            Sleep(500)

            Dim oJSON3 As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(html3)
            token = oJSON3("result")("token").ToString
        End If
        ' Maximum is RowCount - 1 because the loop index reaches that value and is assigned to
        ' Value.
        ProgressBar1.Maximum = DataGridView1.RowCount - 1

        ' rowsc is shared with Button2 and Load, both of which reset it to 0.
        For i = rowsc To DataGridView1.RowCount - 1
            ProgressBar1.Value = i
            Application.DoEvents()
            ' Button6 sets flag and its click runs during the DoEvents above; clearing it here
            ' keeps the next run from stopping at once. This exit leaves rowsc unchanged.
            If flag = True Then
                flag = False
                Exit Sub
            End If
            Dim keywords = System.Web.HttpUtility.UrlEncode(DataGridView1.Item(1, i).Value.ToString, System.Text.Encoding.UTF8)
            Dim data1 = "&sla=json&isAjaxRequest=true&token=" & token & "&_referer=%2Ftools%2Finsight%2Fqueryresult%3Fkws%3D" & keywords
            ' Any subwayurl containing hk ends the run with a message at the first row processed.
            If InStr(1, subwayurl.ToString, "hk") = 0 Then
                If CheckBox2.Checked = True Then
                    shopurl = "https://subway.simba.taobao.com/report/getNetworkPerspective.htm?bidwordstr=" & keywords & "&startDate=" & Format(DateAdd(DateInterval.Day, -7, Today), "yyyy-MM-dd") & "&endDate=" & Format(DateAdd(DateInterval.Day, -1, Today), "yyyy-MM-dd") & "&perspectiveType=1"
                End If
                If CheckBox1.Checked = True Then
                    shopurl = "https://subway.simba.taobao.com/report/getNetworkPerspective.htm?bidwordstr=" & keywords & "&startDate=" & Format(DateAdd(DateInterval.Day, -1, Today), "yyyy-MM-dd") & "&endDate=" & Format(DateAdd(DateInterval.Day, -1, Today), "yyyy-MM-dd") & "&perspectiveType=1"
                End If
                html2 = Gethtml_refer(shopurl, "https://subway.simba.taobao.com/", data1)
            Else
                MsgBox("暂不支持国际店")
                Exit Sub
            End If

            ' Checked before parsing so that a response without a result is sent to the login form
            ' instead of failing in the JSON parse.
            If InStr(1, html2, "result") = 0 Then
                rowsc = i
                GoTo reload
            End If
            Sleep(500)
            Dim oJSON2 As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(html2)
            If oJSON2("result").Count < 1 Then
                p = 0
                ctr = 0
                cvr = 0
                cost = 0
                competition = 0
            Else
                p = CInt(oJSON2("result")(0)("impression").ToString)
                ctr = CInt(oJSON2("result")(0)("ctr").ToString) / 10000
                cvr = CInt(oJSON2("result")(0)("cvr").ToString) / 10000
                cost = CInt(oJSON2("result")(0)("avgPrice").ToString) / 100
                competition = CInt(oJSON2("result")(0)("competition").ToString)

                p2 = p
                DataGridView1.Item(5, i).Value = p2
                DataGridView1.Item(6, i).Value = ctr
                DataGridView1.Item(7, i).Value = cvr
                DataGridView1.Item(8, i).Value = cost
                DataGridView1.Item(9, i).Value = competition

            End If

        Next
        ' A finished run starts the next one at the first row again.
        rowsc = 0
        MsgBox("已完成")
' The normal finish and every error land here to hide the progress bar; Exit Sub keeps them from
' falling into reload.
errhand:
        ProgressBar1.Visible = False
        Exit Sub
' Reached only through GoTo; it reopens the login form on the subway page and leaves rowsc at the
' row that failed.
reload:
        淘宝查数登录.WebBrowser1.Navigate("https://subway.simba.taobao.com/")
        淘宝查数登录.Show()
    End Sub

    ''' <summary>
    ''' Draws 1-based row numbers in the row header, which is column -1: the cell is painted
    ''' normally, the number is right-aligned inside bounds shrunk 2 pixels per side, and Handled
    ''' stops the default painting. The column header row, RowIndex -1, is left alone.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)

            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, e.CellStyle.Font, _
                indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        淘宝查数登录.WebBrowser1.Navigate("https://subway.simba.taobao.com/")
        淘宝查数登录.Show()
    End Sub
    ''' <summary>
    ''' This handler and the next keep at most one range box checked; unchecking one does not check
    ''' the other, so both can be clear.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            CheckBox2.Checked = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            CheckBox1.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Opens the login form as soon as this form appears and selects the one-day range by default.
    ''' </summary>
    Private Sub 淘宝查数_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        淘宝查数登录.WebBrowser1.Navigate("https://subway.simba.taobao.com/")
        淘宝查数登录.Show()
        CheckBox1.Checked = True
    End Sub

    ''' <summary>
    ''' flag carries Button6's stop request and rowsc the row where Button1 starts.
    ''' </summary>
    Dim flag
    Dim rowsc = 0
    Dim runThread As System.Threading.Thread

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Only sets the flag; Button1 notices it at the start of its next row.
        flag = True
        ProgressBar1.Visible = False
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.Control = True And e.KeyCode = Keys.A Then
            TextBox1.SelectAll()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DataGridView1.Rows.Clear()
        ' Clearing the rows also resets the resume index so the next run starts at the first row.
        rowsc = 0
    End Sub

    Private Sub 淘宝查数_Load(sender As Object, e As EventArgs) Handles Me.Load
        rowsc = 0

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Any failure, such as a locked file, ends silently at errhand.
        On Error GoTo errhand
        '导出
        Dim dialog As SaveFileDialog = New SaveFileDialog()
        dialog.Filter = "Excel Files|*.xlsx"
        If dialog.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Dim file As String = dialog.FileName

        Dim workbook As NPOI.XSSF.UserModel.XSSFWorkbook = New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim sheet As NPOI.SS.UserModel.ISheet = workbook.CreateSheet("data")

        Dim headerRow As NPOI.SS.UserModel.IRow = sheet.CreateRow(0)

        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            Dim cell As NPOI.SS.UserModel.ICell = headerRow.CreateCell(i)
            cell.SetCellValue(DataGridView1.Columns(i).HeaderText)
        Next

        ' Each grid row k becomes sheet row k + 1, under the header row.
        For k As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim row As NPOI.SS.UserModel.IRow = sheet.CreateRow(k + 1)
            For j As Integer = 0 To DataGridView1.Columns.Count - 1
                ' Empty grid cells create no sheet cell, so a sheet row can have gaps.
                If DataGridView1.Item(j, k).Value = Nothing Then Continue For
                If DataGridView1.Item(j, k).Value.ToString = "" Then Continue For
                Dim cell As NPOI.SS.UserModel.ICell = row.CreateCell(j)
                ' Columns 0 to 3 are written as text and later columns as numbers through CDbl, so
                ' a non-numeric value there ends the export through errhand.
                If j >= 4 Then
                    cell.SetCellValue(CDbl(DataGridView1.Item(j, k).Value.ToString))
                Else
                    cell.SetCellValue(DataGridView1.Item(j, k).Value.ToString)
                End If
            Next
        Next

        Dim fs = System.IO.File.Create(file)
        ' Write sends the workbook to the stream from File.Create.
        workbook.Write(fs)
        MsgBox("导出成功")
errhand:
    End Sub

End Class
