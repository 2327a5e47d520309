' Collects product reviews from a Taobao rating endpoint and lists them in DataGridView1, then
' exports the grid to an .xlsx file with NPOI. Every request goes through the WebBrowser on form
' 评价登录, which also supplies sellerId. Button1 takes the product id from the URL in TextBox1 and
' loads that page in the shared browser. zhixing then reads page 1 to learn the total and walks
' the remaining pages. The fields id, page and rowsc carry state between these calls, and rowsc
' also lets a failed run resume at the page that failed.
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports Newtonsoft.Json

Public Class 单品评价
    ''' <summary>
    ''' Busy-waits while pumping UI messages, so the form stays responsive. Interval is in
    ''' milliseconds, and 1 ms is 10,000 ticks, so 3000 becomes 30,000,000 ticks.
    ''' </summary>
    Public Shared Sub Sleep(ByVal Interval)
        Dim StartTime As Date = DateTime.Now
        Dim Ticks As Long = Interval * 10000
        Do While DateTime.Now.Ticks - StartTime.Ticks < Ticks
            Application.DoEvents()
        Loop
    End Sub
    ''' <summary>
    ''' Navigates the shared browser, so its cookies and session apply, and pumps messages until
    ''' loading completes. It then decodes the raw document stream as GBK rather than relying on the
    ''' browser's own decoding.
    ''' </summary>
    Public Function GetUCIE(ByVal url) As String
        Dim s As String
        With 评价登录.WebBrowser1
            .Navigate(url)
            Do While .ReadyState <> WebBrowserReadyState.Complete : Application.DoEvents() : Loop
            Dim oStream As IO.Stream = .DocumentStream
            s = New IO.StreamReader(oStream, System.Text.Encoding.GetEncoding("GBK")).ReadToEnd
            oStream.Close()
        End With
        Return s
    End Function
    ''' <summary>
    ''' Works like GetUCIE but returns DocumentText, as decoded by the browser itself.
    ''' </summary>
    Public Function GetIE(ByVal url) As String
        Dim s As String
        With 评价登录.WebBrowser1
            .Navigate(url)
            Do While .ReadyState <> WebBrowserReadyState.Complete : Application.DoEvents() : Loop
            s = .DocumentText
        End With
        Return s
    End Function
    ''' <summary>
    ''' Sends a synchronous GET over XMLHTTP, outside the browser session. Any error jumps to the
    ''' end label, so the function returns Nothing.
    ''' </summary>
    Public Function Gethtml(ByVal url) As String
        On Error GoTo 200
        Dim objHttp As Object
        objHttp = CreateObject("Msxml2.XMLHTTP")
        objHttp.Open("GET", url, False)
        objHttp.setRequestHeader("user-agent", "Mozilla/5.0 (Windows NT 10.0; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/50.0.2661.102 UBrowser/5.7.16400.12 Safari/537.36")
        objHttp.send()
        Gethtml = objHttp.responseText()
        objHttp = Nothing
200:
    End Function


    ''' <summary>
    ''' Paints the default row header, then draws a 1-based row number right-aligned and inset 2 px.
    ''' Setting Handled stops the default painting from covering the number.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rowIndex As System.Drawing.Rectangle = e.CellBounds
            rowIndex.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, e.CellStyle.Font, rowIndex, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Holds the product id parsed by Button1 and used in every rate URL.
    ''' </summary>
    Public id
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        On Error GoTo ERR
        DataGridView1.Rows.Clear()
        Dim url = TextBox1.Text
        ' Searches for "&" starting at the position of "id=". If the URL has no "id=", InStr is
        ' called with start 0 and raises an error, which jumps to ERR. For "a?id=42" (length 7,
        ' "id=" at 3), no "&" follows, so Mid(url, 6, 7-5) gives "42".
        If InStr(InStr(1, url, "id=", CompareMethod.Binary), url, "&", CompareMethod.Binary) = 0 Then
            id = Mid(url, InStr(1, url, "id=", CompareMethod.Binary) + 3, Len(url) - (InStr(1, url, "id=", CompareMethod.Binary) + 2))
        Else
            id = Mid(url, InStr(1, url, "id=", CompareMethod.Binary) + 3, InStr(InStr(1, url, "id=", CompareMethod.Binary), url, "&", CompareMethod.Binary) - (InStr(1, url, "id=", CompareMethod.Binary) + 3))
        End If
        评价登录.Show()
        Dim s = GetUCIE(url)
        评价登录.Button1.Visible = True
