' Collects keyword ideas from Baidu for seed words typed one per line, fills a grid with them and
' saves the grid as an .xlsx file. For each seed, xialaci reads Baidu's search-suggestion JSON and
' xiangguanci scrapes the related-search links from a result page; both go through Gethtml. Each
' adds level-1 rows (source word, found word, kind, 1) and then queries every row it just added to
' add level-2 rows. The grid is the only shared state: Button2 clears it and disables export and
' clear, and Button1 enables them again when a run ends.
Imports Newtonsoft
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel
Imports System.Text
Imports System.IO

Public Class 百度挖词
    ''' <summary>
    ''' Sends a synchronous GET through the MSXML COM object, so the UI thread waits for each reply,
    ''' and returns the response body as text.
    ''' </summary>
    Function Gethtml(url) As String '获取源码函数

        Dim xmlhttp, returns
        xmlhttp = CreateObject("Msxml2.XMLHTTP")
        xmlhttp.Open("GET", url, False)
        xmlhttp.send()
        returns = xmlhttp.responseText
        Gethtml = returns
        xmlhttp = Nothing
    End Function
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Only row-header cells (column index -1) are redrawn; they show a 1-based row number, so
        ' row index 0 shows "1", right-aligned and inset 2 pixels on every side.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics,
              (e.RowIndex + 1).ToString(),
              e.CellStyle.Font, indexRect,
              e.CellStyle.ForeColor,
              TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Any error jumps to the end of the handler, which shows it instead of the done message;
        ' the rows found so far can still be exported.
        On Error GoTo Hello1
        ' An empty box still gives one empty seed, and a trailing line break gives an extra empty
        ' seed.
        Dim texts = Split(TextBox1.Text, vbCrLf)
        ProgressBar1.Visible = True
        ' The maximum is the last index, not the count, so three seeds give a maximum of 2, which
        ' is reached on the last pass.
        ProgressBar1.Maximum = UBound(texts)
        For i As Integer = 0 To UBound(texts)
            If CheckBox1.Checked = True Then
                xialaci(texts(i))
            End If
            If CheckBox2.Checked = True Then

                xiangguanci(texts(i))
            End If
            ProgressBar1.Value = i
        Next
        MsgBox("已完成")
        Button3.Enabled = True
        Button2.Enabled = True
        ProgressBar1.Visible = False
        Exit Sub
