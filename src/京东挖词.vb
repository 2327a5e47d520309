' Builds a keyword list from a search-suggestion service, exports it and filters it. Button1 takes
' each line of TextBox1 and follows suggestions three levels deep, fetching each page through
' Getie and adding one grid row per suggestion, then drops rows whose keyword (column 1) repeats.
' Button4 and Button6 narrow the grid by the TextBox1 lines, Button3 writes the grid to an .xlsx
' file with NPOI, and Button2 clears it. Button2 disables export and clear, and only a finished
' mining run in Button1 turns them back on.
Imports System.IO

Public Class 京东挖词
    ''' <summary>
    ''' Loads the page in the WebBrowser on the 淘宝搜索IE form and returns its text once ReadyState is
    ''' Complete. DoEvents keeps the UI thread pumping while it waits, so other events, including
    ''' button clicks, run during the wait.
    ''' </summary>
    Public Function Getie(url) As String
        With 淘宝搜索IE.WebBrowser1

            .Navigate(url)
            Do Until .ReadyState = WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            Getie = .DocumentText
        End With

    End Function
    ''' <summary>
    ''' Makes a synchronous GET through the MSXML COM object. On any error it jumps to label 1 and
    ''' returns whatever Gethtml holds at that point.
    ''' </summary>
    Public Function Gethtml(url) As String
        On Error GoTo 1
        Dim xmlhttp
        xmlhttp = CreateObject("Msxml2.XMLHTTP")
        xmlhttp.Open("GET", url, False)
        xmlhttp.send()
        Gethtml = xmlhttp.responseText
        xmlhttp = Nothing

        Exit Function
1:
        Return Gethtml
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DataGridView1.Rows.Clear()
        Button3.Enabled = False
        Button2.Enabled = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Any error, including one while writing the file, jumps to the end with no message.
        On Error GoTo 1

        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Excel Files|*.xlsx"

        If sfd.ShowDialog() = DialogResult.Cancel Then '点击对话框上的“取消”按钮
            Exit Sub '结束 

        End If
        Dim xlsFile As String = sfd.FileName


        Dim workbook = New NPOI.XSSF.UserModel.XSSFWorkbook()

        '创建新sheet
        Dim sheet = workbook.CreateSheet("data")

        ' Row 0 holds the grid's column headers, so grid row r is written to sheet row r+1.
        Dim row = sheet.CreateRow(0) '创建第一行对象
        Dim i As Integer
        For i = 0 To DataGridView1.Columns.Count - 1
            Dim headerCell = row.CreateCell(i) '创建第一行的单元格对象
            headerCell.SetCellValue(DataGridView1.Columns(i).HeaderText) '设置第一行的单元格的值为列名称
        Next

        For rowIndex = 0 To DataGridView1.Rows.Count - 1 '行循环开始
            row = sheet.CreateRow(rowIndex + 1) '创建行对象
            For cellIndex = 0 To DataGridView1.Columns.Count - 1 '行内单元格循环开始
                ' Empty cells get no sheet cell at all, which leaves gaps rather than blank
                ' strings.
                If DataGridView1.Item(cellIndex, rowIndex).Value = Nothing Then '单元格为空则忽略
                    Continue For
                End If
                If DataGridView1.Item(cellIndex, rowIndex).Value.ToString() = "" Then
                    Continue For
                End If

                Dim cell = row.CreateCell(cellIndex) '新建一个单元格对象
                cell.SetCellValue(DataGridView1.Item(cellIndex, rowIndex).Value.ToString()) '设置单元格的值
            Next
        Next

        Dim stream = System.IO.File.Create(xlsFile) '写入文件流
        workbook.Write(stream) '开始写入文件
        MsgBox("导出成功")

1:

    End Sub


    ''' <summary>
    ''' Draws 1-based row numbers in the row header. ColumnIndex -1 is the header column, and
    ''' RowIndex &gt;= 0 excludes the column-header row. For example, grid row 0 shows "1".
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting

        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' The default background and borders are painted first, and the number is then drawn
            ' over them, inset 2 px on each side and right-aligned.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            Dim indexRect As Rectangle = e.CellBounds

            indexRect.Inflate(-2, -2)

            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right)

            ' Marks the cell as handled, so the grid does not paint over the number.
            e.Handled = True


        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Failed requests or parse errors skip that statement and continue, so one bad keyword
        ' does not stop the run.
        On Error Resume Next


        ProgressBar1.Visible = True
        GroupBox2.Text = "挖词结果"
        Dim arr, a, b, c, d
        arr = Split(TextBox1.Text, vbCrLf)
        ' Maximum is UBound, so the progress value runs from 0 to UBound. For example, three lines
        ' give the values 0, 1 and 2.
        ProgressBar1.Maximum = UBound(arr)
        Dim bd, bdurl, j1, j2, j3
        For a = 0 To UBound(arr)
            ProgressBar1.Value = a
            bdurl = System.Web.HttpUtility.UrlEncode(arr(a), System.Text.Encoding.UTF8)


            c = "http://so.m.jd.com/ware/searchSuggestion.action?keyword=" & bdurl & "&_format_=json"
            bd = Getie(c)
            ' These replacements unwrap JSON that arrives as escaped strings. Backslashes are
            ' removed, and quotes around [..] and {..} are stripped, so "\"[...]\"" becomes [...]
            ' and can be read as nested JSON.
            bd = Replace(bd, "\", "")
            bd = Replace(bd, """[", "[")
            bd = Replace(bd, "]""", "]")
            bd = Replace(bd, """{", "{")
            bd = Replace(bd, "}""", "}")
            Dim JsonObject As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(bd)
            ' Starts at index 1, so the first entry of each suggestion list is never used.
            For b = 1 To JsonObject("searchTipList").Count - 1
                ' Each row holds the parent keyword, the suggestion, the label 下拉词, its depth and
                ' the entry's tipNumber.
                DataGridView1.Rows.Add(arr(a), JsonObject("searchTipList")(b)("value")("keyword"), "下拉词", "1", JsonObject("searchTipList")(b)("otherAttr")("tipNumber"))

                ' Each level-1 suggestion is queried again for level 2, and each level-2
                ' suggestion for level 3. With 10 entries per list (9 used), one input line costs
                ' 1 + 9 + 81 = 91 requests.
                bdurl = System.Web.HttpUtility.UrlEncode(JsonObject("searchTipList")(b)("value")("keyword"), System.Text.Encoding.UTF8)

                c = "http://so.m.jd.com/ware/searchSuggestion.action?keyword=" & bdurl & "&_format_=json"
                bd = Getie(c)
                bd = Replace(bd, "\", "")
                bd = Replace(bd, """[", "[")
                bd = Replace(bd, "]""", "]")
                bd = Replace(bd, """{", "{")
                bd = Replace(bd, "}""", "}")
                Dim JsonObject2 As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(bd)
                For d = 1 To JsonObject2("searchTipList").Count - 1
                    DataGridView1.Rows.Add(JsonObject("searchTipList")(b)("value")("keyword"), JsonObject2("searchTipList")(d)("value")("keyword"), "下拉词", "2", JsonObject2("searchTipList")(d)("otherAttr")("tipNumber"))

                    bdurl = System.Web.HttpUtility.UrlEncode(JsonObject2("searchTipList")(d)("value")("keyword"), System.Text.Encoding.UTF8)

                    c = "http://so.m.jd.com/ware/searchSuggestion.action?keyword=" & bdurl & "&_format_=json"
                    bd = Getie(c)
                    bd = Replace(bd, "\", "")
                    bd = Replace(bd, """[", "[")
                    bd = Replace(bd, "]""", "]")
                    bd = Replace(bd, """{", "{")
                    bd = Replace(bd, "}""", "}")
                    Dim JsonObject3 As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(bd)
                    For i = 1 To JsonObject3("searchTipList").Count - 1
                        DataGridView1.Rows.Add(JsonObject2("searchTipList")(d)("value")("keyword"), JsonObject3("searchTipList")(i)("value")("keyword"), "下拉词", "3", JsonObject3("searchTipList")(i)("otherAttr")("tipNumber"))
                    Next
                Next
            Next

        Next

        ' Keeps the first row of each keyword in column 1 and removes later rows that match it.
        b = DataGridView1.RowCount - 1
        j2 = DataGridView1.RowCount - 1

        For j1 = 0 To b
            For j3 = j1 + 1 To b
                ' The row count is read again on every pass because removals shrink the grid below
                ' the bound fixed before the loop.
                j2 = DataGridView1.RowCount - 1
                If j3 > j2 Then
                    Exit For
                End If

                If DataGridView1.Item(1, j1).Value.ToString() = DataGridView1.Item(1, j3).Value.ToString() Then
                    DataGridView1.Rows.Remove(DataGridView1.Rows(j3))
                    ' After a removal the next row slides into j3, so j3 steps back to compare
                    ' that row too.
                    j3 = j3 - 1
                End If
            Next
        Next

        GroupBox2.Text = "挖词结果:" & DataGridView1.RowCount & "个词"
        MsgBox("已完成")
        Button3.Enabled = True
        Button2.Enabled = True
        ProgressBar1.Visible = False

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' An error, such as a cell with no value, stops the filtering and goes straight to the
        ' count update.
        On Error GoTo 1
        Dim count1, j1, j2
        Dim a, b, j
        count1 = 0
        a = Split(TextBox1.Text, vbCrLf)
        ' Each line is its own pass that removes rows not containing it, so a row survives only if
        ' it contains every line. A blank line matches every row because InStr returns 1 for an
        ' empty search string.
        For j = 0 To UBound(a)
            b = DataGridView1.Rows.Count - 1
            For j1 = 0 To b
                ' count1 is reset for each row, so it only records whether this row matched.
                count1 = 0
                j2 = DataGridView1.Rows.Count - 1
                If j1 > j2 Then
                    Exit For
                End If
                If InStr(1, DataGridView1.Item(1, j1).Value.ToString(), a(j)) > 0 Then
                    count1 = count1 + 1

                End If
                If count1 = 0 Then
                    DataGridView1.Rows.Remove(DataGridView1.Rows(j1))
                    ' Steps back so the row that moved into j1 is checked too.
                    j1 = j1 - 1
                End If

            Next


        Next
1:
        GroupBox2.Text = "筛选后共有" & DataGridView1.RowCount & "个关键词"

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo 1
        Dim count1, j1, j2
        Dim a, b, j
        count1 = 0
        a = Split(TextBox1.Text, vbCrLf)
        ' Each pass removes rows whose keyword contains that word; a blank line is no word.
        For j = 0 To UBound(a)
            If a(j) = "" Then Continue For
            b = DataGridView1.Rows.Count - 1
            For j1 = 0 To b
                count1 = 0
                j2 = DataGridView1.Rows.Count - 1
                If j1 > j2 Then
                    Exit For
                End If
                If InStr(1, DataGridView1.Item(1, j1).Value.ToString(), a(j)) > 0 Then
                    count1 = count1 + 1

                End If
                ' Here a match removes the row, the opposite of Button4, so a row is dropped if it
                ' contains any non-blank line.
                If count1 > 0 Then
                    DataGridView1.Rows.Remove(DataGridView1.Rows(j1))
                    ' Steps back so the row that shifted up into j1 is not skipped.
                    j1 = j1 - 1
                End If

            Next

        Next
1:
        GroupBox2.Text = "过滤后共有" & DataGridView1.RowCount & "个关键词"

    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        '按下Ctrl+A键时全选文本框的所有内容。
        If e.Control = True And e.KeyCode = Keys.A Then
            TextBox1.SelectAll()
        End If
    End Sub
End Class
