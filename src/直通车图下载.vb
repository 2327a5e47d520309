' Downloads item pictures from product search results, one keyword per line of TextBox1, into a
' folder the user picks. For the mobile option, pages 1 to 10 of each keyword are fetched as JSON
' through Gethtml, with a pause between requests through Sleep, and each listed item flagged isP4p
' is downloaded under a name checked by 文件路径. The desktop option loads pages through the
' WebBrowser on 淘宝搜索IE via Getie and cuts embedded JSON out of the page. Errors are carried
' through to a single message at the end.
Imports System.Web
Imports System.Text
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class 直通车图下载
    ''' <summary>
    ''' Busy-waits while pumping messages: DateTime ticks are 100 ns, so Interval 500 becomes
    ''' 5,000,000 ticks, about half a second, with the form staying responsive.
    ''' </summary>
    Public Shared Sub Sleep(ByVal Interval)

        Dim start As DateTime = DateTime.Now
        Dim span As Long = Interval * 10000

        Do While DateTime.Now.Ticks - start.Ticks < span
            Application.DoEvents()

        Loop
    End Sub
    ''' <summary>
    ''' Synchronous GET through COM XMLHTTP (third Open argument False); on any error control jumps
    ''' to gs and the caller gets no text.
    ''' </summary>
    Function Gethtml(ByVal url As String) As String
        On Error GoTo gs
        Dim HTTP
        HTTP = CreateObject("Msxml2.XMLHTTP")

        Call HTTP.Open("GET", url, False)
        Call HTTP.send()
        Gethtml = HTTP.responseText
        HTTP = Nothing
gs:
        Exit Function
    End Function
    ''' <summary>
    ''' Shares the single WebBrowser on 淘宝搜索IE, so calls must not overlap; it returns the document
    ''' text only after ReadyState reaches Complete.
    ''' </summary>
    Function Getie(ByVal url) As String
        Dim IE As WebBrowser
        IE = 淘宝搜索IE.WebBrowser1
        Call IE.Navigate(url)

        Do While (IE.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()

        Loop
        Getie = IE.DocumentText
        IE = Nothing
    End Function


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Every failing line is skipped from here on, and Err keeps the error for the final
        ' message.
        On Error Resume Next
        Button1.Enabled = False
        ' Without a chosen folder there is nowhere to save the pictures.
        If FolderBrowserDialog1.ShowDialog() = DialogResult.Cancel Then Button1.Enabled = True : Exit Sub
        Dim path, webpath, keyword, url, html, zk, zuobu, a
        path = FolderBrowserDialog1.SelectedPath
        ' Each line is one keyword; a trailing newline leaves an empty last keyword that is still
        ' searched.
        webpath = Split(TextBox1.Text, vbNewLine)
        '电脑端
        If CheckBox1.Checked = True Then
            For n = 0 To UBound(webpath)
                keyword = HttpUtility.UrlEncode(webpath(n), System.Text.Encoding.UTF8)
                For zk = 1 To 10
                    url = "https://s.taobao.com/search?ie=utf8&initiative_id=staobaoz_20170809&stats_click=search_radio_all%3A1&js=1&imgfile=&q=%E8%8A%B1%E8%8C%B6%E7%BB%84%E5%90%88+%E7%BD%90%E8%A3%85&suggest=0_2&_input_charset=utf-8&wq=%E8%8A%B1%E8%8C%B6%E7%BB%84%E5%90%88&suggest_query=%E8%8A%B1%E8%8C%B6%E7%BB%84%E5%90%88&source=suggest"
                    html = Getie(url)

                    zuobu = InStr(1, html, "TBGOODSLINK")
                    zuobu = InStr(1, html, "g_page_config = ") + Len("g_page_config = ")
                    ' The JSON runs from just after the marker to 6 characters, the length of ";
                    ' ", before "g_srp_loadCss()"; if that marker sits at 1000, a is 994 and Mid
                    ' takes characters zuobu through 993.
                    a = InStr(zuobu, html, "g_srp_loadCss()") - Len(";     ")
                    html = Mid(html, zuobu, a - zuobu)
                    Dim data As JObject = JsonConvert.DeserializeObject(html)
                Next

            Next
        End If
        '无线端
        If CheckBox2.Checked = True Then
            For n = 0 To UBound(webpath)
                keyword = HttpUtility.UrlEncode(webpath(n), System.Text.Encoding.UTF8)
                For zk = 1 To 10
                    url = "https://s.m.taobao.com/search?event_submit_do_new_search_auction=1&_input_charset=utf-8&topSearch=1&atype=b&searchfrom=1&action=home%3Aredirect_app_action&from=1&q=" & keyword & "&sst=1&n=20&buying=buyitnow&m=api4h5&abtest=25&wlsort=25&page=" & zk
                    html = Gethtml(url)
                    Sleep(500)
                    ' A page that can't be read is skipped, not taken for the previous page.
                    Dim data As JObject = Nothing
                    data = JsonConvert.DeserializeObject(html)
                    If data Is Nothing Then Continue For

                    For i = 0 To data("listItem").Count - 1
                        Application.DoEvents()
                        If data("listItem")(i)("isP4p").ToString = "true" Then
                            Dim down As New Net.WebClient


                            ' For itemNumId 123, keyword 茶, page 2, index 5 the name is
                            ' "123茶2页5名.jpg"; img2 lacks a scheme, so "http:" is prefixed.
                            Dim target As String = 文件路径(CStr(path), data("listItem")(i)("itemNumId").ToString & webpath(n) & zk & "页" & i & "名.jpg")
                            If target IsNot Nothing Then
                                down.DownloadFile("http:" & data("listItem")(i)("img2").ToString, target)
                            End If
                        End If

                    Next
                Next
            Next
        End If

        ' A failed page or picture is reported, not passed over.
        If Err.Number <> 0 Then MsgBox("出错：" & Err.Description) Else MsgBox("已完成！")
        Button1.Enabled = True
    End Sub


    ''' <summary>
    ''' Returns the joined path only when it stays inside folder, so a name with ".." or a rooted
    ''' part, or one GetFullPath rejects, gives Nothing and that picture is skipped.
    ''' </summary>
    Private Function 文件路径(ByVal folder As String, ByVal name As String) As String
        Try
            ' The trailing "\" keeps a sibling such as "pics2" from passing the prefix test for
            ' "pics".
            Dim baseDir As String = System.IO.Path.GetFullPath(folder & "\")
            Dim full As String = System.IO.Path.GetFullPath(folder & "\" & name)
            If full.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) Then Return full
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged

    End Sub
End Class