Hello1:
        MsgBox("出错：" & Err.Description)
        Button3.Enabled = True
        Button2.Enabled = True
        ProgressBar1.Visible = False
    End Sub

    Public Function xiangguanci(m)
        Dim c_code = System.Web.HttpUtility.UrlEncode(m, System.Text.Encoding.UTF8)
        Dim url = "https://www.baidu.com/s?wd=" & c_code

        Dim html = Gethtml(url) '获取源码
        Dim check
        Dim l
        ' Only the rows this seed adds are expanded at level 2.
        Dim first As Integer = DataGridView1.RowCount
        ' Scanning starts at the related-search heading. If the heading is absent, InStr returns
        ' 0, and InStr with a start of 0 raises an error that ends the whole run through Button1's
        ' handler.
        check = InStr(1, html, "相关搜索")

        For i As Integer = 1 To 9
            check = InStr(check, html, "a href=")
            ' Adding 2 skips the closing quote and bracket, so for <a href="x">鲜花</a> the link
            ' text starts at 鲜, the end position is at </a>, and the difference is 2.
            check = InStr(check, html, """>") + 2
            l = InStr(check, html, "</a>")
            ' Takes at most nine links and stops at the first text longer than 20 characters,
            ' taken to mean the scan has left the related-search block.
            If (l - check) > 20 Then
                Exit For
            Else
                DataGridView1.Rows.Add(m, Mid(html, check, l - check), "相关词", 1)
            End If
        Next


        ' The count is read once, so level-2 rows added below are not expanded again.
        Dim num As Integer = DataGridView1.RowCount
        For h As Integer = first To num - 1
            ' Column 1 holds the found word, which becomes the next query.
            c_code = System.Web.HttpUtility.UrlEncode(DataGridView1.Item(1, h).Value.ToString, System.Text.Encoding.UTF8)
            url = "https://www.baidu.com/s?wd=" & c_code
            html = Gethtml(url)
            check = InStr(1, html, "相关搜索")
            For i As Integer = 1 To 9
                check = InStr(check, html, "a href=")
                check = InStr(check, html, """>") + 2
                l = InStr(check, html, "</a>")
                If (l - check) > 20 Then
                    Exit For
                Else
                    DataGridView1.Rows.Add(DataGridView1.Item(1, h).Value.ToString, Mid(html, check, l - check), "相关词", 2)
                End If
            Next
        Next

    End Function
    Public Function xialaci(m)
        Dim c_code = System.Web.HttpUtility.UrlEncode(m, System.Text.Encoding.UTF8)
        ' The empty cb parameter makes the reply a JSON object wrapped in parentheses, and the two
        ' Replace calls strip that wrapper. They also remove every "(" inside the suggestion text.
        Dim url = "https://sp0.baidu.com/5a1Fazu8AA54nxGko9WTAnF6hhy/su?wd=" & c_code & "&json=1&p=3&cb="
        Dim html = Gethtml(url) '获取源码

        html = Replace(html, "(", "")
        html = Replace(html, ");", "")

        Dim jsonObj As Json.Linq.JObject = CType(Json.JsonConvert.DeserializeObject(html), Json.Linq.JObject)
        Dim first As Integer = DataGridView1.RowCount
        ' The "s" array holds the suggestions. Three entries add three level-1 rows, and each of
        ' them is then queried once.
        For i As Integer = 0 To jsonObj("s").Count - 1
            DataGridView1.Rows.Add(m, jsonObj("s")(i), "下拉词", 1)
        Next

        Dim num As Integer = DataGridView1.RowCount
        For h As Integer = first To num - 1
            c_code = System.Web.HttpUtility.UrlEncode(DataGridView1.Item(1, h).Value.ToString, System.Text.Encoding.UTF8)
            url = "https://sp0.baidu.com/5a1Fazu8AA54nxGko9WTAnF6hhy/su?wd=" & c_code & "&json=1&p=3&cb="
            html = Gethtml(url) '获取源码
            html = Replace(html, "(", "")
            html = Replace(html, ");", "")
            Dim subJsonObj As Json.Linq.JObject = CType(Json.JsonConvert.DeserializeObject(html), Json.Linq.JObject)
            For i As Integer = 0 To subJsonObj("s").Count - 1
                DataGridView1.Rows.Add(DataGridView1.Item(1, h).Value.ToString, subJsonObj("s")(i), "下拉词", 2)
            Next
        Next


    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DataGridView1.Rows.Clear()
        Button3.Enabled = False
        Button2.Enabled = False
        ProgressBar1.Visible = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo Hello1
        Dim saveFileDialog = New SaveFileDialog()
        saveFileDialog.Filter = "Excel Files|*.xlsx"
        ' Cancel leaves without writing anything.
        If saveFileDialog.ShowDialog() = DialogResult.Cancel Then Return
        Dim filePath = saveFileDialog.FileName
        Dim workbook = New XSSFWorkbook()
        Dim sheet = workbook.CreateSheet("data")

        ' Row 0 holds the column headers, so grid row i goes to sheet row i + 1.
        Dim row = sheet.CreateRow(0)
        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            Dim cell = row.CreateCell(i)
            cell.SetCellValue(DataGridView1.Columns.Item(i).HeaderText)
        Next i
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            row = sheet.CreateRow(i + 1)
            For j As Integer = 0 To DataGridView1.Columns.Count - 1
                ' Cells that are Nothing or empty are never created and stay blank in the file.
                If DataGridView1.Item(j, i).Value = Nothing Then Continue For
                If DataGridView1.Item(j, i).Value.ToString = "" Then Continue For
                Dim cell = row.CreateCell(j)
                cell.SetCellValue(DataGridView1.Item(j, i).Value.ToString)

            Next j
        Next i
        Dim fs = File.Create(filePath)
        workbook.Write(fs)
        MsgBox("导出成功")

' Any error in the export jumps here and the handler ends without a message.
Hello1:

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
    End Sub


End Class
