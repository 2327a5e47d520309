' Expands search terms into suggested terms and exports them to Excel. Each line typed in TextBox1
' is sent to a remote suggestion service, and each suggestion is sent again, down to three levels.
' Each suggestion becomes a row in DataGridView1 holding its parent term, the suggestion, a fixed
' label and the depth. One button writes the grid to an .xlsx file with NPOI and another empties
' it. All three buttons share DataGridView1 as their only state.
Imports System.IO
Imports NPOI.HSSF.Extractor
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web
Public Class 苏宁挖词
    ''' <summary>
    ''' Sends a blocking GET on the UI thread and returns the body as text. If any step fails,
    ''' control jumps to ErrorCode and the function returns rev, which is still Nothing when no
    ''' response was read.
    ''' </summary>
    Public Function Gethtml(ByVal url As String) As String
        On Error GoTo ErrorCode
        Dim rev As String
        Dim http As Object
        http = CreateObject("Msxml2.XMLHTTP") '创建XMLHTTP对象，以GET方式同步发送请求到url
        http.Open("GET", url, False)
        http.send()
        rev = http.responseText
        http = Nothing
ErrorCode:
        Gethtml = rev
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo endstep
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Excel Files|*.xlsx"

        If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return
        End If
        Dim path As String = saveFileDialog1.FileName
        '创建Excel文件的对象  
        Dim book As NPOI.XSSF.UserModel.XSSFWorkbook = New NPOI.XSSF.UserModel.XSSFWorkbook()
        '添加一个sheet  
        Dim sheet1 As ISheet = book.CreateSheet("data")
        '给sheet1添加第一行的头部标题  
        Dim row1 As IRow = sheet1.CreateRow(0)
        Dim fileStream As Object
        ' Header cells take each grid column's header text. Data rows start at sheet row 1, so
        ' grid row i lands on sheet row i + 1.
        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            Dim cell1 As ICell = row1.CreateCell(i)
            cell1.SetCellValue(DataGridView1.Columns(i).HeaderText)
        Next
        '给sheet1添加数据  
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            '在sheet中添加一行  
            Dim rowtemp As IRow = sheet1.CreateRow(i + 1)
            '给行中添加单元格  
            For j As Integer = 0 To DataGridView1.Columns.Count - 1
                ' Cells that are Nothing or hold an empty string get no sheet cell at all, so they
                ' stay blank in the file.
                If DataGridView1.Item(j, i).Value = Nothing Then Continue For
                If DataGridView1.Item(j, i).Value.ToString = "" Then Continue For
                Dim cellTemp As ICell = rowtemp.CreateCell(j)
                ' Only columns 6 and 7 are written as numbers. A value there that cannot convert
                ' to Integer raises an error that jumps to endstep, so no file is created and no
                ' message is shown.
                If j = 6 Or j = 7 Then
                    cellTemp.SetCellValue(CType(DataGridView1.Item(j, i).Value.ToString(), Integer))
                Else
                    cellTemp.SetCellValue(DataGridView1.Item(j, i).Value.ToString())
                End If
            Next
        Next
        fileStream = File.Create(path)
        book.Write(fileStream)
        fileStream.Close()
        MsgBox("导出成功")
endstep:
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A failed request or parse skips that statement, the term's answer is left empty and the
        ' loop goes on to the next term, so bad terms just add fewer rows.
        On Error Resume Next
        Dim rev As String
        Dim url As Object
        Dim keyword As String
        ' Splitting on CRLF makes each line one term. "a" CRLF "b" gives two terms with UBound 1,
        ' and a blank line still sends a request with an empty keyword.
        Dim Ci() As Object = Split(Me.TextBox1.Text, vbCrLf)
        Dim i, h, j, N As Integer
        For i = 0 To UBound(Ci)
            keyword = HttpUtility.UrlEncode(Ci(i), System.Text.Encoding.UTF8)
            ' The keyword is UTF-8 percent-encoded into the path, so the term "ab" requests the
            ' path "-ab-0-1_1-".
            url = "http://ds.suning.cn/ds/his/new/-" & keyword & "-0-1_1-"
            rev = Gethtml(url)
            ' Removing the bold tags before parsing leaves the keyname values as plain text in the
            ' grid.
            rev = Replace(rev, "<b>", "")
            rev = Replace(rev, "</b>", "")
            Dim obj As JObject = Nothing
            obj = JsonConvert.DeserializeObject(rev)
            ' The innermost loop here is the term loop, so an unparsable reply moves straight on
            ' to the next term.
            If obj Is Nothing Then Continue For
            ' Index 0 of "words" is skipped, and only entries with exactly three properties count
            ' as suggestions.
            For h = 1 To obj("words").Count - 1
                If obj("words")(h).Count = 3 Then
                    ' Requests grow with each level. With three suggestions per reply, one term
                    ' makes 1 + 3 + 9 = 13 requests and adds 3 + 9 + 27 = 39 rows.
                    DataGridView1.Rows.Add(Ci(i), obj("words")(h)("keyname").ToString, "下拉词", 1)
                    keyword = HttpUtility.UrlEncode(obj("words")(h)("keyname").ToString, System.Text.Encoding.UTF8)
                    url = "http://ds.suning.cn/ds/his/new/-" & keyword & "-0-1_1-"
                    rev = Gethtml(url)
                    rev = Replace(rev, "<b>", "")
                    rev = Replace(rev, "</b>", "")
                    Dim obj2 As JObject = Nothing
                    obj2 = JsonConvert.DeserializeObject(rev)
                    ' This Continue For skips to the next level-1 suggestion. The one at 105 skips
                    ' to the next level-2 suggestion.
                    If obj2 Is Nothing Then Continue For
                    For j = 1 To obj2("words").Count - 1
                        If obj2("words")(j).Count = 3 Then
                            DataGridView1.Rows.Add(obj("words")(h)("keyname").ToString, obj2("words")(j)("keyname").ToString, "下拉词", 2)
                            keyword = HttpUtility.UrlEncode(obj2("words")(j)("keyname").ToString, System.Text.Encoding.UTF8)
                            url = "http://ds.suning.cn/ds/his/new/-" & keyword & "-0-1_1-"
                            rev = Gethtml(url)
                            rev = Replace(rev, "<b>", "")
                            rev = Replace(rev, "</b>", "")
                            Dim obj3 As JObject = Nothing
                            obj3 = JsonConvert.DeserializeObject(rev)
                            If obj3 Is Nothing Then Continue For
                            For N = 1 To obj3("words").Count - 1
                                If obj3("words")(N).Count = 3 Then
                                    ' Level 3 is the deepest level, so its suggestions are added
                                    ' to the grid but never queried again.
                                    DataGridView1.Rows.Add(obj2("words")(j)("keyname").ToString, obj3("words")(N)("keyname").ToString, "下拉词", 3)
                                End If
                            Next
                        End If
                    Next
                End If
            Next
        Next

        MsgBox("已完成！")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clearing the grid lets the next search start with no rows, because new results are
        ' always appended.
        DataGridView1.Rows.Clear()
    End Sub
End Class
