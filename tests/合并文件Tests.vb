Imports NPOI.HSSF.UserModel

''' <summary>合并文件 through the Excel.Application stand-in.</summary>
Public Class 合并文件Tests
    Inherits 界面

    ''' <summary>Writes a daily keyword report: five header rows, then one row per keyword.</summary>
    Private Shared Sub 日报(file As String, ParamArray rows()() As Object)
        ' Builds an .xls workbook in memory: rows 0 to 4 each carry one header text, so the
        ' keyword rows begin at row 5, and the file is written only after every cell is set.
        Dim book As New HSSFWorkbook()
        Dim sheet = book.CreateSheet("报表")
        For i = 0 To 4
            sheet.CreateRow(i).CreateCell(0).SetCellValue("表头" & i)
        Next
        For i = 0 To rows.Length - 1
            Dim row = sheet.CreateRow(5 + i)
            For j = 0 To rows(i).Length - 1
                ' Strings become text cells and every other value goes through CDbl into a numeric
                ' cell, so a row like {"连衣裙", 3.5, 1200} gives one text cell and two numeric ones.
                If TypeOf rows(i)(j) Is String Then row.CreateCell(j).SetCellValue(CStr(rows(i)(j))) Else row.CreateCell(j).SetCellValue(CDbl(rows(i)(j)))
            Next
        Next
        Using stream = IO.File.Create(file)
            book.Write(stream)
        End Using
    End Sub

    <Fact>
    Sub 批处理合并文件夹里的日报()
        Dim folder = 临时文件("日报")
        IO.Directory.CreateDirectory(folder)
        日报(IO.Path.Combine(folder, "关键词效果分析2017-05-01_WIRELESS.xls"),
             {"连衣裙", 3.5, 1200, 60, 0.05, 80, 50, 1.6, 0.4, 3, 3, 267, 0.06},
             {"保温杯", 7, 300, 9, 0.03, 12, 10, 1.2, 0.5, 1, 2, 59, 0.1})
        日报(IO.Path.Combine(folder, "关键词效果分析2017-05-02_PC.xls"),
             {"手机壳", 2, 800, 40, 0.05, 50, 30, 1.67, 0.3, 2, 2, 39.8, 0.07})
        ' Each expected row is the channel and date taken from its file's name, followed by that
        ' file's cells in their original order.
        Dim wireless = {"WIRELESS|2017-05-01|连衣裙|3.5|1200|60|0.05|80|50|1.6|0.4|3|3|267|0.06", "WIRELESS|2017-05-01|保温杯|7|300|9|0.03|12|10|1.2|0.5|1|2|59|0.1"}
        Dim pc = {"PC|2017-05-02|手机壳|2|800|40|0.05|50|30|1.67|0.3|2|2|39.8|0.07"}

        Dim form = 打开("合并文件")
        控件(form, "TextBox1").Text = folder
        Dim file = 临时文件("合并.xlsx")
        点击(form, "Button2", file)
        ' Choosing the save file puts its path in TextBox2, and the merge later writes to that
        ' path.
        Assert.Equal(file, 控件(form, "TextBox2").Text)
        点击(form, "Button3")
        Assert.Equal({"已完成！"}, 消息)

        Dim rows = 读表(file)
        Assert.Equal("渠道|日期|关键词|平均搜索排名|曝光量|点击次数|点击转化率|浏览量|访客数|人均浏览量|跳失率|支付买家数|支付商品件数|支付金额|支付转化率", rows(0))
        ' The files are taken in the folder's order, each one's rows together.
        Assert.Contains(rows.Skip(1).ToArray(), {wireless.Concat(pc).ToArray(), pc.Concat(wireless).ToArray()})
    End Sub

    <Fact>
    Sub 没有日报的文件夹不写文件()
        Dim folder = 临时文件("空")
        IO.Directory.CreateDirectory(folder)
        Dim form = 打开("合并文件")
        控件(form, "TextBox1").Text = folder
        控件(form, "TextBox2").Text = 临时文件("空.xlsx")
        点击(form, "Button3")
        ' A folder with no reports gives the failure message and creates no file at the target
        ' path.
        Assert.Equal({"合并失败！"}, 消息)
        Assert.False(IO.File.Exists(控件(form, "TextBox2").Text))

        ' A report that won't open is passed over, not taken for the one before it, and the merge is told failed.
        日报(IO.Path.Combine(folder, "关键词效果分析2017-05-02_PC.xls"), {"手机壳", 2, 800, 40, 0.05, 50, 30, 1.67, 0.3, 2, 2, 39.8, 0.07})
        IO.File.WriteAllText(IO.Path.Combine(folder, "关键词效果分析2017-05-03_PC.xls"), "坏")
        IO.File.WriteAllText(IO.Path.Combine(folder, "关键词效果分析2017-05-04_PC.xls"), "坏")
        点击(form, "Button3")
        ' Each click adds its own message, so the earlier failure and this one make two.
        Assert.Equal({"合并失败！", "合并失败！"}, 消息)
        ' The merge still writes the file, and after the header it holds only the readable
        ' report's one row.
        Assert.Equal({"PC|2017-05-02|手机壳|2|800|40|0.05|50|30|1.67|0.3|2|2|39.8|0.07"}, 读表(控件(form, "TextBox2").Text).Skip(1))
    End Sub
End Class
