''' <summary>天气后报 reads the local MariaDB that stands in for its database server.</summary>
Public Class 天气后报Tests
    Inherits 界面

    ''' <summary>
    ''' Opens the tool, picks the year and province by item value, exports to the path from 临时文件,
    ''' and returns that path for the caller to read.
    ''' </summary>
    Private Function 下载(province As String, year As String) As String
        Dim form = 打开("天气后报")
        CType(控件(form, "ComboBox1"), ComboBox).SelectedItem = year
        CType(控件(form, "ComboBox2"), ComboBox).SelectedItem = province
        Dim file = 临时文件(province & year & ".xlsx")
        点击(form, "Button1", file)
        Return file
    End Function

    <Fact>
    Sub 下载一省一年的天气()
        Dim file = 下载("北京", "2011")
        Assert.Equal({"导出成功"}, 消息)
        ' Dates as yyyy/MM/dd, 年月 left out; only that province and year.
        Assert.Equal({"日期|省份|城市|白天天气状况|晚间天气状况|最高温度|最低温度|白天风向|白天风力|晚间风向|晚间风力",
                      "2011/01/01|北京|北京|晴|晴|2|-9|北风|3-4级|北风|微风",
                      "2011/01/02|北京|北京|多云|晴|1|-8|无持续风向|微风|北风|3-4级",
                      "2011/07/15|北京|北京|雷阵雨|多云|33|23|南风|微风|南风|微风"}, 读表(file))
        ' In the first data row, cells 5 and 6 (the highest and lowest temperatures) must be
        ' numeric cells, while the date in cell 0 stays text.
        Using stream = IO.File.OpenRead(file)
            Dim row = New NPOI.XSSF.UserModel.XSSFWorkbook(stream).GetSheetAt(0).GetRow(1)
            Assert.Equal(NPOI.SS.UserModel.CellType.Numeric, row.GetCell(5).CellType)
            Assert.Equal(NPOI.SS.UserModel.CellType.Numeric, row.GetCell(6).CellType)
            Assert.Equal(NPOI.SS.UserModel.CellType.String, row.GetCell(0).CellType)
        End Using
    End Sub

    <Fact>
    Sub 没有天气的省份和年份只写表头()
        ' Even a province and year with no weather data still produce a file containing the header
        ' row.
        Dim file = 下载("西藏", "2016")
        Assert.Equal({"日期|省份|城市|白天天气状况|晚间天气状况|最高温度|最低温度|白天风向|白天风力|晚间风向|晚间风力"}, 读表(file))
    End Sub
End Class
