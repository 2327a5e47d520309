' Queries a MySQL table for the rows matching a chosen province and year-month, then writes them
' to an .xlsx workbook with NPOI. Load selects the first item of both combo boxes, so the button's
' query parameters start from a listed value. The click handler loads all matching rows into a
' DataTable, asks for a file name, and writes a header row followed by one sheet row per record.
' Label3 is shown while this runs and is hidden on each exit.
Imports MySql.Data.MySqlClient
Imports NPOI.XSSF.UserModel
Public Class 天气后报

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    Private Sub 天气后报_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Any failing statement is skipped and leaves its error in Err, which is checked after the
        ' query and again after writing.
        On Error Resume Next
        Label3.Visible = True
        Dim ConString As String = "Database='toolsdb';Data Source=weatherdb.example;Port=7767;User ID=guest;Password=YOUR_PASSWORD;CharSet=utf8;" '连接数据库
        Dim Connect As New MySqlConnection(ConString)
        Dim SQLCmd As String = "select * from Weather_after where 省份=@province AND 年月=@yearmonth"
        Dim Command As New MySqlCommand(SQLCmd, Connect)
        Command.Parameters.AddWithValue("@province", ComboBox2.Text)
        Command.Parameters.AddWithValue("@yearmonth", ComboBox1.Text)
        Dim DR As MySqlDataReader
        Dim DT As New DataTable
        Connect.Open()
        DR = Command.ExecuteReader
        DT.Load(DR)
        Connect.Close()
        ' A query that failed is told, not saved as an empty workbook.
        If Err.Number <> 0 Then Label3.Visible = False : MsgBox("出错：" & Err.Description) : Exit Sub
        '导出
        Dim SFD As New SaveFileDialog
        SFD.Filter = "Excel Files|*.xlsx"
        If SFD.ShowDialog = DialogResult.Cancel Then
            Label3.Visible = False
            Exit Sub
        End If
        Dim filename As String = SFD.FileName
        Dim xssfworkbook As New XSSFWorkbook()
        Dim sheet1 As NPOI.SS.UserModel.ISheet = xssfworkbook.CreateSheet("data")
        Dim row1 As NPOI.SS.UserModel.IRow = sheet1.CreateRow(0)
        row1.CreateCell(0).SetCellValue("日期")
        row1.CreateCell(1).SetCellValue("省份")
        row1.CreateCell(2).SetCellValue("城市")
        row1.CreateCell(3).SetCellValue("白天天气状况")
        row1.CreateCell(4).SetCellValue("晚间天气状况")
        row1.CreateCell(5).SetCellValue("最高温度")
        row1.CreateCell(6).SetCellValue("最低温度")
        row1.CreateCell(7).SetCellValue("白天风向")
        row1.CreateCell(8).SetCellValue("白天风力")
        row1.CreateCell(9).SetCellValue("晚间风向")
        row1.CreateCell(10).SetCellValue("晚间风力")
        Dim i As Integer
        Dim file As Object
        For j As Integer = 0 To DT.Rows.Count - 1
            ' Data rows are offset by one because row 0 holds the header.
            row1 = sheet1.CreateRow(j + 1)
            ' Stops at Count - 2, so the result's last column is not written; the other columns
            ' map by position onto the header titles.
            For i = 0 To DT.Columns.Count - 2
                Dim cell As NPOI.SS.UserModel.ICell = row1.CreateCell(i)
                If (i = 0) Then
                    ' Column 0 is parsed as a date and stored as text, e.g. 2021-03-05 00:00:00
                    ' becomes 2021/03/05.
                    cell.SetCellValue(Format(CDate(DT.Rows(j).Item(i).ToString), "yyyy/MM/dd"))
                Else
                    If (i = 5 Or i = 6) Then
                        ' Columns 5 and 6, the temperatures, are stored as numbers; a non-numeric
                        ' value sets Err, which is reported at the end.
                        cell.SetCellValue(CInt(DT.Rows(j).Item(i).ToString))
                    Else
                        cell.SetCellValue(DT.Rows(j).Item(i).ToString)
                    End If
                End If

            Next
        Next
        file = System.IO.File.Create(filename)
        xssfworkbook.Write(file)
        Label3.Visible = False
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description) Else MsgBox("导出成功")
    End Sub
End Class
