''' <summary>
''' Exports the contents of this form's grids to .xlsx files using NPOI, clears those grids, and
''' opens other pages. Button2 writes DataGridView1 to sheet "data" and DataGridView2 to sheet
''' "data2" in one workbook, and Button4 writes DataGridView3 alone. Each export puts the column
''' header texts in sheet row 0 and grid row i in sheet row i+1, storing every cell as text. Button1
''' shows the form 生意参谋登陆2 and navigates its WebBrowser1, while Button3 and Button5 empty the grids.
''' </summary>
Public Class 生意参谋数据拷贝
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        生意参谋登陆2.Show()
        生意参谋登陆2.WebBrowser1.Navigate("http://sycm.taobao.com")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Only rows are removed, so the columns stay and a later export still writes a header row.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView2.Rows.Clear()


    End Sub
    '导出DataGridView到EXCEL
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Any error from here on jumps to out, which shows it; an empty cell is written empty.
        On Error GoTo out
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"
        ' Cancelling returns before any workbook or file is made.
        If sfd.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        Dim fe As String = sfd.FileName

        '创建EXCEL文件
        Dim book As NPOI.XSSF.UserModel.XSSFWorkbook = New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet As NPOI.SS.UserModel.ISheet = book.CreateSheet("data")
        ' Row 0 is reserved for headers, which is why data rows are offset by one below.
        Dim row0 As NPOI.SS.UserModel.IRow = sheet.CreateRow(0)
        Dim jcell As NPOI.SS.UserModel.ICell
        '写入列名

        For i = 0 To Me.DataGridView1.Columns.Count - 1
            jcell = row0.CreateCell(i)
            jcell.SetCellValue(Me.DataGridView1.Columns(i).HeaderText)
        Next


        Dim row As NPOI.SS.UserModel.IRow
        Dim icol As Integer = 0  '列数，后续会用到
        Dim cell As NPOI.SS.UserModel.ICell

        For i = 0 To Me.DataGridView1.Rows.Count - 1
            ' Grid row i goes to sheet row i+1, so grid row 0 lands in sheet row 1 under the
            ' headers.
            row = sheet.CreateRow(i + 1)
            icol = 0

            For j = 0 To Me.DataGridView1.Columns.Count - 1


                ' icol is reset per row and stepped with j, so it always equals j here.
                cell = row.CreateCell(icol)
                ' A Nothing value becomes "", and every value is written as a string, so 12.5 is
                ' stored as the text "12.5", not a number.
                cell.SetCellValue(If(Me.DataGridView1(icol, i).Value, "").ToString())
                icol += 1
            Next
        Next

        ' The second sheet goes into the same workbook, reusing the sheet and row0 variables.
        sheet = book.CreateSheet("data2")
        row0 = sheet.CreateRow(0)

        '写入列名
        '从第一列开始
        For i = 0 To Me.DataGridView2.Columns.Count - 1
            jcell = row0.CreateCell(i)
            jcell.SetCellValue(Me.DataGridView2.Columns(i).HeaderText)
        Next


        For i = 0 To Me.DataGridView2.Rows.Count - 1
            row = sheet.CreateRow(i + 1)
            icol = 0

            For j = 0 To Me.DataGridView2.Columns.Count - 1


                cell = row.CreateCell(icol)
                cell.SetCellValue(If(Me.DataGridView2(icol, i).Value, "").ToString())
                icol += 1
            Next
        Next


        ' File.Create replaces any existing file at the chosen path.
        Dim file As IO.FileStream = IO.File.Create(fe)
        book.Write(file)
        MsgBox("导出成功")
out:
        ' On success Err.Number is 0, so this line adds nothing after the success message.
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.DataGridView3.Rows.Clear()
        ' Columns are removed as well, so a Button4 export afterwards writes a sheet with no
        ' header cells.
        Me.DataGridView3.Columns.Clear()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' As in Button2, any error skips to out, which shows it.
        On Error GoTo out
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"
        If sfd.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If

        Dim fe As String = sfd.FileName

        '创建EXCEL文件
        Dim book As NPOI.XSSF.UserModel.XSSFWorkbook = New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet As NPOI.SS.UserModel.ISheet = book.CreateSheet("data")
        Dim row0 As NPOI.SS.UserModel.IRow = sheet.CreateRow(0)
        Dim jcell As NPOI.SS.UserModel.ICell
        '写入列名

        For i = 0 To Me.DataGridView3.Columns.Count - 1
            jcell = row0.CreateCell(i)
            jcell.SetCellValue(Me.DataGridView3.Columns(i).HeaderText)
        Next


        Dim row As NPOI.SS.UserModel.IRow
        Dim icol As Integer = 0  '列数，后续会用到
        Dim cell As NPOI.SS.UserModel.ICell

        For i = 0 To Me.DataGridView3.Rows.Count - 1
            row = sheet.CreateRow(i + 1)
            icol = 0

            For j = 0 To Me.DataGridView3.Columns.Count - 1


                cell = row.CreateCell(icol)
                cell.SetCellValue(If(Me.DataGridView3(icol, i).Value, "").ToString())
                icol += 1
            Next
        Next


        Dim file As IO.FileStream = IO.File.Create(fe)
        book.Write(file)
        MsgBox("导出成功")
out:
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Process.Start("http://manual.example/usage")
    End Sub
End Class
