''' <summary>
''' Watches a list of item IDs for changes in title or price. Button2 splits TextBox1 into one ID
''' per line, fetches each item's detail response with Gethtml, strips the JSONP wrapper, reads
''' title and price, and keeps one DataGridView1 row per ID. On the first pass (y = 0) it adds the
''' rows. Timer2 then sets y to 1 and clicks Button2 again, so later passes compare each item with
''' its row and raise a sound and a message on any difference. Rows are found by an ID's position,
''' so the list must keep its order between passes. Button1 stops a running pass through flag.
''' </summary>
Public Class 变动提醒
    ''' <summary>
    ''' 0 means rows are still being added; Timer2_Tick sets it to 1 and nothing resets it.
    ''' </summary>
    Public y = 0
    Dim flag As Object
    Private Declare Function mciExecute Lib "winmm.dll" (ByVal lpstrCommand As String) As Long
    ''' <summary>
    ''' Passing False to Open makes send block until the response arrives, so responseText can be
    ''' read on the very next line.
    ''' </summary>
    Public Function Gethtml(url) As String
        Dim objHttp
        objHttp = CreateObject("Msxml2.XMLHTTP")
        objHttp.Open("GET", url, False)
        objHttp.send()
        Gethtml = objHttp.responseText
        objHttp = Nothing
    End Function
    ''' <summary>
    ''' Interval is in milliseconds: Sleep(300) waits 300 × 10,000 = 3,000,000 ticks, pumping
    ''' messages the whole time.
    ''' </summary>
    Public Shared Sub Sleep(Interval)
        Dim T As Date = Date.Now
        Dim ticks As Long = Interval * 10000 ' 时间间隔单位是 10-7s,所以换算一下
        Do While Date.Now.Ticks - T.Ticks < ticks
            Application.DoEvents() ' 在循环中加入 DoEvent 保证程序继续运行，CPU的整体表现一般，效率不是很好，但是可以在任意线程中调用
        Loop
    End Sub
    ''' <summary>
    ''' Pumps messages until WebBrowser1 finishes loading, then decodes the loaded document as GBK.
    ''' </summary>
    Public Function GetUCIE(url) As String
        With WebBrowser1
            .Navigate(url)
            While .ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
                ' 未完成循环停顿
            End While

            Dim myStream As System.IO.Stream = .DocumentStream
            GetUCIE = New System.IO.StreamReader(myStream, System.Text.Encoding.GetEncoding("GBK")).ReadToEnd()
            myStream.Close()
        End With
    End Function
    ''' <summary>
    ''' Row headers have ColumnIndex -1. The row number is drawn 1-based and right-aligned inside a
    ''' 2-pixel inset, so row index 0 shows "1". Handled stops the default header painting.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        ' TextBox2 holds minutes: 5 gives 300,000 ms. Under On Error Resume Next, a failing line
        ' is skipped.
        Timer2.Interval = TextBox2.Text * 60000
        ' A trailing line break leaves an empty last ID, which still gets a row.
        Dim ids As Object = Split(TextBox1.Text, vbCrLf)
        Dim itemUrl, title, price, StartPos, EndPos
        Dim oldprice = 0

        For id As Object = 0 To UBound(ids)
            Application.DoEvents()
            ' Button1 sets flag. DoEvents lets that click through; the flag is reset so the next
            ' run starts normally, and the timer stops so no further check follows.
            If flag = True Then flag = False : Timer2.Enabled = False : Exit Sub
            itemUrl = "https://acs.m.taobao.com/h5/mtop.taobao.detail.getdetail/6.0/?appKey=YOUR_APP_KEY&sign=YOUR_SIGN&api=mtop.taobao.detail.getdetail&v=6.0&ttid=2016%40taobao_h5_2.0.0&isSec=0&ecode=0&AntiFlood=true&AntiCreep=true&H5Request=true&type=jsonp&dataType=jsonp&callback=mtopjsonp1&data=%7B%22exParams%22%3A%22%7B%5C%22id%5C%22%3A%5C%22546748014388%5C%22%2C%5C%22spm%5C%22%3A%5C%220.0.0.0.uLMBfh%5C%22%2C%5C%22abtest%5C%22%3A%5C%2223%5C%22%2C%5C%22rn%5C%22%3A%5C%228e4ccf65d292bba03779ef489fafaf30%5C%22%2C%5C%22sid%5C%22%3A%5C%22YOUR_SID%5C%22%7D%22%2C%22itemNumId%22%3A%22" & Trim(CStr(ids(id))) & "%22%7D"
            Dim Html = Gethtml(itemUrl)
            ' This drops the callback prefix and everything from the last ")" on, leaving bare
            ' JSON.
            Html = Replace(Html, "mtopjsonp1(", "")
            Html = Mid(Html, 1, InStrRev(Html, ")") - 1)
            ' What this item's answer lacks stays empty, not the previous item's.
            title = Nothing : price = Nothing
            Dim jo As Newtonsoft.Json.Linq.JObject = Nothing
            jo = Newtonsoft.Json.JsonConvert.DeserializeObject(Html)
            ' If parsing failed, this line errors and is skipped, so title stays Nothing.
            title = jo("data")("item")("title").ToString

            Dim DATA As String = Nothing
            DATA = jo("data")("apiStack")(0)("value").ToString
            ' The +3 skips the quote, colon and quote after the key in "priceText":"…". If the key
            ' starts at 10, StartPos is 10 + 9 + 3 = 22, and EndPos is the next double quote.
            StartPos = InStr(1, DATA, "priceText") + Len("priceText") + 3
            EndPos = InStr(StartPos, DATA, Chr(34))
            price = Mid(DATA, StartPos, EndPos - StartPos)
            ' An item that can't be read keeps its row's place with no values and is not compared.
            If title Is Nothing Or price Is Nothing Then
                If y = 0 Then DataGridView1.Rows.Add(ids(id))
                Continue For
            End If

            ' Column order: 0 ID, 1 last check time, 2 baseline price, 3 changed price, 4 baseline
            ' title, 5 changed title.
            If y = 0 Then
                DataGridView1.Rows.Add(ids(id), Date.Now, price, "", title)
            Else
                If y = 1 Then
                    ' A change recorded on the previous pass becomes the new baseline, so each
                    ' change alerts only once.
                    If DataGridView1.Rows(id).Cells(5).Value <> "" Then
                        DataGridView1.Rows(id).Cells(4).Value = DataGridView1.Rows(id).Cells(5).Value
                        DataGridView1.Rows(id).Cells(5).Value = ""
                        DataGridView1.Rows(id).Cells(2).Value = DataGridView1.Rows(id).Cells(3).Value
                        DataGridView1.Rows(id).Cells(3).Value = ""
                    End If

                    ' Any difference from the baseline stores the current values in columns 3 and
                    ' 5 and raises an alert.
                    If DataGridView1.Rows(id).Cells(4).Value <> title Or DataGridView1.Rows(id).Cells(2).Value <> price Then

                        DataGridView1.Rows(id).Cells(5).Value = title
                        DataGridView1.Rows(id).Cells(3).Value = price

                        Call mciExecute("play C:\WINDOWS\Media\Alarm08.wav ")
                        ' Column 1 still holds the previous check time here, because it is updated
                        ' only after this block.
                        MsgBox("注意：系统于" & DataGridView1.Rows(id).Cells(1).Value & "监测到宝贝ID" & DataGridView1.Rows(id).Cells(0).Value & "修改了标题或价格")
                    End If
                End If
            End If

            DataGridView1.Rows(id).Cells(1).Value = Date.Now
            ' Spaces the requests out while Button1 clicks can still be handled.
            Sleep(300)
        Next
        ' The timer is re-enabled only after a pass ends without being stopped.
        Timer2.Enabled = True
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        y = 1
        Button2.PerformClick()
    End Sub


    ''' <summary>
    ''' Letters and digits are kept. Other codes up to 255 become "%" plus their hex. Higher codes
    ''' become three percent-encoded UTF-8 bytes. szString is ByRef, so the caller's variable is
    ''' trimmed too.
    ''' </summary>
    Function UrlEncode(ByRef szString As String) As String
        Dim szUtf8 As String
        Dim b2Utf8 As String
        Dim szTemp As String
        Dim sHex As String

        Dim i As Integer
        Dim nLen As Integer
        Dim j As Integer

        Dim Code As Long
        szString = Trim(szString)

        nLen = Len(szString)

        For i = 1 To nLen
            szTemp = Mid(szString, i, 1)

            Code = AscW(szTemp)
            If Code >= 0 And Code <= 255 Then
                If (Code >= 48 And Code <= 57) Or (Code >= 65 And Code <= 90) Or (Code >= 97 And Code <= 122) Then
                    szUtf8 = szUtf8 & szTemp
                Else
                    szUtf8 = szUtf8 & "%" & Hex(AscW(szTemp))

                End If
            Else
                ' Each hex digit of the character code becomes four bits, so U+4E2D gives
                ' 0100111000101101.
                sHex = Hex(AscW(szTemp))

                j = Len(sHex)

                For j = 1 To j
                    szTemp = Mid(sHex, j, 1)
                    Select Case szTemp
                        Case "0"
                            b2Utf8 = b2Utf8 & "0000"
                        Case "1"
                            b2Utf8 = b2Utf8 & "0001"
                        Case "2"
                            b2Utf8 = b2Utf8 & "0010"
                        Case "3"
                            b2Utf8 = b2Utf8 & "0011"
                        Case "4"
                            b2Utf8 = b2Utf8 & "0100"
                        Case "5"
                            b2Utf8 = b2Utf8 & "0101"
                        Case "6"
                            b2Utf8 = b2Utf8 & "0110"
                        Case "7"
                            b2Utf8 = b2Utf8 & "0111"
                        Case "8"
                            b2Utf8 = b2Utf8 & "1000"
                        Case "9"
                            b2Utf8 = b2Utf8 & "1001"
                        Case "A"
                            b2Utf8 = b2Utf8 & "1010"
                        Case "B"
                            b2Utf8 = b2Utf8 & "1011"
                        Case "C"
                            b2Utf8 = b2Utf8 & "1100"
                        Case "D"
                            b2Utf8 = b2Utf8 & "1101"
                        Case "E"
                            b2Utf8 = b2Utf8 & "1110"
                        Case "F"
                            b2Utf8 = b2Utf8 & "1111"
                    End Select
                Next

                ' Fills the three-byte UTF-8 pattern 1110xxxx 10xxxxxx 10xxxxxx. For U+4E2D this
                ' gives 11100100 10111000 10101101.
                szTemp = "1110" & Strings.Left(b2Utf8, 4)
                szTemp = szTemp & "10" & Mid(b2Utf8, 5, 6)
                szTemp = szTemp & "10" & Strings.Right(b2Utf8, 6)

                b2Utf8 = ""

                Dim dwCode As Long
                dwCode = 0

                ' Reads the 24-character bit string most significant bit first; the example gives
                ' hex E4B8AD.
                For j = 1 To 24
                    If Mid(szTemp, j, 1) = "1" Then
                        dwCode = dwCode + 1 * 2 ^ (24 - j)
                    Else
                        dwCode = dwCode + 0 * 2 ^ (24 - j)
                    End If
                Next

                sHex = Hex(dwCode)

                ' Splits the six hex digits into bytes: %E4%B8%AD.
                szUtf8 = szUtf8 & "%" & Strings.Left(sHex, 2) & "%" & Mid(sHex, 3, 2) & "%" & Strings.Right(sHex, 2)
            End If

        Next

        UrlEncode = szUtf8
    End Function

    ''' <summary>
    ''' Ctrl+A selects the whole ID list.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.Control Then
            If e.KeyCode = Keys.A Then
                TextBox1.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The running loop in Button2 sees this at its next DoEvents.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        flag = True
    End Sub
End Class
