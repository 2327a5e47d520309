' Collects search suggestions from toutiao.com's related-search endpoint into a grid and exports
' them to Excel. Button1 queries each input line three levels deep and adds a row of parent word,
' kind, depth and suggestion for every result. It then drops repeated words, can add 相关词 rows from
' the content search, and drops repeats again. Gethtml handles every request, and Button3 writes
' the grid to an .xlsx file.
Imports System.Web
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports NPOI.XSSF.UserModel
Imports NPOI.SS.UserModel
Public Class 今日头条挖词

    ''' <summary>
    ''' Only row headers of real rows get this painting: the 1-based row number, right-aligned
    ''' inside a 2-pixel inset. Setting Handled stops the default header painting from drawing over
    ''' it.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The False argument makes the late-bound MSXML GET blocking, so the caller waits for the
    ''' whole body; any failure returns Nothing instead of raising.
    ''' </summary>
    Public Function Gethtml(ByVal url) As String
        Try
            Dim whr
            whr = CreateObject("Msxml2.XMLHTTP")
            whr.Open("GET", url, False)
            whr.send()
            Gethtml = whr.responseText
            whr = Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any error skips just the failing statement, and the run carries on; a word whose answer
        ' can't be read adds nothing.
        On Error Resume Next
        Dim keywords = Split(TextBox1.Text, vbCrLf)
        Dim temp As String
        Dim sjcj
        Dim i, k1, k2, s, a, sjcj12

        For i = 0 To UBound(keywords)
            temp = System.Web.HttpUtility.UrlEncode(keywords(i), System.Text.Encoding.UTF8)
            Dim xlcUrl = "http://www.toutiao.com/search/related/?keyword=" & temp
            Dim returnvalue = Gethtml(xlcUrl)
            Dim jo1 As JObject = Nothing
            ' If the text is Nothing, isn't JSON or isn't an object, this statement fails and is
            ' skipped, so jo1 keeps the Nothing set above and the word is passed over.
            jo1 = JsonConvert.DeserializeObject(returnvalue)
            If jo1 Is Nothing Then Continue For
            ' Each suggestion becomes a depth-1 row and is queried in turn. The same pattern goes
            ' down to depth 3, whose words are recorded but not queried. Each Continue For moves
            ' on to the next item of the enclosing loop.
            For k1 = 0 To jo1("data").Count - 1
                Application.DoEvents()
                DataGridView1.Rows.Add(keywords(i), "下拉词", 1, jo1("data")(k1).ToString)
                temp = System.Web.HttpUtility.UrlEncode(jo1("data")(k1).ToString, System.Text.Encoding.UTF8)
                xlcUrl = "http://www.toutiao.com/search/related/?keyword=" & temp
                returnvalue = Gethtml(xlcUrl)
                Dim jo2 As JObject = Nothing
                jo2 = JsonConvert.DeserializeObject(returnvalue)
                If jo2 Is Nothing Then Continue For
                For k2 = 0 To jo2("data").Count - 1
                    DataGridView1.Rows.Add(jo1("data")(k1).ToString, "下拉词", 2, jo2("data")(k2).ToString)
                    temp = System.Web.HttpUtility.UrlEncode(jo2("data")(k2).ToString, System.Text.Encoding.UTF8)
                    xlcUrl = "http://www.toutiao.com/search/related/?keyword=" & temp
                    returnvalue = Gethtml(xlcUrl)
                    Dim jo3 As JObject = Nothing
                    jo3 = JsonConvert.DeserializeObject(returnvalue)
                    If jo3 Is Nothing Then Continue For
                    For k3 As Integer = 0 To jo3("data").Count - 1
                        DataGridView1.Rows.Add(jo2("data")(k2).ToString, "下拉词", 3, jo3("data")(k3).ToString)
                    Next
                Next
            Next
        Next

        ' Keeps the first row for each word in column 3 and removes later copies. The For bound is
        ' read only once, so the a > sjcj check ends the scan as rows are removed. Stepping a back
        ' rechecks the row that moved into the removed slot. Example: with words A,B,A,A, sjcj is
        ' 3; a=2 is removed, leaving sjcj 2, then a=2 is checked again and the last A goes too,
        ' leaving A,B.
        sjcj = DataGridView1.RowCount - 1
        For s = 0 To sjcj
            For a = s + 1 To sjcj
                If a > sjcj Then
                    Exit For
                End If
                If DataGridView1.Item(3, s).Value = DataGridView1.Item(3, a).Value Then
                    DataGridView1.Rows.RemoveAt(a)
                    sjcj = sjcj - 1
                    a = a - 1
                End If
            Next
        Next
        If CheckBox1.Checked = True Then
            ' sjcj is read before rows are added, so only the rows that survived deduplication are
            ' queried, not the rows this loop appends.
            sjcj = DataGridView1.RowCount - 1
            For i = 0 To sjcj
                temp = System.Web.HttpUtility.UrlEncode(DataGridView1.Item(3, i).Value, System.Text.Encoding.UTF8)
                Dim xlcUrl = "http://www.toutiao.com/search_content/?offset=0&format=json&keyword=" & temp & "&autoload=true&count=20&cur_tab=1"
                Dim returnvalue = Gethtml(xlcUrl)
                Application.DoEvents()
                Dim jo1 As JObject = Nothing
                jo1 = JsonConvert.DeserializeObject(returnvalue)
                If jo1 Is Nothing Then Continue For
                ' Takes the first data entry with exactly two children as the block that holds
                ' queries; Exit For leaves k2 at that index for the loop below.
                For k2 = 0 To jo1("data").Count - 1
                    If jo1("data")(k2).count = 2 Then
                        sjcj12 = k2
                        Exit For
                    End If
                Next

                For k1 = 0 To jo1("data")(k2)("queries").count - 1
                    DataGridView1.Rows.Add(DataGridView1.Item(3, i).Value, "相关词", 1, jo1("data")(k2)("queries")(k1)("text").ToString)
                Next
            Next
        End If

        ' This second pass also removes 相关词 rows whose word already appears in an earlier row.
        sjcj = DataGridView1.RowCount - 1
        For s = 0 To sjcj
            For a = s + 1 To sjcj
                If a > sjcj Then
                    Exit For
                End If
                If DataGridView1.Item(3, s).Value = DataGridView1.Item(3, a).Value Then
                    DataGridView1.Rows.RemoveAt(a)
                    sjcj = sjcj - 1
                    a = a - 1
                End If
            Next
        Next
        MsgBox("已完成！")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DataGridView1.Rows.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Any error jumps to the end, which shows it.
        On Error GoTo 1
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"

        If sfd.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        Dim pname As String
        pname = sfd.FileName

        Dim workbook As New XSSFWorkbook()
        Dim sheet As ISheet = workbook.CreateSheet("data")
        Dim j As Integer
        ' Row 0 holds the column headers and grid row i goes to sheet row i + 1; every value is
        ' written as text.
        Dim row As IRow = sheet.CreateRow(0)
        For k = 0 To DataGridView1.Columns.Count - 1
            Dim cell As ICell = row.CreateCell(k)
            cell.SetCellValue(DataGridView1.Columns(k).HeaderText)
        Next
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            row = sheet.CreateRow(i + 1)
            For j = 0 To DataGridView1.Columns.Count - 1
                Dim cell As ICell = row.CreateCell(j)
                ' A cell whose Value is Nothing makes ToString fail, which jumps to label 1 before
                ' any file is created.
                cell.SetCellValue(DataGridView1.Item(j, i).Value.ToString())
            Next
        Next
        Dim file As Object = System.IO.File.Create(pname)
        workbook.Write(file)
        MsgBox("导出成功")
1:
        ' Success also reaches this line, but Err.Number is then 0, so a message shows only after
        ' a failure.
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description)
    End Sub
End Class
