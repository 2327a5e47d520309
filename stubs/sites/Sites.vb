' Stand-in for the web sites the tools call (search suggestions, search pages, shop and review
' lists), which can't be reached here. It listens on 127.0.0.1 and is reached as an HTTP proxy:
' with http_proxy set, each request names the site's host. Every answer is computed from the
' request and the data file (catalog.json), which is read again for each request.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports QRCoder

Module Sites
    Private dataFile As String

    Sub Main(args As String())
        Dim port = If(args.Length > 0, args(0), "18080")
        dataFile = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalog.json"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & port & "/")
        listener.Start()
        Console.WriteLine("sites: listening on port " & port & ", data " & dataFile)
        Do
            Dim context = listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(context))
        Loop
    End Sub

    Private Sub Answer(context As HttpListenerContext)
        Dim response = context.Response
        Try
            Dim request = context.Request
            Dim body = ""
            If request.HasEntityBody Then body = New StreamReader(request.InputStream, Encoding.UTF8).ReadToEnd()
            Dim type = "application/json; charset=utf-8"
            Dim page = Route(request.Url, HttpUtility.ParseQueryString(request.Url.Query, Encoding.UTF8), HttpUtility.ParseQueryString(body, Encoding.UTF8), type)
            If page Is Nothing Then
                response.StatusCode = 404
                page = "not found"
            End If
            Dim bytes = If(TypeOf page Is Byte(), CType(page, Byte()), Encoding.UTF8.GetBytes(page.ToString()))
            response.ContentType = type
            response.ContentLength64 = bytes.Length
            response.OutputStream.Write(bytes, 0, bytes.Length)
        Catch ex As Exception
            Console.WriteLine(context.Request.Url.ToString() & ": " & ex.ToString())
            response.StatusCode = 500
        End Try
        response.Close()
    End Sub

    ''' <summary>Answers one request: its address and query, its form body; sets the content type.</summary>
    Private Function Route(url As Uri, query As Specialized.NameValueCollection, form As Specialized.NameValueCollection, ByRef type As String) As Object
        Dim data = JObject.Parse(File.ReadAllText(dataFile, Encoding.UTF8))
        Dim path = url.AbsolutePath
        Select Case url.Host
            Case "completion.amazon.cn"
                Dim q = query("q")
                Return New JArray(q, New JArray(Suggest(data, q).ToArray()), New JArray(), New JArray()).ToString(Formatting.None)
            Case "ds.suning.cn"
                ' /ds/his/new/-WORD-0-1_1-: the first entry echoes the word; each suggestion has three
                ' fields, with the typed part in bold.
                Dim q = HttpUtility.UrlDecode(Split(path, "-")(1), Encoding.UTF8)
                Dim words As New JArray(New JObject From {{"keyname", q}, {"type", "0"}, {"count", 0}, {"cate", New JArray()}})
                For Each word In Suggest(data, q)
                    words.Add(New JObject From {{"keyname", Replace(word, q, "<b>" & q & "</b>")}, {"count", Count(data, word)}, {"type", "1"}})
                Next
                Return New JObject From {{"words", words}}.ToString(Formatting.None)
            Case "sp0.baidu.com"
                Dim q = query("wd")
                Return query("cb") & "(" & New JObject From {{"q", q}, {"p", False}, {"s", New JArray(Suggest(data, q).ToArray())}}.ToString(Formatting.None) & ");"
            Case "www.baidu.com"
                type = "text/html; charset=utf-8"
                Dim q = query("wd")
                Dim html As New StringBuilder("<html><head><title>" & q & "_百度搜索</title></head><body>")
                html.Append("<div id=""content"">百度为您找到相关结果约" & Count(data, q) & "个</div>")
                html.Append("<div id=""rs""><div class=""tt"">相关搜索</div><table><tr>")
                For Each word In Related(data, q).Take(9)
                    html.Append("<th><a href=""/s?wd=" & HttpUtility.UrlEncode(word, Encoding.UTF8) & """>" & word & "</a></th>")
                Next
                html.Append("</tr></table></div><div id=""foot""><a href=""//help.baidu.com/"">帮助 举报 用户反馈 企业推广 百度首页 使用百度前必读</a></div></body></html>")
                Return html.ToString()
            Case "so.m.jd.com"
                ' The list comes as a JSON string, the typed word first, then the suggestions.
                Dim q = query("keyword")
                Dim tips As New JArray(New JObject From {{"value", New JObject From {{"keyword", q}}}, {"otherAttr", New JObject From {{"tipNumber", Count(data, q).ToString()}}}})
                For Each word In Suggest(data, q)
                    tips.Add(New JObject From {{"value", New JObject From {{"keyword", word}}}, {"otherAttr", New JObject From {{"tipNumber", Count(data, word).ToString()}}}})
                Next
                Return New JObject From {{"searchTipList", tips.ToString(Formatting.None)}}.ToString(Formatting.None)
            Case "www.toutiao.com"
                Dim q = query("keyword")
                If path.StartsWith("/search/related") Then Return New JObject From {{"data", New JArray(Suggest(data, q).ToArray())}}.ToString(Formatting.None)
                If path.StartsWith("/search_content") Then
                    ' The articles whose title holds the word, a page from offset on, then the related searches.
                    Dim articles = data("articles").Where(Function(a) q <> "" AndAlso a("title").ToString().Contains(q)).Skip(CInt(query("offset"))).Take(CInt(If(query("count"), "20")))
                    Dim entries As New JArray(articles.Select(Function(a) New JObject From {
                        {"media_name", a("media_name")}, {"media_url", a("media_url")}, {"title", a("title")}, {"url", a("url")},
                        {"tag", a("tag")}, {"comment_count", a("comment_count")}, {"datetime", a("datetime")}}).ToArray())
                    Dim queries As New JArray(Related(data, q).Take(8).Select(Function(w) New JObject From {{"text", w}}).ToArray())
                    entries.Add(New JObject From {{"queries", queries}, {"cell_type", 38}})
                    Return New JObject From {{"data", entries}}.ToString(Formatting.None)
                End If
            Case "club.jd.com"
                Dim reviews = data("reviews").Where(Function(r) r("item").ToString() = query("productId")).ToList()
                Dim size = CInt(query("pageSize"))
                Dim comments = reviews.Skip(CInt(query("page")) * size).Take(size).Select(Function(r) New JObject From {
                    {"id", r("id")}, {"score", r("score")}, {"content", r("content")}, {"creationTime", r("time")}})
                Return New JObject From {{"maxPage", Math.Ceiling(reviews.Count / size)}, {"comments", New JArray(comments.ToArray())}}.ToString(Formatting.None)
            Case "apiv2.yangkeduo.com"
                ' /operation/CATEGORY/groups: the goods of a category and its sub-categories; prices in fen.
                Dim category = Split(path, "/")(2)
                Dim goods = Items(data).Where(Function(i) i("pdd").Any(Function(c) c.ToString() = category)).Skip(CInt(query("offset"))).Take(CInt(query("size")))
                Return New JObject From {{"goods_list", New JArray(goods.Select(Function(i) New JObject From {
                    {"goods_id", i("id")}, {"goods_name", i("title")}, {"group", New JObject From {{"price", CInt(CDbl(i("price")) * 100)}, {"customer_num", 2}}},
                    {"cnt", i("sales")}, {"normal_price", CInt(CDbl(i("reserve")) * 100)}}).ToArray())}}.ToString(Formatting.None)
            Case "www.aliexpress.com"
                type = "text/html; charset=utf-8"
                Dim found = Search(data, query("SearchText"))
                Select Case query("SortType")
                    Case "total_tranpro_desc" : found = found.OrderByDescending(Function(i) CInt(i("sales")))
                    Case "create_desc" : found = found.OrderByDescending(Function(i) i("id").ToString())
                    Case "total_weight_score_desc" : found = found.OrderByDescending(Function(i) CInt(i("credit")))
                    Case "price_asc" : found = found.OrderBy(Function(i) CDbl(i("price")))
                End Select
                Dim html As New StringBuilder("<html><body><ul class=""list-items"">")
                For Each i In found.Skip((CInt(query("page")) - 1) * 10).Take(10)
                    Dim id = i("id").ToString()
                    html.Append("<li  qrdata=""|" & id & """><div class=""item""><a class=""product"" href=""//www.aliexpress.com/item/" & id & ".html"" title=""" & i("title").ToString() & """ data-product-id=""" & id & """>" & i("title").ToString() & "</a>")
                    html.Append("<span class=""price"">US $" & i("price").ToString() & "</span><span class=""star"" title=""Star Rating: " & (CInt(i("credit")) / 4).ToString("0.0") & " out of 5""></span>")
                    html.Append("<a class=""rate-num"">Feedback(" & i("comments").ToString() & ")</a><em>Orders (" & i("sales").ToString() & ")</em>")
                    html.Append("<a class=""store ""   >" & i("shop").ToString() & "</a></div></li>")
                Next
                Return html.Append("</ul></body></html>").ToString()
            Case "shopapi.mogujie.com"
                ' /jsonp/goodsAll: a shop's goods, a page at a time, as JSONP.
                Dim request = JObject.Parse(query("data"))
                Dim goods = Items(data).Where(Function(i) i("shopId").ToString() = request("shopId").ToString()).ToList()
                Dim size = CInt(request("pageSize"))
                Dim list = goods.Skip((CInt(request("page")) - 1) * size).Take(size).Select(Function(i) New JObject From {
                    {"title", i("title")}, {"link", "https://shop.mogujie.com/detail/" & i("id").ToString()}, {"sale", i("sales")},
                    {"cfav", i("cfav")}, {"priceFormat", "¥" & i("price").ToString()}, {"props", i("props")}})
                Return query("callback") & "(" & New JObject From {{"data", New JObject From {{"list", New JArray(list.ToArray())}, {"total", goods.Count}}}}.ToString(Formatting.None) & ")"
            Case "www.taokouling.com"
                Dim code = data("codes").FirstOrDefault(Function(c) c("code").ToString() = form("text"))
                If code Is Nothing Then Return New JObject From {{"code", 0}, {"msg", "淘口令不存在或已过期"}}.ToString(Formatting.None)
                Dim item = Items(data).First(Function(i) i("id").ToString() = code("item").ToString())
                Return New JObject From {{"url", "https://item.taobao.com/item.htm?id=" & item("id").ToString()}, {"content", item("title")}, {"validDate", code("valid")}}.ToString(Formatting.None)
            Case "qr.liantu.com"
                type = "image/png"
                Dim code = New QRCodeGenerator().CreateQrCode(query("text"), QRCodeGenerator.ECCLevel.M)
                Return New PngByteQRCode(code).GetGraphic(Math.Max(1, CInt(If(query("w"), "200")) \ code.ModuleMatrix.Count))
        End Select
        Return Nothing
    End Function

    Private Function Items(data As JObject) As IEnumerable(Of JToken)
        Return data("items")
    End Function

    ''' <summary>The items whose title holds every character of the searched words.</summary>
    Private Function Search(data As JObject, q As String) As IEnumerable(Of JToken)
        Dim words = Replace(If(q, ""), "+", "").Replace(" ", "")
        Return Items(data).Where(Function(i) words <> "" AndAlso words.All(Function(c) i("title").ToString().Contains(c)))
    End Function

    ''' <summary>The data's keywords that contain the typed word, most searched first.</summary>
    Private Function Suggest(data As JObject, q As String) As IEnumerable(Of String)
        If q = "" Then Return {}
        Return data("keywords").Where(Function(k) k("word").ToString().Contains(q) And k("word").ToString() <> q).
            OrderByDescending(Function(k) CLng(k("count"))).Take(10).Select(Function(k) k("word").ToString())
    End Function

    ''' <summary>The other keywords sharing characters with the word, the most shared first.</summary>
    Private Function Related(data As JObject, q As String) As IEnumerable(Of String)
        If q = "" Then Return {}
        Return data("keywords").Select(Function(k) k("word").ToString()).Where(Function(w) w <> q).
            Select(Function(w) New With {w, .shared = w.Distinct().Count(Function(c) q.Contains(c))}).Where(Function(x) x.shared > 0).
            OrderByDescending(Function(x) x.shared).ThenByDescending(Function(x) Count(data, x.w)).Select(Function(x) x.w)
    End Function

    ''' <summary>How often the word is searched: its own count, else the counts of the keywords holding it.</summary>
    Private Function Count(data As JObject, q As String) As Long
        Return data("keywords").Where(Function(k) k("word").ToString().Contains(q)).Sum(Function(k) CLng(k("count")))
    End Function
End Module
