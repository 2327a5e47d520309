''' <summary>
''' Merges every workbook found in a chosen folder into one new Excel workbook through Excel COM
''' automation. Button1 puts the source folder in TextBox1, Button2 puts the save path in TextBox2,
''' and Button3 passes both to MergeXlsFile and reports its Boolean result. MergeXlsFile writes a
''' fixed header row, then appends each file's first-sheet rows from row 6 down, starting at column
''' 3. Columns 1 and 2 get a channel tag and a text cut from the file name. Rowcount carries the
''' next free output row from one file to the next.
''' </summary>
Public Class 合并文件

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.FolderBrowserDialog1.ShowDialog()
        Me.TextBox1.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim myFileDialog As New SaveFileDialog
        myFileDialog.Filter = "Excel Files|*.xlsx"
        ' Cancelling leaves TextBox2 as it was.
        If myFileDialog.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        Else
            Dim filePath As String
            filePath = myFileDialog.FileName
            Me.TextBox2.Text = filePath
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If MergeXlsFile(TextBox1.Text, TextBox2.Text, 1) Then MsgBox("已完成！") Else MsgBox("合并失败！") '文件路径，保存路径，sheet位置
    End Sub

    Function MergeXlsFile(ByVal strPath As String,
                          ByVal savePath As String,
                          Optional ByVal SheetCount As Byte = 1) As Boolean
        ' With errors resumed, a failing step is skipped rather than stopping the merge, and only
        ' Err.Number at the end decides the result.
        On Error Resume Next
        ' The trailing backslash is needed because both the Dir pattern and the Open path are
        ' built by plain concatenation.
        If Microsoft.VisualBasic.Right(strPath, 1) <> "\" Then
            strPath = strPath & "\"
        End If

        '定义纵、横坐标
        Dim list As Integer, rows As Long, cell As Long
        Dim data1, data2
        MergeXlsFile = False       '结果返回值 
        Dim fileName As String     '文件名 
        ' An empty folder returns False here, before Excel is started.
        fileName = Dir$(strPath & "*.xls") '路径下的Excel 
        If Len(fileName) = 0 Then
            Exit Function
        End If

        '建立EXECL实例 
        Dim objExcal As Object
        Dim objWorkBook As Object
        Dim objWorkSheet As Object
        Dim Rowcount As Integer        '记录当前已有的行数 
        objExcal = CreateObject("Excel.Application")
        Dim objWorkBook1 = objExcal.Workbooks.Add    '创建新的工作簿
        Dim rng
        '创建表头 
        objWorkBook1.Sheets(1).Cells(1, 1) = "渠道"
        objWorkBook1.Sheets(1).Cells(1, 2) = "日期"
        objWorkBook1.Sheets(1).Cells(1, 3) = "关键词"
        objWorkBook1.Sheets(1).Cells(1, 4) = "平均搜索排名"

        objWorkBook1.Sheets(1).Cells(1, 5) = "曝光量"
        objWorkBook1.Sheets(1).Cells(1, 6) = "点击次数"
        objWorkBook1.Sheets(1).Cells(1, 7) = "点击转化率"
        objWorkBook1.Sheets(1).Cells(1, 8) = "浏览量"
        objWorkBook1.Sheets(1).Cells(1, 9) = "访客数"
        objWorkBook1.Sheets(1).Cells(1, 10) = "人均浏览量"
        objWorkBook1.Sheets(1).Cells(1, 11) = "跳失率"
        objWorkBook1.Sheets(1).Cells(1, 12) = "支付买家数"
        objWorkBook1.Sheets(1).Cells(1, 13) = "支付商品件数"
        objWorkBook1.Sheets(1).Cells(1, 14) = "支付金额"
        objWorkBook1.Sheets(1).Cells(1, 15) = "支付转化率"
        ' Data starts on row 2, under the header.
        Rowcount = 1 '开始位置 

        Do While Len(fileName) <> 0                '打开每个Excel 
            ' Each file starts with nothing from the one before; one that won't open is passed over.
            objWorkBook = Nothing : objWorkSheet = Nothing : rng = Nothing : rows = 0 : cell = 0 : data1 = ""
            objWorkBook = objExcal.Workbooks.Open(strPath & fileName)
            If objWorkBook Is Nothing Then fileName = Dir$() : Continue Do
            '开始读取数据
            Dim a, b, c
            a = fileName
            b = InStr(1, a, "分析") + 2
            c = InStr(1, a, "_")
            ' For "渠道分析ABC_PC.xls", 分析 is at 3 so b = 5, "_" is at 8, and data1 = Mid(a, 5, 3) =
            ' "ABC".
            data1 = Mid(a, b, c - b)


            ' data2 is not reset per file, so a name with neither marker keeps the previous file's
            ' channel.
            If InStr(1, a, "WIRELESS") > 0 Then
                data2 = "WIRELESS"
            Else
                If InStr(1, a, "PC") > 0 Then
                    data2 = "PC"
                End If
            End If

            objWorkSheet = objWorkBook.Sheets(1)
            rows = objWorkSheet.UsedRange.Rows.Count
            cell = objWorkSheet.UsedRange.Columns.Count
            ' Rows 6 to rows are copied, so rows - 5 lines are tagged; a used range of 10 rows
            ' tags 5 output rows.
            For list = Rowcount + 1 To Rowcount + rows - 5
                objWorkBook1.Sheets(1).Cells(list, 1) = data2
                objWorkBook1.Sheets(1).Cells(list, 2) = data1
            Next list
            rng = objWorkSheet.Range(objWorkSheet.Cells(6, 1), objWorkSheet.Cells(rows, cell))
            rng.Select()
            rng.Copy()
            ' -4104 is Excel's xlPasteAll, and pasting at column 3 keeps the two tag columns free.
            objWorkBook1.Sheets(1).Cells(Rowcount + 1, 3).PasteSpecial(-4104)

            ' The next start row is re-read from the output's used range.
            Rowcount = objWorkBook1.Sheets(1).UsedRange.Rows.Count   '更新行计数 
            ' Clearing copy mode lets Close run without a clipboard prompt.
            objWorkBook.Application.CutCopyMode = False              '不提示 
            objWorkBook.Close
            fileName = Dir$()
        Loop

        objWorkBook1.SaveAs(savePath)
        objWorkBook1.Close
        objExcal.Quit
        objExcal = Nothing
        rng = Nothing
        objWorkSheet = Nothing
        objWorkBook1 = Nothing
        objWorkBook = Nothing

        ' The workbook may already be saved even when an earlier error makes this return False.
        If Err.Number = 0 Then MergeXlsFile = True '是否报错
    End Function

End Class
