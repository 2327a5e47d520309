''' <summary>
''' Fetches the product list for the category chosen in TreeView1 from a JSON web API, shows one
''' grid row per product, and can save the grid as an .xlsx workbook. Selecting a node enables
''' fetching, and a fetch enables export and clearing whether or not it fails. Clearing empties the
''' grid and disables those two buttons again. Gethtml does the network call for the fetch.
''' </summary>
Public Class 拼多多
    ''' <summary>
    ''' Sends a blocking GET (the False in Open) with fixed headers plus the given referer and
    ''' returns the body as text; errors are not handled here and reach the caller's On Error.
    ''' </summary>
    Function Gethtml(Url, refer) As String

        Dim Http
        Http = CreateObject("Msxml2.XMLHTTP")
        Http.Open("GET", Url, False)
        Http.setRequestHeader("Host", "apiv2.yangkeduo.com")
        Http.setRequestHeader("Connection", "keep-alive")
        Http.setRequestHeader("Access-Control-Request-Method", "GET")
        Http.setRequestHeader("Origin", "http://app.yangkeduo.com")
        Http.setRequestHeader("User-Agent", "Mozilla/5.0 (Windows NT 6.1; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/50.0.2661.102 UBrowser/5.7.15319.202 Safari/537.36")
        Http.setRequestHeader("Access-Control-Request-Headers", "accept, accesstoken, content-type")
        Http.setRequestHeader("Accept", "*/*")
        Http.setRequestHeader("referer", refer)
        Http.setRequestHeader("Accept-Encoding", "gzip, deflate")
        Http.setRequestHeader("Accept-Language", "zh-CN,zh;q=0.8")
        Http.send()
        Gethtml = Http.responseText
        Http = Nothing

    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Any error, including indexing past goods_list, jumps to Err, which shows it; export is
        ' enabled for what was fetched.
        On Error GoTo Err

        Dim referurl
        ' In VB + binds tighter than &, so opt_type is Level+1: a root node sends 1, and a child
        ' sends 2 with its parent's Name as opt_id.
        If TreeView1.SelectedNode.Level > 0 Then
            referurl = "http://app.yangkeduo.com/catgoods.html?opt_id=" & TreeView1.SelectedNode.Parent.Name & "&opt_type=" & TreeView1.SelectedNode.Level + 1
        Else
            referurl = "http://app.yangkeduo.com/catgoods.html?opt_id=" & "&opt_type=" & TreeView1.SelectedNode.Level + 1
        End If

        ' One request from offset 0, asking for up to 500 groups.
        Dim gurl = "http://apiv2.yangkeduo.com/operation/" & TreeView1.SelectedNode.Name & "/groups?opt_type=" & TreeView1.SelectedNode.Level + 1 & "&offset=0&size=500&pdduid=0"
        Dim a = Gethtml(gurl, referurl)
        Dim jsonStr As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(a)
        ' The row count comes from how often "normal_price" occurs in the raw text: 3 occurrences
        ' split into 4 parts, so UBound is 3 and i runs 0 to 2.
        Dim b = Split(a, "normal_price")

        For i = 0 To UBound(b) - 1

            ' Price is divided by 100 and rounded to 2 places, so 1990 shows as 19.9; the first
            ' two columns are today's date and the 1-based position.
            DataGridView1.Rows.Add(Format(Now, "yyyy-MM-dd"), i + 1, jsonStr("goods_list")(i)("goods_id"), jsonStr("goods_list")(i)("goods_name"), Math.Round(CInt(jsonStr("goods_list")(i)("group")("price")) / 100, 2), jsonStr("goods_list")(i)("cnt"), jsonStr("goods_list")(i)("group")("customer_num"))

        Next
Err:
        ' A run with no error also reaches this label, with Err.Number 0.
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description) Else MsgBox("已完成")
        Button2.Enabled = True
        Button3.Enabled = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo Err
        Dim intI As Integer
        Dim path As String
        Dim nRow As Object

        Dim sdlg As New SaveFileDialog
        sdlg.Filter = "Excel Files|*.xlsx"

        If sdlg.ShowDialog = DialogResult.Cancel Then Exit Sub

        path = sdlg.FileName

        Dim work As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet As NPOI.SS.UserModel.ISheet
        Dim row As NPOI.SS.UserModel.IRow

        sheet = work.CreateSheet("data")
        ' Row 0 holds the column headers, so grid row n is written to sheet row n+1.
        row = sheet.CreateRow(0)

        For z = 0 To DataGridView1.Columns.Count - 1
            Dim cel As NPOI.SS.UserModel.ICell = row.CreateCell(z)
            cel.SetCellValue(DataGridView1.Columns(z).HeaderText)
        Next

        For IntCount = 0 To DataGridView1.Rows.Count - 1
            row = sheet.CreateRow(IntCount + 1)
            For intI = 0 To DataGridView1.Columns.Count - 1
                ' Empty or Nothing values create no cell at all.
                If DataGridView1(intI, IntCount).Value = Nothing Then
                    GoTo nexti
                End If

                If DataGridView1(intI, IntCount).Value.ToString = "" Then
                    GoTo nexti
                End If

                Dim cel As NPOI.SS.UserModel.ICell = row.CreateCell(intI)

                ' Columns 4 and up are written as numbers; column 0 is parsed as a date and
                ' written as text, so a day-only value gains the time 0:00:00; columns 1 to 3 stay
                ' text.
                If intI > 3 Then
                    cel.SetCellValue(CDbl(DataGridView1(intI, IntCount).Value.ToString))
                Else
                    If intI = 0 Then
                        cel.SetCellValue(Format(CDate(DataGridView1(intI, IntCount).Value.ToString), "yyyy/MM/dd H:mm:ss"))
                    Else
                        cel.SetCellValue(DataGridView1(intI, IntCount).Value.ToString)
                    End If
                End If

nexti:
            Next
        Next

        ' File.Create replaces any existing file at the chosen path.
        nRow = IO.File.Create(path)
        work.Write(nRow)
        nRow.Close()
        MsgBox("导出成功")
        Exit Sub
Err:
        MsgBox("出错：" & Err.Description)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DataGridView1.Rows.Clear()
        Button2.Enabled = False
        Button3.Enabled = False
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Button1.Enabled = True
    End Sub
End Class