ERR:
    End Sub
    ''' <summary>
    ''' Holds the page to resume from. The value 2 means a fresh run, in which the first block below
    ''' handles page 1.
    ''' </summary>
    Public rowsc = 2
    ''' <summary>
    ''' Holds the total page count, recomputed from each response.
    ''' </summary>
    Public page
    Public Function zhixing()
        On Error GoTo RESTART
        Dim RMD1 As New Random
        Dim newUrl, url, s, nick, rank, sku, content, datetimes, iii
        Dim ss = ""
        url = TextBox1.Text
        newUrl = "https://rate.taobao.com/feedRateList.htm?auctionNumId=" & id & "&userNumId=" & 评价登录.sellerId & "&currentPageNum=1&pageSize=20&rateType=&orderType=sort_weight&attribute=&sku=&hasSku=false&folded=0"
        Dim tol As Integer, json As JObject, item As Integer

        ' A resumed run skips page 1 and re-enters the page loop at rowsc.
        If rowsc <> 2 Then GoTo rowsc
        s = GetUCIE(newUrl)
        Sleep(RMD1.Next(3, 5) * 1000)
        ' Removing every "(" and ")" strips the wrapper around the JSON body, and it also removes
        ' parentheses inside review text.
        s = Replace(s, "(", "")
        s = Replace(s, ")", "")
        json = JsonConvert.DeserializeObject(s)
        ' Pages hold 20 reviews each, so for example a total of 45 gives Ceiling(2.25) = 3 pages.
        page = Math.Ceiling(CInt(json("total").ToString) / 20)
        ProgressBar1.Visible = True
        ' A product with no reviews has no pages, but the bar still shows page 1.
        ProgressBar1.Maximum = Math.Max(page, 1)
        ProgressBar1.Value = 1
        ' An empty comments array gives tol = -1, so no rows are added.
        tol = json("comments").Count - 1
        For j As Integer = 0 To tol
            nick = json("comments")(j)("user")("nick")
            rank = json("comments")(j)("user")("rank")
            sku = Replace(json("comments")(j)("auction")("sku").ToString, "&nbsp", " ")
            datetimes = json("comments")(j)("date")
            content = json("comments")(j)("content")
            ' Follow-up review texts are joined with no separator into the last column.
            If json("comments")(j)("appendList").Count > 0 Then
                ss = ""
                item = json("comments")(j)("appendList").Count - 1
                For o As Integer = 0 To item
                    ss = ss & json("comments")(j)("appendList")(o)("content").ToString
                Next
            Else
                ss = ""
            End If
            ' The export relies on this column order: column 1 (rank) is written as an integer and
            ' column 3 (date) is reformatted.
            DataGridView1.Rows.Add(nick, rank, sku, datetimes, content, ss)
        Next
rowsc:
        ' VB evaluates the For bound once, so reassigning page inside the loop does not change how
        ' many pages this run fetches.
        For iii = rowsc To page
            ProgressBar1.Value = iii
            newUrl = "https://rate.taobao.com/feedRateList.htm?auctionNumId=" & id & "&userNumId=" & 评价登录.sellerId & "&currentPageNum=" & iii & "&pageSize=20&rateType=&orderType=sort_weight&attribute=&sku=&hasSku=false&folded=0"
            s = GetUCIE(newUrl)
            ' Random.Next excludes its upper bound, so the wait here is 8 to 14 whole seconds; the
            ' wait after page 1 is 3 or 4 seconds.
            Sleep(RMD1.Next(8, 15) * 1000)
            s = Replace(s, "(", "")
            s = Replace(s, ")", "")
            json = JsonConvert.DeserializeObject(s)
            page = Math.Ceiling(CInt(json("total").ToString) / 20)
            tol = json("comments").Count - 1
            For j As Integer = 0 To tol
                nick = json("comments")(j)("user")("nick")
                rank = json("comments")(j)("user")("rank")
                sku = Replace(json("comments")(j)("auction")("sku").ToString, "&nbsp", " ")
                datetimes = json("comments")(j)("date")
                content = json("comments")(j)("content")
                If json("comments")(j)("appendList").Count > 0 Then
                    ss = ""
                    item = json("comments")(j)("appendList").Count - 1
                    For o As Integer = 0 To item
                        ss = ss & json("comments")(j)("appendList")(o)("content").ToString
                    Next
                Else
                    ss = ""
                End If
                DataGridView1.Rows.Add(nick, rank, sku, datetimes, content, ss)
            Next
        Next
        MsgBox("已完成")
        ' Resets the resume point so the next call starts from page 1.
        rowsc = 2
        ProgressBar1.Visible = False
        Exit Function
RESTART:
        ' The page that failed becomes the resume point, and the next call starts again from this
        ' page; a failure before the page loop leaves page 1 to be fetched again.
        If iii IsNot Nothing Then rowsc = iii
        评价登录.WebBrowser1.Navigate(url)
        评价登录.Show()
        评价登录.Button2.Visible = True
    End Function
    ''' <summary>
    ''' Writes a header row from HeaderText, then each grid row at sheet row i+1. Cells that are
    ''' Nothing or empty are left out. Any error, including a failed CDate or CInt conversion, jumps
    ''' to 444 without a message.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        On Error GoTo 444
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"
        If sfd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Dim xls As String = sfd.FileName
        Dim xssfworkbook As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim ws As NPOI.SS.UserModel.ISheet = xssfworkbook.CreateSheet("data")
        Dim wr As NPOI.SS.UserModel.IRow = ws.CreateRow(0)
        Dim c As NPOI.SS.UserModel.ICell
        Dim j As Integer
        For j = 0 To DataGridView1.Columns.Count - 1
            c = wr.CreateCell(j)
            c.SetCellValue(DataGridView1.Columns(j).HeaderText)
        Next
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            wr = ws.CreateRow(i + 1)
            For j = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1(j, i).Value = Nothing Then
                    Continue For
                End If
                If DataGridView1(j, i).Value.ToString = "" Then
                    Continue For
                End If
                c = wr.CreateCell(j)
                If j = 3 Then
                    ' Converts the date text with CDate and stores it as a formatted string, not
                    ' as an Excel date value.
                    c.SetCellValue(Format(CDate(DataGridView1(j, i).Value.ToString), "yyyy/MM/dd H:mm:ss"))
                Else
                    If j = 1 Then
                        c.SetCellValue(CInt(DataGridView1(j, i).Value.ToString))
                    Else
                        c.SetCellValue(DataGridView1(j, i).Value.ToString)
                    End If

                End If
            Next
        Next
        Dim fs As Object
        fs = File.Create(xls)
        xssfworkbook.Write(fs)
        MsgBox("导出成功")
444:
    End Sub
    ''' <summary>
    ''' Opens the login page in the shared browser as soon as this form is shown, so the session
    ''' exists before any review request is made.
    ''' </summary>
    Private Sub 单品评价_shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        评价登录.WebBrowser1.Navigate("https://login.taobao.com/member/login.jhtml?")
        评价登录.Show()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub
End Class
