' Fetches keyword search results page by page from a JSON search endpoint, fills a grid with one
' row per result, and can export the grid to an .xlsx workbook. Button1_Click builds each page
' URL, fetches it through Gethtml and parses the returned data array into grid rows. Button2_Click
' empties the grid, and Button3_Click writes the grid's headers and cells to a workbook. The
' page-count combo box gets a default selection on load, and the grid draws its own row numbers in
' the row headers.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Web

Public Class 今日头条搜索
    ''' <summary>
    ''' Sends a synchronous GET through an MSXML COM object and returns the response text; any
    ''' exception is swallowed, so the caller then receives Nothing.
    ''' </summary>
    Public Function Gethtml(url) As String
        Try
            Dim html As String
            Dim objhttp
            objhttp = CreateObject("Msxml2.XMLHTTP")
            objhttp.Open("GET", url, False)
            objhttp.send()
            html = objhttp.responseText
            Gethtml = html
            objhttp = Nothing
        Catch ex As Exception
        End Try
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        ' The keyword is URL-encoded as UTF-8 so that non-ASCII text survives in the query string.
        Dim s As Object = System.Web.HttpUtility.UrlEncode(TextBox1.Text, System.Text.Encoding.UTF8)
        Dim d
        ' Maps the combo box index to a page count of 20 results each, e.g. index 4 gives 20
        ' pages, so at most 400 results.
        Select Case ComboBox3.SelectedIndex
            Case 0
                d = 1
            Case 1
                d = 3
            Case 2
                d = 5
            Case 3
                d = 10
            Case 4
                d = 20
            Case 5
                d = 30
            Case 6
                d = 40
            Case 7
                d = 50
            Case 8
                d = 60
            Case 9
                d = 70
            Case 10
                d = 80
            Case 11
                d = 90
            Case 12
                d = 100
        End Select

        Dim l, i
        Dim a
        Dim html
        Dim url
        Dim jsonObj As JObject
        Dim x
        ' x numbers the rows across all pages, starting at 1.
        x = 1
        For a = 0 To d - 1
            ' The offset advances by 20 per page to match count=20, e.g. the third page (a = 2)
            ' requests offset 40.
            i = a * 20
            url = "http://www.toutiao.com/search_content/?offset=" & i & "&format=json&keyword=" & s & "&autoload=true&count=20&cur_tab=1"
            html = Gethtml(url)
            ' Lets the form repaint and respond between blocking requests.
            Application.DoEvents()
            ' A page that can't be read adds nothing, not the previous page's rows again.
            jsonObj = Nothing
            jsonObj = JsonConvert.DeserializeObject(html)
            For l = 0 To jsonObj("data").Count - 1
                ' Entries with exactly two fields are skipped; only the others are read into the
                ' eight grid columns.
                If jsonObj("data")(l).Count <> 2 Then
                    DataGridView1.Rows.Add(x, jsonObj("data")(l)("media_name").ToString, "www.toutiao.com" & jsonObj("data")(l)("media_url").ToString, jsonObj("data")(l)("title").ToString, jsonObj("data")(l)("url").ToString, jsonObj("data")(l)("tag").ToString, jsonObj("data")(l)("comment_count").ToString, jsonObj("data")(l)("datetime").ToString)
                    x = x + 1
                End If
            Next
        Next
        ' Under On Error Resume Next the loop carries on past failures, so Err here shows whether
        ' any error occurred, and the grid keeps whatever rows were added.
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description) Else MsgBox("已完成！")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DataGridView1.Rows.Clear()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo errH
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"
        If sfd.ShowDialog = DialogResult.Cancel Then Exit Sub
        Dim path As String = sfd.FileName
        Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet As NPOI.SS.UserModel.ISheet = book.CreateSheet("data")
        Dim r As NPOI.SS.UserModel.IRow = sheet.CreateRow(0)
        Dim c As NPOI.SS.UserModel.ICell
        Dim j As Integer
        Dim i As Integer

        ' Sheet row 0 takes the grid's header texts, so grid row j is written to sheet row j + 1.
        For i = 0 To DataGridView1.Columns.Count - 1
            c = r.CreateCell(i)
            c.SetCellValue(DataGridView1.Columns(i).HeaderText)
        Next
        For j = 0 To DataGridView1.Rows.Count - 1
            r = sheet.CreateRow(j + 1)
            For i = 0 To DataGridView1.Columns.Count - 1
                c = r.CreateCell(i)
                ' A cell with no value raises an error here, which jumps to errH before any file
                ' is created.
                c.SetCellValue(DataGridView1.Item(i, j).Value.ToString)
            Next
        Next
        ' File.Create replaces any existing file at the chosen path.
        Dim f As Object = System.IO.File.Create(path)
        book.Write(f)
        MsgBox("导出成功")
' Reached after success as well as on error; the message appears only when Err is set.
errH:
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description)
    End Sub

    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Only the row header cells of data rows are handled. Default painting runs first, then
        ' the 1-based row number is drawn right-aligned inside a 2-pixel inset.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim rect As Rectangle = e.CellBounds
            rect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, _
                e.CellStyle.Font, rect, e.CellStyle.ForeColor, _
                TextFormatFlags.Right)
            ' Marking the event handled stops the grid from painting the cell again over the
            ' number.
            e.Handled = True
        End If
    End Sub

    Private Sub 今日头条搜索_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0 makes a search fetch one page by default.
        ComboBox3.SelectedIndex = 0
    End Sub
End Class
