' Downloads category trees and monthly statistics from a web service and shows them in a grid that
' can be exported to an .xlsx workbook. Choosing a data kind in ComboBox1 resets TreeView1 to ten
' fixed top-level categories. Selecting a node starts a short-lived thread that posts shu back to
' the UI thread, and shu downloads pages to grow the tree or to fill CheckedListBox2 with property
' values. Button2_Click climbs from the chosen node to its level-1 ancestor, requests one page per
' month between the two date pickers, and splits each page's HTML into DataGridView1 rows.
' Button4_Click writes the grid out through NPOI, Button3_Click clears it, and Sleep spaces out
' the synchronous requests while the UI keeps running.
Imports System.Text
Imports NPOI.XSSF.UserModel
Imports NPOI.SS.UserModel
Imports System.IO
Public Class 生e经
    Public times = 1, check = 1
    ''' <summary>
    ''' Assigned only in TreeView1_AfterSelect; the thread it holds just queues shu on the UI thread
    ''' and then ends.
    ''' </summary>
    Private runThread As Threading.Thread
    Private runThread1 As Threading.Thread
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        生e经_登录.Show()

        生e经_登录.WebBrowser1.Navigate("http://c1.shengejing.com/index.php")

    End Sub

    ''' <summary>
    ''' These five texts are compared literally against ComboBox1.Text throughout the form, so
    ''' renaming one means changing every such comparison.
    ''' </summary>
    Private Sub 生e经_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ComboBox1.Items.Add("行业数据")
        ComboBox1.Items.Add("属性数据")
        ComboBox1.Items.Add("品牌数据")
        ComboBox1.Items.Add("top店铺")
        ComboBox1.Items.Add("top宝贝")

    End Sub
    ''' <summary>
    ''' Returns a form-style escape of the code page 936 bytes of urlText: ASCII letters and digits
    ''' pass through, a space becomes "+", and every other byte becomes %XX, so "a b/" gives
    ''' "a+b%2F".
    ''' </summary>
    Function URLEncode(ByVal urlText As String) As String

        Dim aStr() As Byte
        Dim I As Long, K As Integer

        aStr = System.Text.Encoding.GetEncoding(936).GetBytes(urlText)
        Dim strText As String = ""
        For I = 0 To UBound(aStr)
            K = aStr(I)

            Select Case K

                Case Asc("0") To Asc("9"), Asc("A") To Asc("Z"), Asc("a") To Asc("z")

                    strText = strText & Chr(K)

                Case Asc(" ")

                    strText = strText & "+"

                Case Else

                    ' Hex gives a single digit below 16, so a 0 is inserted to keep each escape
                    ' two digits wide, e.g. byte 10 gives %0A.
                    If (K < 16 And K >= 0) Then

                        strText = strText & "%0" & Hex(K)

                    Else

                        strText = strText & "%" & Hex(K)

                    End If
            End Select
        Next

        Return strText

    End Function
    ''' <summary>
    ''' Sends a synchronous POST with no body through the Microsoft.XMLHttp COM object and returns
    ''' the response as text.
    ''' </summary>
    Public Function LobDotCn(ByVal url_Link As String, ByVal IsGb2312 As Boolean)
        ' Resume Next skips any failing COM call, so the function returns Nothing when no response
        ' could be read.
        On Error Resume Next
        Dim objReposone
        Dim objHttp

        Const Get_Url = "POST"
        objHttp = CreateObject("Microsoft.XMLHttp")
        With objHttp
            .Open(Get_Url, url_Link, False)

            .Send()

            ' Callers pass 1, which converts to True, so the raw body bytes are decoded with the
            ' system default ANSI encoding instead of using ResponseText.
            If IsGb2312 = True Then
                objReposone = .ResponseBody
                LobDotCn = System.Text.Encoding.Default.GetString(objReposone)
            Else
                objReposone = .ResponseText
                LobDotCn = objReposone.ToString
            End If
        End With

        objHttp = Nothing
    End Function
    ''' <summary>
    ''' Delegate with no parameters that wraps shu or zhua for BeginInvoke.
    ''' </summary>
    Delegate Sub wt()
    ''' <summary>
    ''' Runs on the worker thread; BeginInvoke only queues shu on the UI thread and returns at once,
    ''' so all downloading and tree changes happen on the UI thread. The string argument is never
    ''' read.
    ''' </summary>
    Private Sub weituo(ByVal b As String)
        Me.BeginInvoke(New wt(AddressOf shu)) '委托调用,在线程中调用函数下载字
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Start without an argument hands Nothing to weituo's parameter.
        runThread = New Threading.Thread(AddressOf Me.weituo)

        ' Turns off the cross-thread check for the whole form, so control access from other
        ' threads raises no exception.
        CheckForIllegalCrossThreadCalls = False
        runThread.SetApartmentState(Threading.ApartmentState.STA)
        runThread.Start()
    End Sub
    ''' <summary>
    ''' Grows the tree under the selected node, or for a leaf in 属性数据 mode loads that leaf's
    ''' property values, and sets Button2 according to the new selection. Any runtime error jumps to
    ''' L0 and shows a failure message.
    ''' </summary>
    Sub shu()

        On Error GoTo L0
        Dim b, c, a, d, ss, m, n, j, k, h, kk, g, tt, hh, ff, gg, ff2, gg2, l, bb, cc
        Dim nTopNode As TreeNode
        nTopNode = Me.TreeView1.SelectedNode
        ' The level decides the path: 0 is a fixed top category whose subtree is rebuilt from the
        ' site, and anything deeper only updates the property list and Button2.
        tt = nTopNode.Level
        bb = 1
        If tt > 0 Then
            ' A leaf has no LastNode, so property values load only for leaves and only in 属性数据
            ' mode.
            If nTopNode.LastNode Is Nothing And ComboBox1.Text = "属性数据" Then
                CheckedListBox2.Items.Clear()
                CheckedListBox2.Items.Add("全部")
                Dim ss1 As TreeNode
                ss1 = nTopNode.Parent
                For j = 1 To 10
                    ' Name is compared as a number, so a name from 1 to 10 (one of the fixed
                    ' top-level keys) ends the climb. g keeps the name of the last ancestor
                    ' passed, the level-1 category, and stays empty when the parent is already
                    ' top-level.
                    If ss1.Name <= 10 Then
                        Exit For
                    Else
                        g = ss1.Name
                        ss1 = ss1.Parent
                    End If
                Next
                Dim newcon As String = "http://c" & 生e经_登录.c & ".shengejing.com/index.php?year=2016&month=06&subcid=" & nTopNode.Name & "&" & "cid=" & g & "&tab=3&func=3&subfunc=prop&prop=&external=&startprice=&endprice=&custpriceinterval=10&priceview=default"

                a = LobDotCn(newcon, 1)

                Sleep(1000)

                ' b starts 20 characters past the 属性 header and g marks the end of the value
                ' block. Each pass takes the text between the next ">" and "</a>", then moves b 20
                ' characters on to pass the closing tag, for at most 100 values.
                b = InStr(1, a, "属性</td>") + 20
                g = InStr(b, a, "</a> | </td>")


                For j = 1 To 100
                    b = InStr(b, a, ">") + 1
                    If b > g Then
                        Exit For
                    End If
                    c = InStr(b, a, "</a>")
                    hh = Mid(a, b, c - b)
                    CheckedListBox2.Items.Add(hh)
                    b = b + 20

                Next
                CheckedListBox2.Visible = True
            End If
            ' In 属性数据 mode Button2 waits until an entry in CheckedListBox2 is selected; in the
            ' other modes it is enabled for any node whose key is not one of "1" to "10".
            If ComboBox1.Text = "属性数据" Then
                If CheckedListBox2.SelectedItem Is Nothing Then
                    Button2.Enabled = False
                Else
                    Button2.Enabled = True
                End If
            Else
                If Me.TreeView1.SelectedNode.Name <> "1" And Me.TreeView1.SelectedNode.Name <> "2" And Me.TreeView1.SelectedNode.Name <> "3" And Me.TreeView1.SelectedNode.Name <> "4" And Me.TreeView1.SelectedNode.Name <> "5" And Me.TreeView1.SelectedNode.Name <> "6" And Me.TreeView1.SelectedNode.Name <> "7" And Me.TreeView1.SelectedNode.Name <> "8" And Me.TreeView1.SelectedNode.Name <> "9" And Me.TreeView1.SelectedNode.Name <> "10" Then
                    Button2.Enabled = True
                Else
                    Button2.Enabled = False
                End If
            End If
            Exit Sub
        End If
        ' Clearing first keeps a second click on a top category from adding duplicate subtrees.
        If tt = 0 Then
            nTopNode.Nodes.Clear()
        End If
        Dim f As String
        f = nTopNode.Name
        ' The category page for top key f lists its subcategories; each one is read from a
        ' "class='subcate'" link, and the loop stops when no further link is found or after 10000
        ' links.
        Dim newcon1 As String = "http://c" & 生e经_登录.c & ".shengejing.com/index.php?tab=3&func=2&gid=" & f

        a = LobDotCn(newcon1, 1)

        Sleep(1000)

        b = 1

        For j = 1 To 10000 Step 1

            b = InStr(b, a, "class='subcate'")

            If b = 0 Then

                Exit For

            End If


            ' Skips "cid=" and reads up to the next "&", so a link containing cid=123&x gives g =
            ' "123". The display name is the text between the ">" after "cate=" and the next "<".
            b = InStr(b, a, "cid") + 4

            c = InStr(b, a, "&")

            g = Mid(a, b, c - b)


            b = InStr(b, a, "cate=")

            b = InStr(b, a, ">") + 1

            c = InStr(b, a, "<")

            h = Mid(a, b, c - b)

            Dim nTreeNode As TreeNode
            ' The cid becomes the node's Name, which Button2_Click later sends as cid or subcid.
            nTreeNode = nTopNode.Nodes.Add(CStr(g), CStr(h))

            ' Each subcategory costs one more request plus a one-second Sleep, so a top category
            ' with N subcategories takes at least N+1 seconds.
            Dim newcon As String = "http://c" & 生e经_登录.c & ".shengejing.com/index.php?tab=3&func=3&gid=" & f & "&cid=" & g
            Dim d1
            d1 = 1

            ss = LobDotCn(newcon, 1)

            Sleep(1000)

            ' Options are read only after the "所有子行业" label, and the loop exits once no "所有品牌"
            ' marker remains at or after the current position, because InStr then returns 0, which
            ' is less than d1.
            d1 = InStr(d1, ss, "所有子行业") + 20
            For k = 1 To 10000

                d1 = InStr(d1, ss, "value=") + 6

                If d1 > InStr(d1, ss, "所有品牌") Then
                    Exit For
                End If

                ' The option value m runs up to the next space; the option text n runs from the
                ' tag's closing ">" to the next "<".
                d = InStr(d1, ss, " ")

                m = Mid(ss, d1, d - d1)

                d1 = InStr(d1, ss, ">") + 1

                d = InStr(d1, ss, "<")

                n = Mid(ss, d1, d - d1)

                ' Options whose text contains "&nbsp;|--" are nested under the last plain option.
                ' For 行业数据, a plain option (ff, gg) becomes a tree node only when a nested option
                ' follows it, and kk makes sure it is added just once.
                If InStr(1, n, "&nbsp;|--") > 0 Then
                    If ComboBox1.Text = "行业数据" Then
                        If kk = 1 Then
                            nTreeNode.Nodes.Add(CStr(ff), CStr(gg))
                            kk = kk + 1
                        End If
                    Else
                        n = Trim(Replace(n, "&nbsp;|--", ""))
                        If bb = 2 Then
                            l = nTreeNode.Nodes.Add(CStr(ff), CStr(gg))
                            bb = 1
                        End If
                        l.Nodes.Add(CStr(m), CStr(n))
                    End If
                Else
                    If ComboBox1.Text = "行业数据" Then
                        ff = m
                        gg = n
                        kk = 1
                    Else
                        If bb = 1 Then
                            bb = 2
                        Else
                            nTreeNode.Nodes.Add(CStr(ff), CStr(gg))
                        End If
                        ff = m
                        gg = n
                    End If
                End If

                ' The full-width-space prefix marks one level deeper. For 行业数据, the last option
                ' above it (ff2, gg2) is added once, with its "&nbsp;" removed, and cc stops
                ' repeats.
                If InStr(1, n, "　　&nbsp;|--") > 0 Then
                    If ComboBox1.Text = "行业数据" Then
                        If cc = 1 Then
                            gg2 = Trim(Replace(gg2, "&nbsp;", ""))
                            nTreeNode.Nodes.Add(CStr(ff2), CStr(gg2))
                            cc = cc + 1
                        End If
                    End If
                Else
                    If ComboBox1.Text = "行业数据" Then
                        ff2 = m
                        gg2 = n
                        cc = 1
                    End If
                End If
            Next
            ' A plain option that ends the list is added too, under its own subcategory.
            If ComboBox1.Text <> "行业数据" And bb = 2 Then nTreeNode.Nodes.Add(CStr(ff), CStr(gg)) : bb = 1

        Next

        Button2.Enabled = False

        Return

