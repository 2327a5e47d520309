' A form that gathers search-completion suggestions for seed words typed one per line in TextBox1
' and lists them in DataGridView1 as seed, suggestion, the label "下拉词" and a level. Button1
' queries every seed, then queries each listed suggestion once more for level-2 rows, drops rows
' with repeated suggestion text, and enables Button2 and Button3. Button2 clears the grid, Button3
' saves it to an xlsx workbook, and Button4 and Button6 keep or remove rows by the lines in
' TextBox1. Most handlers let errors pass through On Error.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web

Public Class 亚马逊挖词
    ''' <summary>
    ''' Numbers each row header from 1: the default parts are painted first, then the number is
    ''' drawn right-aligned inside a 2-pixel inset, and Handled stops the grid from painting over
    ''' it.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim ir As Rectangle = e.CellBounds
            ir.Inflate(-2, -2)

            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, ir, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Sends a blocking GET through a late-bound XMLHTTP COM object and returns the response text;
    ''' any error jumps to the label, leaving the return value Nothing.
    ''' </summary>
    Function Gethtml(ByVal url As String) As String

        On Error GoTo 100

        Dim http

        http = CreateObject("Msxml2.XMLHTTP")

        http.Open("GET", url, False)

        http.send()

        Gethtml = http.responseText

        http = Nothing

100:

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        On Error Resume Next

        Dim tempStr = Split(TextBox1.Text, vbNewLine)
        Dim encode_url, url, html
        For i As Integer = 0 To UBound(tempStr)

            encode_url = HttpUtility.UrlEncode(tempStr(i), System.Text.Encoding.UTF8)
            url = "https://completion.amazon.cn/search/complete?method=completion&q=" & encode_url & "&search-alias=aps&client=amazon-search-ui-mobile&mkt=3240"
            html = Gethtml(url)

            ' A seed whose answer can't be read adds nothing, not the previous seed's words.
            Dim jsData As JArray = Nothing
            ' The answer is read as a JSON array whose element 1 holds the suggestions, so
            ' ["phone",["phone case","phone holder"]] adds two level-1 rows with seed "phone".
            jsData = JsonConvert.DeserializeObject(html)
            If jsData Is Nothing Then Continue For

            For Each szDevice As JToken In jsData(1)
                DataGridView1.Rows.Add(tempStr(i), szDevice.ToString, "下拉词", "1")
            Next
        Next

        ' The upper bound is taken once, so rows added by this loop are not queried again and the
        ' expansion stops at level 2.
        For i As Integer = 0 To DataGridView1.RowCount - 1

            encode_url = HttpUtility.UrlEncode(DataGridView1.Item(1, i).Value.ToString, System.Text.Encoding.UTF8)
            url = "https://completion.amazon.cn/search/complete?method=completion&q=" & encode_url & "&search-alias=aps&client=amazon-search-ui-mobile&mkt=3240"
            html = Gethtml(url)

            Dim jsData2 As JArray = Nothing
            jsData2 = JsonConvert.DeserializeObject(html)
            If jsData2 Is Nothing Then Continue For
            For Each szDevice As JToken In jsData2(1)
                DataGridView1.Rows.Add(DataGridView1.Item(1, i).Value.ToString, szDevice.ToString, "下拉词", "2")
            Next
        Next

        ' Pairwise dedupe on column 1 that keeps the first occurrence: for texts A,B,A,A the row
        ' at index 2 is removed, h steps back so the shifted row is compared, and A,B remain.
        Dim h, j, n
        Dim chong As Integer

        n = DataGridView1.RowCount - 1
        chong = DataGridView1.RowCount - 1
        For j = 0 To n
            For h = j + 1 To n
                ' Removals shrink the grid, so the current count is read again before each
                ' comparison.
                chong = DataGridView1.RowCount - 1
                If h > chong Then Exit For
                If DataGridView1.Item(1, j).Value.ToString = DataGridView1.Item(1, h).Value.ToString Then
                    DataGridView1.Rows.Remove(DataGridView1.Rows(h))
                    h = h - 1
                End If
            Next
        Next

        GroupBox2.Text = "挖词结果:" & DataGridView1.RowCount & "个词"
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description) Else MsgBox("已完成")
        Button3.Enabled = True
        Button2.Enabled = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '清空数据

        DataGridView1.Rows.Clear()
        ' Export and clear stay disabled until Button1 fills the grid again.
        Button3.Enabled = False
        Button2.Enabled = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo 100
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"
        If sfd.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Dim strFileName As String = sfd.FileName
        Dim xlApp As New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim mySheet As NPOI.SS.UserModel.ISheet = xlApp.CreateSheet("data")
        ' Row 0 holds the column header texts, so grid row r goes to sheet row r+1.
        Dim row1 As NPOI.SS.UserModel.IRow = mySheet.CreateRow(0)
        For colIndex As Integer = 0 To DataGridView1.Columns.Count - 1
            Dim cell As NPOI.SS.UserModel.ICell = row1.CreateCell(colIndex)
            cell.SetCellValue(DataGridView1.Columns(colIndex).HeaderText)
        Next
        For rowIndex As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim newRow As NPOI.SS.UserModel.IRow = mySheet.CreateRow(rowIndex + 1)
            For colIndex As Integer = 0 To DataGridView1.Columns.Count - 1

                ' Empty or Nothing values get no sheet cell at all.
                If DataGridView1.Item(colIndex, rowIndex).Value = Nothing Then Continue For
                If DataGridView1.Item(colIndex, rowIndex).Value.ToString = "" Then Continue For

                Dim cell As NPOI.SS.UserModel.ICell = newRow.CreateCell(colIndex)
                cell.SetCellValue(DataGridView1.Item(colIndex, rowIndex).Value.ToString)

            Next
        Next
        ' Any failure before or during the write jumps to the label and skips the success message.
        Dim file = System.IO.File.Create(strFileName)
        xlApp.Write(file)
        MsgBox("导出成功")
