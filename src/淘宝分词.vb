' Runs a Taobao search for the words in TextBox1 and lists the terms the site highlighted in the
' first result's title, one per line, in TextBox2. The handler fetches the results page with
' Gethtml, cuts out the JSON assigned to g_page_config, and reads mods.itemlist.data.auctions from
' it.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Public Class 淘宝分词
    Public Function Gethtml(url As String) As String
        ' Any failure jumps to the empty ErrorHandler label, so the function returns Nothing
        ' instead of raising an error.
        On Error GoTo ErrorHandler
        Dim http, returnstring
        http = CreateObject("Msxml2.XMLHTTP")
        With http
            .Open("GET", url, False)

            .Send()

            If .readyState <> 4 Then .waitForResponse(5000)
            returnstring = .responseText
            Gethtml = returnstring
        End With

ErrorHandler:
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        TextBox2.Text = ""
        Dim html, biaozi, StrUrl, ass, ass1
        Dim html_biaozi, startb, endb, count
        biaozi = System.Web.HttpUtility.UrlEncode(TextBox1.Text)

        StrUrl = "https://s.taobao.com/search?q=" + biaozi + "&imgfile=&js=1&style=grid&stats_click=search_radio_all%3A1&initiative_id=staobaoz_20170411&ie=utf8"
        html = Gethtml(StrUrl)
        startb = InStr(1, html, "g_page_config = ", vbTextCompare) + Len("g_page_config = ")
        ' Subtracting the length of a semicolon-and-whitespace literal ends the slice before the
        ' statement's closing semicolon, so only the JSON object remains.
        endb = InStr(startb, html, "g_srp_loadCss()", vbTextCompare) - Len(";     
")
        html_biaozi = Mid(html, startb, endb - startb)
        Dim jsonObject As JObject = JsonConvert.DeserializeObject(html_biaozi)
        count = jsonObject.Item("mods").Item("itemlist").Item("data").Item("auctions").Count
        ass = jsonObject.Item("mods").Item("itemlist").Item("data").Item("auctions").Item(0).Item("title")
        ' Piece 0 is the text before the first highlight, so the loop starts at 1. For "a<span
        ' class=H>b</span>c" the output line is "bc".
        ass1 = Split(ass.ToString(), "<span class=H>")
        For i = 1 To UBound(ass1)
            TextBox2.Text = TextBox2.Text + Replace(ass1(i), "</span>", "") + vbCrLf
        Next

    End Sub

End Class
