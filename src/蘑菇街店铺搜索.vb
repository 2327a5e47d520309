' Searches one shop's product list through a public JSONP endpoint and exports the results to an
' Excel file. The search click builds the shop id from the text box, fetches page 1, and reads the
' total count. It then fetches each further page of 60 items and appends one grid row per item.
' The export click writes the grid's headers and rows into a new .xlsx workbook. Both export and
' clear are enabled only once a search has run.
Imports System.Web.HttpUtility
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports System.IO

Public Class 蘑菇街店铺搜索
    ''' <summary>
    ''' Makes a synchronous GET (the False argument) through the COM XMLHTTP object; any error jumps
    ''' to L0, so the function returns Nothing instead of raising.
    ''' </summary>
    Function Gethtml(url As String) As String
        On Error GoTo L0
        Dim http As Object
        http = CreateObject("Msxml2.XMLHTTP")
        http.Open("GET", url, False)
        http.send()
        Gethtml = http.responseText
        http = Nothing
L0:
    End Function
    ''' <summary>
    ''' Waits Interval milliseconds while pumping window messages so the form stays responsive; 1000
    ''' gives 1000 * 10000 = 10,000,000 ticks of 100 ns, which is one second.
    ''' </summary>
    Shared Sub Sleep(ByVal Interval As Object)
        Dim Deadline As Date = Now
        Dim TimeoutTicks As Long = Interval * 10000
        Do While Now.Ticks - Deadline.Ticks < TimeoutTicks
            Application.DoEvents()
        Loop
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Any failed request or parse continues with the next statement; the failure is told at
        ' the end.
        On Error Resume Next
        Dim i As Integer
        Dim bt

        ' Takes the six characters right after the first "m/", e.g. "x.com/abc123?y" gives
        ' "abc123"; with no "m/", InStr returns 0 and reading starts at the second character.
        bt = Mid(TextBox1.Text, (InStr(1, TextBox1.Text, "m/") + 2), 6)

        Dim url1
        url1 = "http://shopapi.mogujie.com/jsonp/goodsAll/1?callback=&data=%7B%22shopId%22%3A%22" & bt & "%22%2C%22shopType%22%3A%22mgjpc%22%2C%22page%22%3A1%2C%22sort%22%3A%22%22%2C%22pageSize%22%3A60%2C%22pageType%22%3A%22category%22%2C%22categoryId%22%3A%22%22%7D&_=1505141484430"
        Dim t
        t = Gethtml(url1)
        ' These two Mids drop one character at each end, so a 10-character response becomes its 8
        ' inner characters for the JSON parser.
        t = Mid(t, 2, Len(t) - 1)
        t = Mid(t, 1, Len(t) - 1)
        Sleep(1000)
        Dim bid, bpagecount
        Dim json As JObject = JsonConvert.DeserializeObject(t)
        ' An empty list gives -1, so the loop adds nothing.
        Dim counts As Integer = json("data")("list").Count - 1
        For i = 0 To counts
            ' Each item fills seven cells in a fixed order, starting with the shop id, so the grid
            ' needs matching columns.
            DataGridView1.Rows.Add(bt, json("data")("list")(i)("title").ToString, json("data")("list")(i)("link").ToString, json("data")("list")(i)("sale").ToString, json("data")("list")(i)("cfav").ToString, json("data")("list")(i)("priceFormat").ToString, json("data")("list")(i)("props").ToString)
        Next
        '分页

        bid = CInt(json("data")("total").ToString)
        ' Pages hold 60 items, so a total of 125 gives Ceiling(2.08) = 3; page 1 is already
        ' loaded, so pages 2 and 3 follow, and a total of 60 or less fetches nothing more.
        bpagecount = CInt(Math.Ceiling(bid / 60))
        For p = 2 To bpagecount    '总页数

            ' Same request as page 1, but with the page number put into the encoded data.
            url1 = "http://shopapi.mogujie.com/jsonp/goodsAll/1?callback=&data=%7B%22shopId%22%3A%22" & bt & "%22%2C%22shopType%22%3A%22mgjpc%22%2C%22page%22%3A" & p & "%2C%22sort%22%3A%22%22%2C%22pageSize%22%3A60%2C%22pageType%22%3A%22category%22%2C%22categoryId%22%3A%22%22%7D&_=1505141484430"
            t = Gethtml(url1)
            t = Mid(t, 2, Len(t) - 1)
            t = Mid(t, 1, Len(t) - 1)
            Sleep(1000)


            ' A page that can't be read adds nothing, not the previous page's rows again.
            json = Nothing
            json = JsonConvert.DeserializeObject(t)
            Dim counts1 As Integer = json("data")("list").Count - 1
            For i1 = 0 To counts1
                DataGridView1.Rows.Add(bt, json("data")("list")(i1)("title").ToString, json("data")("list")(i1)("link").ToString, json("data")("list")(i1)("sale").ToString, json("data")("list")(i1)("cfav").ToString, json("data")("list")(i1)("priceFormat").ToString, json("data")("list")(i1)("props").ToString)
            Next
        Next p
        Button2.Enabled = True
        Button3.Enabled = True
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DataGridView1.Rows.Clear()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim SaveDlg As New SaveFileDialog
        Dim SavePath As String
        SaveDlg.Filter = "Excel Files|*.xlsx"
        ' Cancelling leaves without creating a file.
        If SaveDlg.ShowDialog = DialogResult.Cancel Then Exit Sub
        SavePath = SaveDlg.FileName

        Dim wb As NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sh As NPOI.SS.UserModel.ISheet
        Dim row As NPOI.SS.UserModel.IRow
        Dim cell As NPOI.SS.UserModel.ICell
        Dim i, r As Integer
        wb = New NPOI.XSSF.UserModel.XSSFWorkbook
        sh = wb.CreateSheet("data")
        row = sh.CreateRow(0)
        For i = 0 To DataGridView1.Columns.Count - 1
            cell = row.CreateCell(i)
            cell.SetCellValue(DataGridView1.Columns(i).HeaderText)
        Next

        ' Data rows start at sheet row 1 because row 0 holds the headers.
        For r = 0 To DataGridView1.Rows.Count - 1
            row = sh.CreateRow(r + 1)
            For c = 0 To DataGridView1.Columns.Count - 1
                cell = row.CreateCell(c)
                ' A cell with no value raises an error that ends the export at L0.
                cell.SetCellValue(DataGridView1.Item(c, r).Value.ToString)
            Next
        Next

        Dim file As Object = System.IO.File.Create(SavePath)
        wb.Write(file)

        MsgBox("导出成功")
' Reached on both success and error; the message shows only if an error was raised.
L0:
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description)
    End Sub
End Class