100:
    End Sub

    ''' <summary>
    ''' Each line narrows the grid to rows whose suggestion contains it, so lines "red" and "case"
    ''' leave only rows containing both.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error GoTo 100

        Dim chong = 0

        Dim tempStr = Split(TextBox1.Text, vbNewLine)

        Dim row, act

        For i As Integer = 0 To UBound(tempStr)
            row = DataGridView1.Rows.Count - 1
            Dim k
            For k = 0 To row
                act = 0

                chong = DataGridView1.Rows.Count - 1

                If k > chong Then Exit For

                If InStr(1, DataGridView1.Item(1, k).Value.ToString, tempStr(i)) > 0 Then
                    act += 1
                End If

                If act = 0 Then
                    DataGridView1.Rows.Remove(DataGridView1.Rows(k))
                    ' Stepping k back makes the row that moved into position k get tested.
                    k = k - 1
                End If

            Next
        Next
100:
        ' Also reached through the error label, so the count shows what is left after a failure.
        GroupBox2.Text = "筛选后共有" & DataGridView1.RowCount & "个关键词"
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        On Error GoTo 100

        Dim chong = 0

        Dim tempStr = Split(TextBox1.Text, vbNewLine)

        Dim row, act

        ' Rows containing any word are removed. An empty line is no word.
        For i As Integer = 0 To UBound(tempStr)
            If tempStr(i) = "" Then Continue For
            row = DataGridView1.Rows.Count - 1
            Dim k
            For k = 0 To row
                act = 0

                chong = DataGridView1.Rows.Count - 1

                If k > chong Then Exit For

                If InStr(1, DataGridView1.Item(1, k).Value.ToString, tempStr(i)) > 0 Then
                    act += 1
                End If

                ' A match removes the row, and k steps back so the next row, now at k, is checked.
                If act > 0 Then
                    DataGridView1.Rows.Remove(DataGridView1.Rows(k))
                    k = k - 1
                End If

            Next
        Next
100:
        GroupBox2.Text = "过滤后共有" & DataGridView1.RowCount & "个关键词"
    End Sub
End Class
