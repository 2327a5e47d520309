''' <summary>
''' Searches AliExpress wholesale listings and shows the products in a grid. Button1 builds one
''' search URL per page from the keyword, the sort combo and the page-count combo. It fetches each
''' page through Gethtml, cuts the HTML into product blocks and pulls the fields out of each block
''' by scanning for substrings. Each block becomes one grid row. Button2 writes the grid to an .xlsx
''' file with NPOI, and Button3 clears the grid.
''' </summary>
Public Class 速卖通搜索

    ''' <summary>
    ''' Sends a blocking GET request, because the third Open argument is False. Any error jumps to
    ''' L0, so the function returns Nothing and Button1 gets no item blocks for that page.
    ''' </summary>
    Public Function Gethtml(url As String) As String
        On Error GoTo L0
        Dim obj
        obj = CreateObject("Msxml2.XMLHTTP")
        With obj
            .Open("GET", url, False)
            .send()
            Gethtml = .responseText
        End With
        obj = Nothing
L0:
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim 关键词, 页码, 链接, 数组, 源码, phxs, 排序, php1, php2, 价格, 评分, 评价, 销量, 店铺名, ID, i

        关键词 = System.Web.HttpUtility.UrlEncode(TextBox1.Text, System.Text.Encoding.UTF8)

        ' Maps the combo index to a SortType value. An index outside 0–4 leaves 排序 unset, so the
        ' URL gets an empty sort value.
        Select Case ComboBox1.SelectedIndex
            Case 0
                排序 = "default"
            Case 1
                排序 = "total_tranpro_desc"
            Case 2
                排序 = "create_desc"
            Case 3
                排序 = "total_weight_score_desc"
            Case 4
                排序 = "price_asc"
        End Select

        ' 页码 is the number of pages to fetch, not a page number. For example, index 2 gives 5, so
        ' pages 1 through 5 are requested.
        Select Case ComboBox3.SelectedIndex
            Case 0
                页码 = 1
            Case 1
                页码 = 3
            Case 2
                页码 = 5
            Case 3
                页码 = 10
            Case 4
                页码 = 20
            Case 5
                页码 = 30
            Case 6
                页码 = 40
            Case 7
                页码 = 50
            Case 8
                页码 = 60
            Case 9
                页码 = 70
            Case 10
                页码 = 80
            Case 11
                页码 = 90
            Case 12
                页码 = 100
        End Select
        ' Each request runs on the UI thread, so the form freezes until every page has loaded.
        For i = 1 To 页码
            链接 = "https://www.aliexpress.com/wholesale?catId=0&&SortType=" & 排序 & "&SearchText=" & 关键词 & "&page=" & i
            源码 = Gethtml(链接)

            数组 = Split(源码, "<li  qrdata=")

            For a = 1 To UBound(数组)
                phxs = "" : 价格 = "" : 评分 = "" : 评价 = "" : 销量 = "" : 店铺名 = "" : ID = ""
                If InStr(1, 数组(a), "title=") <> 0 Then
                    ' The +1 skips the opening quote after title=, and the next Chr(34) closes the
                    ' value. For example, title="Foo" gives Foo.
                    php1 = InStr(1, 数组(a), "title=") + Len("title=") + 1
                    php2 = InStr(php1, 数组(a), Chr(34))
                    phxs = Mid(数组(a), php1, php2 - php1)
                    ' Only the apostrophe entity is decoded; other HTML entities stay as they are.
                    phxs = Replace(phxs, "&#39;", "'")
                End If

                If InStr(1, 数组(a), "price"">") <> 0 Then
                    php1 = InStr(1, 数组(a), "price"">") + Len("price"">")
                    php2 = InStr(php1, 数组(a), "</span>")
                    价格 = Mid(数组(a), php1, php2 - php1)
                End If

                If InStr(1, 数组(a), "Star Rating: ") <> 0 Then
                    php1 = InStr(1, 数组(a), "Star Rating: ") + Len("Star Rating: ")
                    ' The rating ends at the first space after the label.
                    php2 = InStr(php1, 数组(a), " ")
                    评分 = Mid(数组(a), php1, php2 - php1)
                End If

                If InStr(1, 数组(a), "Feedback(") <> 0 Then
                    php1 = InStr(1, 数组(a), "Feedback(") + Len("Feedback(")
                    ' Takes the text inside the parentheses, so Feedback(42) gives 42.
                    php2 = InStr(php1, 数组(a), ")")
                    评价 = Mid(数组(a), php1, php2 - php1)
                End If


                If InStr(1, 数组(a), "Orders (") <> 0 Then
                    php1 = InStr(1, 数组(a), "Orders (") + Len("Orders (")
                    ' Works the same way: Orders (123) gives 123.
                    php2 = InStr(php1, 数组(a), ")")
                    销量 = Mid(数组(a), php1, php2 - php1)
                End If

                ' The marker must match exactly, including the three spaces before >.
                If InStr(1, 数组(a), "store ""   >") <> 0 Then
                    php1 = InStr(1, 数组(a), "store ""   >") + Len("store ""   >")
                    php2 = InStr(php1, 数组(a), "</a>")
                    店铺名 = Mid(数组(a), php1, php2 - php1)
                End If

                If InStr(1, 数组(a), "data-product-id") <> 0 Then
                    ' The +1 skips the quote after the equals sign, and the ID runs up to the next
                    ' double quote.
                    php1 = InStr(1, 数组(a), "data-product-id=") + Len("data-product-id=") + 1
                    php2 = InStr(php1, 数组(a), Chr(34))
                    ID = Mid(数组(a), php1, php2 - php1)
                End If

                ' The field variables are cleared per item, so a field missing from an item stays
                ' empty.
                DataGridView1.Rows.Add(a, i, phxs, ID, 店铺名, 价格, 销量, 评分, 评价)
            Next
        Next
        ' Shown only after every requested page has been processed.
        MsgBox("已完成！")
    End Sub

    Private Sub 速卖通搜索_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Selecting index 0 in both combos means a search with no changes uses the default sort
        ' and fetches a single page.
        ComboBox1.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DataGridView1.Rows.Clear()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' If any error occurs, including a failure to write the file, the export stops without a
        ' message.
        On Error GoTo L0
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel Files|*.xlsx"
        If sfd.ShowDialog = DialogResult.Cancel Then Exit Sub
        Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet As NPOI.SS.UserModel.ISheet = book.CreateSheet("data")
        Dim row As NPOI.SS.UserModel.IRow = sheet.CreateRow(0)
        For i = 0 To DataGridView1.Columns.Count - 1
            row.CreateCell(i).SetCellValue(DataGridView1.Columns(i).HeaderText)
        Next
        For r = 0 To DataGridView1.Rows.Count - 1
            ' Row 0 holds the headers; empty cells get no sheet cell.
            row = sheet.CreateRow(r + 1)
            For c = 0 To DataGridView1.Columns.Count - 1
                ' Cells with no value get no sheet cell, so they stay blank in Excel.
                If DataGridView1.Item(c, r).Value Is Nothing Then Continue For
                row.CreateCell(c).SetCellValue(DataGridView1.Item(c, r).Value.ToString)
            Next
        Next
        ' File.Create replaces any existing file at the chosen path.
        Dim file As Object = System.IO.File.Create(sfd.FileName)
        book.Write(file)
        MsgBox("导出成功")
L0:
    End Sub
End Class