L0:     MsgBox("获取类目树失败，请确定生e经能看到类目树或稍后再试！")
    End Sub

    ''' <summary>
    ''' Each data kind starts from the same ten top-level nodes keyed "1" to "10"; those keys are
    ''' how shu, Button2_Click and zhua recognise a top category.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        TreeView1.Nodes.Clear()

        TreeView1.Nodes.Add(CStr(1), "虚拟")

        TreeView1.Nodes.Add(CStr(2), "数码")

        TreeView1.Nodes.Add(CStr(3), "美容")

        TreeView1.Nodes.Add(CStr(4), "服装")

        TreeView1.Nodes.Add(CStr(5), "配饰")

        TreeView1.Nodes.Add(CStr(6), "家居")

        TreeView1.Nodes.Add(CStr(7), "母婴")

        TreeView1.Nodes.Add(CStr(8), "食品")

        TreeView1.Nodes.Add(CStr(9), "文体")

        TreeView1.Nodes.Add(CStr(10), "服务")

        CheckedListBox2.Visible = False

    End Sub
    Private Sub weituo1(ByVal b As String)
        Me.BeginInvoke(New wt(AddressOf zhua)) '委托调用,在线程中调用函数下载字
    End Sub
    ''' <summary>
    ''' Draws a 1-based row number, right-aligned, into each row header cell (column index -1).
    ''' Handled stops the default header painting from drawing over it.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), e.CellStyle.Font, indexRect, e.CellStyle.ForeColor, TextFormatFlags.Right)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Waits for Interval milliseconds while pumping UI messages, so the form stays responsive and
    ''' other events can run during the wait.
    ''' </summary>
    Public Shared Sub Sleep(ByVal Interval)

        Dim Start = DateTime.Now

        ' A tick is 100 ns, so each millisecond is 10000 ticks; Sleep(1000) waits 10,000,000
        ' ticks, which is one second.
        Dim IntervalLong As Long = Interval * 10000

        Do While DateTime.Now.Ticks - Start.Ticks < IntervalLong

            Application.DoEvents()

        Loop
    End Sub
    ''' <summary>
    ''' Builds the grid columns for the chosen data kind, then for each month in the picker range
    ''' downloads one page and adds a row for each group of cells. A statement that raises an error
    ''' is skipped and execution continues, so one bad cell does not stop the remaining months.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        ProgressBar1.Visible = True
        Dim s, cplx, tj, a, b, 最后 As Object, ym
        Dim j, st, tsl, jz, t, i
        Dim url, k, m3, ss
        Dim lvs, Ser, lv
        Dim str, cid
        Dim nTopNode As TreeNode
        Dim xdjl2 = DateTimePicker1.Value
        nTopNode = Me.TreeView1.SelectedNode
        ' A top-level category has no level-1 ancestor to send as cid, so nothing is requested.
        If Me.TreeView1.SelectedNode.Name = "1" Or Me.TreeView1.SelectedNode.Name = "2" Or Me.TreeView1.SelectedNode.Name = "3" Or Me.TreeView1.SelectedNode.Name = "4" Or Me.TreeView1.SelectedNode.Name = "5" Or Me.TreeView1.SelectedNode.Name = "6" Or Me.TreeView1.SelectedNode.Name = "7" Or Me.TreeView1.SelectedNode.Name = "8" Or Me.TreeView1.SelectedNode.Name = "9" Or Me.TreeView1.SelectedNode.Name = "10" Then
            Exit Sub
        Else
            t = 1
            ' Stops at the node whose grandparent is missing, which is the level-1 category. When
            ' a level-1 node is selected, s is its own name and cid is empty. When a deeper node
            ' is selected, s is its level-1 ancestor and cid is the selected node's own name.
            Do While nTopNode.Parent.Parent IsNot Nothing
                nTopNode = nTopNode.Parent
                t = 2
            Loop

            s = nTopNode.Name

            If t = 2 Then
                cid = Me.TreeView1.SelectedNode.Name
            Else
                cid = ""
            End If

        End If
        a = 生e经_登录.c
        ' Month count between the pickers; the loops run from 0 to b inclusive, so a March-to-May
        ' range gives b = 2 and requests March, April and May.
        b = DateDiff(DateInterval.Month, DateTimePicker1.Value, DateTimePicker2.Value)
        ProgressBar1.Maximum = b
        If ComboBox1.Text = "行业数据" Then
            With DataGridView1
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(CStr(0), "名称")
                .Columns.Add(CStr(1), "成交量")
                .Columns.Add(CStr(2), "销售额指数")
                .Columns.Add(CStr(3), "高质宝贝数")
                .Columns.Add(CStr(4), "年月")
                .Columns.Add(CStr(5), "属性")
                .Columns.Add(CStr(6), "数据类别")
                .Columns.Add(CStr(7), "类目")
            End With
            For i = 0 To b
                ProgressBar1.Value = i
                ' Each month is taken from the start picker's value plus i months, with
                ' single-digit months padded so 6 is sent as "06".
                tj = Year(xdjl2.AddMonths(i))
                ym = Month(xdjl2.AddMonths(i))
                If ym < 10 Then
                    cplx = "0" & ym
                Else
                    cplx = ym
                End If
                url = "http://c" & a & ".shengejing.com/index.php?year=" & tj & "&month=" & cplx & "&subcid=" & cid & "&brand=&cid=" & s & "&tab=3&func=3&subfunc=submarket&prop=&external=&startprice=&endprice=&custpriceinterval=10&priceview=default"
                m3 = gethtml(url)
                Sleep(1000)
                ' Splitting on the cell style leaves each piece starting with the tag's ">"
                ' followed by the cell text. Mid from character 2 up to the first "<" extracts
                ' that text, so ">123</td>..." yields "123".
                lvs = Split(m3, "padding-top:5px;padding-bottom:5px;padding-left:5px;'", , 0)
                ss = UBound(lvs)
                For st = 1 To ss Step 1
                    ' Four consecutive pieces form one row. The date column is the first day of
                    ' the requested month, and the last column is the selected node's text.
                    DataGridView1.Rows.Add(Mid(lvs(st), 2, InStr(1, lvs(st), "<", 0) - 2), Mid(lvs(st + 1), 2, InStr(1, lvs(st + 1), "<", 0) - 2), Mid(lvs(st + 2), 2, InStr(1, lvs(st + 2), "<", 0) - 2), Mid(lvs(st + 3), 2, InStr(1, lvs(st + 3), "<", 0) - 2), CDate(tj & "-" & ym), "", "行业数据", TreeView1.SelectedNode.Text)

                    ' Together with the Next step this advances st by 4, one row's worth of cells.
                    st = st + 3
                Next
            Next
        Else
            If ComboBox1.Text = "属性数据" Then
                With DataGridView1
                    .Columns.Clear()
                    .Rows.Clear()
                    .Columns.Add(CStr(0), "名称")
                    .Columns.Add(CStr(1), "成交量")
                    .Columns.Add(CStr(2), "销售额指数")
                    .Columns.Add(CStr(3), "高质宝贝数")
                    .Columns.Add(CStr(4), "年月")
                    .Columns.Add(CStr(5), "属性")
                    .Columns.Add(CStr(6), "数据类别")
                    .Columns.Add(CStr(7), "类目")
                End With
                ' Only checked properties are requested, each once per month, so k checked values
                ' over b+1 months make k*(b+1) requests.
                For j = 0 To CheckedListBox2.Items.Count - 1
                    ProgressBar1.Value = j
                    If CheckedListBox2.GetItemChecked(j) = True Then
                        ' Encoding twice turns each byte into an escape of its own escape: a byte
                        ' 0xC4 first becomes "%C4", then "%25%43%34". The query string therefore
                        ' carries the once-encoded form.
                        k = GBKEncode(GBKEncode(CheckedListBox2.Items(j).ToString))
                        For i = 0 To b
                            tj = Year(xdjl2.AddMonths(i))
                            ym = Month(xdjl2.AddMonths(i))
                            If ym < 10 Then
                                cplx = "0" & ym
                            Else
                                cplx = ym
                            End If
                            url = "http://c" & a & ".shengejing.com/index.php?year=" & tj & "&month=" & cplx & "&subcid=" & cid & "&brand=&cid=" & s & "&tab=3&func=3&subfunc=prop&prop=" & k & "&external=&startprice=&endprice=&custpriceinterval=10&priceview=default"
                            m3 = gethtml(url)
                            Sleep(1000)
                            lvs = Split(m3, "padding-top:5px;padding-bottom:5px;padding-left:5px;'", , 0)
                            ss = UBound(lvs)
                            For st = 1 To ss Step 1
                                DataGridView1.Rows.Add(Mid(lvs(st), 2, InStr(1, lvs(st), "<", 0) - 2), Mid(lvs(st + 1), 2, InStr(1, lvs(st + 1), "<", 0) - 2), Mid(lvs(st + 2), 2, InStr(1, lvs(st + 2), "<", 0) - 2), Mid(lvs(st + 3), 2, InStr(1, lvs(st + 3), "<", 0) - 2), CDate(tj & "-" & ym), CheckedListBox2.Items(j).ToString, "属性数据", TreeView1.SelectedNode.Text)

                                st = st + 3
                            Next
                        Next
                    End If
                Next
            Else
                If ComboBox1.Text = "品牌数据" Then
                    With DataGridView1
                        .Columns.Clear()
                        .Rows.Clear()
                        .Columns.Add(CStr(0), "名称")
                        .Columns.Add(CStr(1), "成交量")
                        .Columns.Add(CStr(2), "销售额指数")
                        .Columns.Add(CStr(3), "高质宝贝数")
                        .Columns.Add(CStr(4), "年月")
                        .Columns.Add(CStr(5), "属性")
                        .Columns.Add(CStr(6), "数据类别")
                        .Columns.Add(CStr(7), "类目")
                    End With

                    For j = 0 To b
                        ProgressBar1.Value = j
                        tj = Year(xdjl2.AddMonths(j))
                        ym = Month(xdjl2.AddMonths(j))
                        If ym < 10 Then
                            cplx = "0" & ym
                        Else
                            cplx = ym
                        End If
                        ' The brand request sends only the date and category parameters, without
                        ' the price and property fields the other kinds send.
                        url = "http://c" & a & ".shengejing.com/index.php?year=" & tj & "&month=" & cplx & "&subcid=" & cid & "&cid=" & s & "&tab=3&func=3&subfunc=brand"
                        m3 = gethtml(url)
                        Sleep(1000)
                        lvs = Split(m3, "padding-top:5px;padding-bottom:5px;padding-left:5px;'", , 0)
                        ss = UBound(lvs)
                        For st = 1 To ss Step 1
                            DataGridView1.Rows.Add(Mid(lvs(st), 2, InStr(1, lvs(st), "<", 0) - 2), Mid(lvs(st + 1), 2, InStr(1, lvs(st + 1), "<", 0) - 2), Mid(lvs(st + 2), 2, InStr(1, lvs(st + 2), "<", 0) - 2), Mid(lvs(st + 3), 2, InStr(1, lvs(st + 3), "<", 0) - 2), CDate(tj & "-" & ym), "", "品牌数据", TreeView1.SelectedNode.Text)

                            st = st + 3
                        Next
                    Next
                Else
                    If ComboBox1.Text = "top店铺" Then
                        With DataGridView1

                            .Columns.Clear()
                            .Rows.Clear()
                            .Columns.Add(CStr(0), "店铺")
                            .Columns.Add(CStr(1), "热卖指数")
                            .Columns.Add(CStr(2), "高质宝贝数")
                            .Columns.Add(CStr(3), "卖家")
                            .Columns.Add(CStr(4), "年月")
                            .Columns.Add(CStr(5), "数据类别")
                            .Columns.Add(CStr(6), "类目")


                        End With
                        For j = 0 To b
                            ProgressBar1.Value = j
                            tj = Year(xdjl2.AddMonths(j))
                            ym = Month(xdjl2.AddMonths(j))
                            If ym < 10 Then
                                cplx = "0" & ym
                            Else
                                cplx = ym
                            End If
                            url = "http://c" & a & ".shengejing.com/index.php?year=" & tj & "&month=" & cplx & "&subcid=" & cid & "&brand=&cid=" & s & "&tab=3&func=3&subfunc=topshop&prop=&external=&startprice=&endprice=&custpriceinterval=10&priceview=default"
                            m3 = gethtml(url)
                            Sleep(1000)
                            lvs = Split(m3, "padding-top:5px;padding-bottom:5px;padding-left:5px;'", , 0)
                            ss = UBound(lvs)
                            For st = 1 To ss Step 1
                                ' The shop name sits inside a nested tag, so the text is taken
                                ' between the first ">" and the first "<" found from character 3.
                                ' Each shop takes six pieces, and the body adds 5 to st before
                                ' Next adds 1.
                                DataGridView1.Rows.Add(Mid(lvs(st), InStr(3, lvs(st), ">") + 1, InStr(3, lvs(st), "<") - InStr(3, lvs(st), ">") - 1), Mid(lvs(st + 1), 2, InStr(1, lvs(st + 1), "<", 0) - 2), Mid(lvs(st + 2), 2, InStr(1, lvs(st + 2), "<", 0) - 2), Mid(lvs(st + 3), 2, InStr(1, lvs(st + 3), "<", 0) - 2), CDate(tj & "-" & ym), "top店铺", TreeView1.SelectedNode.Text)
                                st = st + 5
                            Next
                        Next
                    Else
                        If ComboBox1.Text = "top宝贝" Then
                            With DataGridView1
                                .Columns.Clear()
                                .Rows.Clear()
                                .Columns.Add(CStr(0), "宝贝标题")
                                .Columns.Add(CStr(1), "价格")
                                .Columns.Add(CStr(2), "成交量")
                                .Columns.Add(CStr(3), "卖家")
                                .Columns.Add(CStr(4), "年月")
                                .Columns.Add(CStr(5), "数据类别")
                                .Columns.Add(CStr(6), "类目")
                            End With
                            For j = 0 To b
                                ProgressBar1.Value = j
                                tj = Year(xdjl2.AddMonths(j))
                                ym = Month(xdjl2.AddMonths(j))
                                If ym < 10 Then
                                    cplx = "0" & ym
                                Else
                                    cplx = ym
                                End If
                                url = "http://c" & a & ".shengejing.com/index.php?year=" & tj & "&month=" & cplx & "&subcid=" & cid & "&brand=&cid=" & s & "&tab=3&func=3&subfunc=topbb&prop=&external=&startprice=&endprice=&custpriceinterval=10&priceview=default"
                                m3 = gethtml(url)
                                Sleep(1000)
                                lvs = Split(m3, "padding-top:5px;padding-bottom:5px;padding-left:5px;'", , 0)
                                ss = UBound(lvs)
                                ' Item rows start at piece 2 and take seven pieces each (6 added
                                ' here plus the Next step); the first cell is read the same way as
                                ' the shop name.
                                For st = 2 To ss Step 1
                                    DataGridView1.Rows.Add(Mid(lvs(st), InStr(3, lvs(st), ">") + 1, InStr(3, lvs(st), "<") - InStr(3, lvs(st), ">") - 1), Mid(lvs(st + 1), 2, InStr(1, lvs(st + 1), "<", 0) - 2), Mid(lvs(st + 2), 2, InStr(1, lvs(st + 2), "<", 0) - 2), Mid(lvs(st + 3), 2, InStr(1, lvs(st + 3), "<", 0) - 2), CDate(tj & "-" & ym), "top宝贝", TreeView1.SelectedNode.Text)

                                    st = st + 6
                                Next
                            Next

                        End If
                    End If
                End If
            End If
        End If

        ' Button3 (clear) and Button4 (export) are enabled only after a fetch finishes.
        MsgBox("已完成")


        Button3.Enabled = True
        Button4.Enabled = True
        ProgressBar1.Visible = False
    End Sub
    ''' <summary>
    ''' Does the same as Button2_Click for 行业数据 and 属性数据 only, but appends rows to the grid's
    ''' current columns without creating or clearing them, waits no time between requests, and
    ''' leaves the progress bar alone.
    ''' </summary>
    Sub zhua()
        On Error GoTo L0
        Dim s, cplx, cp, a, b, m, c, d, e, fz, dz, pp, mm, t, tt
        Dim i, j, s2
        Dim url, fc
        Dim fcs, Ser, f
        Dim str, f1, cid
        Dim nTopNode As TreeNode
        Dim xdjl2 = DateTimePicker1.Value
        nTopNode = Me.TreeView1.SelectedNode
        If Me.TreeView1.SelectedNode.Name = "1" Or Me.TreeView1.SelectedNode.Name = "2" Or Me.TreeView1.SelectedNode.Name = "3" Or Me.TreeView1.SelectedNode.Name = "4" Or Me.TreeView1.SelectedNode.Name = "5" Or Me.TreeView1.SelectedNode.Name = "6" Or Me.TreeView1.SelectedNode.Name = "7" Or Me.TreeView1.SelectedNode.Name = "8" Or Me.TreeView1.SelectedNode.Name = "9" Or Me.TreeView1.SelectedNode.Name = "10" Then
            Exit Sub
        Else
            t = 1
            Do While nTopNode.Parent.Parent IsNot Nothing
                nTopNode = nTopNode.Parent
                t = 2
            Loop

            s = nTopNode.Name

            If t = 2 Then
                cid = Me.TreeView1.SelectedNode.Name
            Else
                cid = ""
            End If

        End If
        a = 生e经_登录.c
        b = DateDiff(DateInterval.Month, DateTimePicker1.Value, DateTimePicker2.Value)

        ' Other data kinds are not handled here; the method goes straight to the completion
        ' message.
        If ComboBox1.Text = "行业数据" Then
            For i = 0 To b
                fz = Year(xdjl2.AddMonths(i))
                dz = Month(xdjl2.AddMonths(i))
                If dz < 10 Then
                    cp = "0" & dz
                Else
                    cp = dz
                End If
                mm = "http://c" & a & ".shengejing.com/index.php?year=" & fz & "&month=" & cp & "&subcid=" & cid & "&brand=&cid=" & s & "&tab=3&func=3&subfunc=submarket&prop=&external=&startprice=&endprice=&custpriceinterval=10&priceview=default"
                pp = gethtml(mm)
                fcs = Split(pp, "padding-top:5px;padding-bottom:5px;padding-left:5px;'", , 0)
                m = UBound(fcs)
                ' Same four-piece row stride as in Button2_Click: the body adds 3 and Next adds 1.
                For j = 1 To m Step 1
                    DataGridView1.Rows.Add(Mid(fcs(j), 2, InStr(1, fcs(j), "<", 0) - 2), Mid(fcs(j + 1), 2, InStr(1, fcs(j + 1), "<", 0) - 2), Mid(fcs(j + 2), 2, InStr(1, fcs(j + 2), "<", 0) - 2), Mid(fcs(j + 3), 2, InStr(1, fcs(j + 3), "<", 0) - 2), CDate(fz & "-" & dz), "", "行业数据", TreeView1.SelectedNode.Text)

                    j = j + 3
                Next
            Next
        Else
            If ComboBox1.Text = "属性数据" Then
                For t = 0 To CheckedListBox2.Items.Count - 1
                    If CheckedListBox2.GetItemChecked(t) = True Then
                        fc = GBKEncode(GBKEncode(CheckedListBox2.Items(t).ToString))
                        For i = 0 To b
                            fz = Year(xdjl2.AddMonths(i))
                            dz = Month(xdjl2.AddMonths(i))
                            If dz < 10 Then
                                cp = "0" & dz
                            Else
                                cp = dz
                            End If
                            mm = "http://c" & a & ".shengejing.com/index.php?year=" & fz & "&month=" & cp & "&subcid=" & cid & "&brand=&cid=" & s & "&tab=3&func=3&subfunc=prop&prop=" & fc & "&external=&startprice=&endprice=&custpriceinterval=10&priceview=default"
                            pp = gethtml(mm)
                            fcs = Split(pp, "padding-top:5px;padding-bottom:5px;padding-left:5px;'", , 0)

                            m = UBound(fcs)
                            For j = 1 To m Step 1
                                DataGridView1.Rows.Add(Mid(fcs(j), 2, InStr(1, fcs(j), "<", 0) - 2), Mid(fcs(j + 1), 2, InStr(1, fcs(j + 1), "<", 0) - 2), Mid(fcs(j + 2), 2, InStr(1, fcs(j + 2), "<", 0) - 2), Mid(fcs(j + 3), 2, InStr(1, fcs(j + 3), "<", 0) - 2), CDate(fz & "-" & dz), CheckedListBox2.Items(t).ToString, "属性数据", TreeView1.SelectedNode.Text)

                                j = j + 3
                            Next
                        Next
                    End If
                Next
            Else
            End If
        End If
' Reached both on normal completion and through On Error, so the same message and button state
' follow either way.
L0:     MsgBox("已完成")
        Button3.Enabled = True
        Button4.Enabled = True
        Return
    End Sub

    ''' <summary>
    ''' Double-click unchecks every entry and disables Button2 until something is selected again.
    ''' </summary>
    Private Sub CheckedListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox2.DoubleClick
        For j = 0 To CheckedListBox2.Items.Count - 1
            CheckedListBox2.SetItemChecked(j, False)
        Next
        Button2.Enabled = False
    End Sub
    ''' <summary>
    ''' Selecting the first entry, "全部", checks every entry; any selection enables Button2.
    ''' </summary>
    Private Sub CheckedListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox2.SelectedIndexChanged
        If CheckedListBox2.SelectedIndex = 0 Then
            For j = 0 To CheckedListBox2.Items.Count - 1
                CheckedListBox2.SetItemChecked(j, True)
            Next
        End If
        Button2.Enabled = True
    End Sub

    ''' <summary>
    ''' Sends a synchronous GET through the Msxml2.XMLHTTP COM object. An error jumps to L0 before
    ''' the result is assigned, so the function then returns Nothing.
    ''' </summary>
    Public Function gethtml(ByVal url As String) As String
        On Error GoTo L0
        Dim xmlhttp = CreateObject("Msxml2.XMLHTTP")
        xmlhttp.Open("GET", url, False)
        xmlhttp.send()
        gethtml = xmlhttp.responseText
        xmlhttp = Nothing
L0:     '网页加载成功后，返回网页htm，该htm网页为UTF-8编码
        '其它编码的网页将会出错！！！
    End Function
    ''' <summary>
    ''' Percent-encodes every byte of the system default ANSI encoding of sInput, letters and digits
    ''' included, so "A" (byte 0x41) becomes "%41".
    ''' </summary>
    Public Function GBKEncode(ByVal sInput As String) As String
        Dim sTemp As String = ""
        Dim i As Integer
        ' GetBytes runs again for the loop bound and for each byte read; the result is the same
        ' every time.
        For i = 0 To System.Text.Encoding.Default.GetBytes(sInput).Length - 1
            sTemp += "%" + Hex(System.Text.Encoding.Default.GetBytes(sInput)(i))
        Next
        GBKEncode = sTemp
    End Function


    ''' <summary>
    ''' Removes the rows but keeps the columns, then disables Clear and Export until the next fetch
    ''' ends.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DataGridView1.Rows.Clear()
        Button3.Enabled = False
        Button4.Enabled = False
        ProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the grid to an .xlsx file chosen by the user: row 0 holds the column headers and grid
    ''' row j becomes sheet row j+1, with every value written as text.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim excelbook As XSSFWorkbook = New XSSFWorkbook()
        Dim sheet As ISheet = excelbook.CreateSheet("data")
        Dim row1 As IRow = sheet.CreateRow(0)
        Dim i As Integer, str, cell As Object

        Dim saveFileDialog1 As New SaveFileDialog
        saveFileDialog1.Filter = "Excel Files|*.xlsx"
        If saveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        '本程序将DataGridView控件中的内容导出到Excel 文件中
        str = saveFileDialog1.FileName

        For i = 0 To Me.DataGridView1.Columns.Count - 1
            Dim cell1 As ICell = row1.CreateCell(i)
            cell1.SetCellValue(Me.DataGridView1.Columns(i).HeaderText)
        Next
        For j = 0 To Me.DataGridView1.Rows.Count - 1
            Dim row As IRow = sheet.CreateRow(j + 1)
            For i = 0 To Me.DataGridView1.Columns.Count - 1
                Dim cell2 As ICell = row.CreateCell(i)
                ' Column 4 is 年月 in all five column layouts; its value is converted to a date and
                ' written as a yyyy/MM/dd string, not as an Excel date.
                If i = 4 Then
                    cell2.SetCellValue(Format(CDate(Me.DataGridView1(i, j).Value.ToString), "yyyy/MM/dd"))
                Else
                    cell2.SetCellValue(Me.DataGridView1(i, j).Value.ToString)
                End If
            Next
        Next
        'write to file
        cell = File.Create(str)
        excelbook.Write(cell)
        MsgBox("导出成功")

    End Sub

    ''' <summary>
    ''' Ends the application through Application.Exit.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub

End Class
