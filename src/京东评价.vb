' Downloads a product's reviews page by page from the JD comment JSON service, lists them in a
' grid and exports the grid to an .xlsx workbook. Button1 fetches page 0 through Gethtml, reads
' maxPage from it, then loops over the remaining pages, adding one grid row per review and
' advancing the progress bar. Button3 sets the shared flag, which the loop checks after each
' DoEvents to stop early. Button2 writes the grid's header and rows to a sheet with NPOI and
' depends on the column order Button1 uses.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel
Imports System.Environment
Imports System.IO
Imports System.Web
Public Class 京东评价
    ''' <summary>
    ''' Untyped, so it is an Object; Button3 sets it and Button1's page loop reads and resets it.
    ''' </summary>
    Public flag = False
    Public Function Gethtml(url) As String
        ' Any failure, such as a timeout or network error, sends control to EndGet, so callers get
        ' an empty string instead of an exception.
        On Error GoTo EndGet
        ' The late-bound COM object is opened with async set to False, so Send blocks until the
        ' whole response arrives.
        With CreateObject("Msxml2.ServerXMLHTTP")
            ' The four timeouts are in milliseconds (resolve, connect, send, receive); 0 waits as long
            ' as the lookup takes.
            .SetTimeOuts(0, 60000, 30000, 30000)
            .Open("GET", url, False)
            .Send()
            Gethtml = .responseText
        End With
        Exit Function

EndGet:
        Gethtml = ""
    End Function
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        '在行头上显示行号
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' Paints the header cell normally first, then draws the number over it; Handled stops
            ' the grid painting the cell again. Row index 0 shows "1".
            e.[Paint](e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect As Rectangle = e.CellBounds
            ' Shrinks the rectangle by 2 pixels on each side so the right-aligned number keeps
            ' clear of the border.
            indexRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Errors do not stop the handler; the last one stays in Err for the check at the end.
        On Error Resume Next
        DataGridView1.Rows.Clear()
        ProgressBar1.Visible = True
        Dim url = "http://club.jd.com/comment/productPageComments.action?productId=" & TextBox1.Text & "&score=0&sortType=5&page=0&pageSize=10&isShadowSku=0"
        Dim html As String = Gethtml(url)

        Dim json As JObject = JsonConvert.DeserializeObject(html)

        ' A product with no reviews has no pages, but the bar still shows page 1.
        ProgressBar1.Maximum = Math.Max(CInt(json("maxPage").ToString), 1)
        ' Each review becomes a row of product id, review id, score, content and creationTime;
        ' Button2 relies on score being column 2 and time column 4.
        For i As Integer = 0 To json("comments").Count - 1
            DataGridView1.Rows.Add(TextBox1.Text, json("comments")(i)("id").ToString, json("comments")(i)("score").ToString, json("comments")(i)("content").ToString, json("comments")(i)("creationTime").ToString)
        Next
        ' Page 0 counts as step 1, and pages 1 to maxPage-1 add one each, so with maxPage 5 the
        ' bar ends at 5.
        ProgressBar1.Value = 1
        For i = 1 To CInt(json("maxPage").ToString) - 1
            ' Lets pending clicks run during the loop, which is how a Button3 click can set flag.
            Application.DoEvents()
            If flag = True Then
                ' Resets flag so the next run is not stopped at once; leaving here shows no
                ' message.
                flag = False
                Exit Sub
            End If
            url = "http://club.jd.com/comment/productPageComments.action?productId=" & TextBox1.Text & "&score=0&sortType=5&page=" & i & "&pageSize=10&isShadowSku=0"
            html = Gethtml(url)
            ' A page that can't be read leaves json empty, not the previous page's.
            json = Nothing
            json = JsonConvert.DeserializeObject(html)
            For j As Integer = 0 To json("comments").Count - 1
                DataGridView1.Rows.Add(TextBox1.Text, json("comments")(j)("id").ToString, json("comments")(j)("score").ToString, json("comments")(j)("content").ToString, json("comments")(j)("creationTime").ToString)
            Next
            ProgressBar1.Value = ProgressBar1.Value + 1
        Next
        ProgressBar1.Visible = False
        ' A page that failed or could not be read is reported, not passed over.
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description) Else MsgBox("已完成！")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Any failure jumps to label 40 at the end, so an export error ends silently.
        On Error GoTo 40
        Dim sdlg As New SaveFileDialog
        sdlg.Filter = "Excel Files|*.xlsx"
        Dim fn As String
        If sdlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        fn = sdlg.FileName
        Dim workbook As New XSSFWorkbook()
        Dim sheet As ISheet = workbook.CreateSheet("data")
        Dim row As IRow = sheet.CreateRow(0)
        Dim i, j As Integer
        For j = 0 To DataGridView1.Columns.Count - 1
            Dim cell As ICell = row.CreateCell(j)
            cell.SetCellValue(DataGridView1.Columns(j).HeaderText)
        Next
        For k As Integer = 0 To DataGridView1.Rows.Count - 1
            row = sheet.CreateRow(k + 1)
            For i = 0 To DataGridView1.Columns.Count - 1
                ' Empty cells get no sheet cell, leaving gaps in that row.
                If DataGridView1.Item(i, k).Value = Nothing Then
                    Continue For
                Else
                    If DataGridView1.Item(i, k).Value.ToString = "" Then
                        Continue For
                    End If
                End If
                Dim cell1 As ICell = row.CreateCell(i)
                If i = 4 Then
                    ' The review time is parsed with CDate under the current culture and stored as
                    ' yyyy/MM/dd text, dropping the time of day.
                    cell1.SetCellValue(Format(CDate(DataGridView1.Item(i, k).Value.ToString), "yyyy/MM/dd"))
                Else
                    If i = 2 Then
                        ' The score is written as a number, not text, so Excel can sort and sum
                        ' it.
                        cell1.SetCellValue(CInt(DataGridView1.Item(i, k).Value.ToString))
                    Else
                        cell1.SetCellValue(DataGridView1.Item(i, k).Value.ToString)
                    End If

                End If
            Next

        Next
        Dim fileStream As Object
        ' File.Create replaces any existing file at the chosen path.
        fileStream = File.Create(fn)
        workbook.Write(fileStream)
        MsgBox("导出成功")
40:
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Only sets flag; the loop in Button1 stops at its next page, not mid-request.
        flag = True
        ProgressBar1.Visible = False
    End Sub
End Class
