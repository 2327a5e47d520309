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

''' <summary>
''' Serves canned answers on an HttpListener bound to the port in the first argument (18080 if
''' none), and reads the data file named in the second argument or found beside the program. Main
''' accepts requests one at a time and hands each to a thread-pool work item, so answers can
''' overlap. Answer reads the form body and parses it and the query string as UTF-8, then Route
''' picks a handler by the request's host. Route returns either text or bytes and may change the
''' content type through its ByRef argument, which defaults to JSON. A Nothing result becomes a 404
''' whose body is "not found", and an exception is logged and becomes a 500 with no body. Figures in
''' the pages come from the data's keyword, item, category, review and code lists through Count,
''' Search, Suggest and Related, so a given data file always yields the same numbers.
''' </summary>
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
            Dim page = Route(context, HttpUtility.ParseQueryString(request.Url.Query, Encoding.UTF8), HttpUtility.ParseQueryString(body, Encoding.UTF8), type)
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
    Private Function Route(context As HttpListenerContext, query As Specialized.NameValueCollection, form As Specialized.NameValueCollection, ByRef type As String) As Object
        Dim data = JObject.Parse(File.ReadAllText(dataFile, Encoding.UTF8))
        Dim url = context.Request.Url
        Dim path = url.AbsolutePath
        If url.Host Like "c#*.shengejing.com" Then Return Shengejing(data, path, query, type)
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
                ' A word nothing is related to gets no related-search section.
                If Related(data, q).Any() Then html.Append("<div id=""rs""><div class=""tt"">相关搜索</div><table><tr>")
                For Each word In Related(data, q).Take(9)
                    html.Append("<th><a href=""/s?wd=" & HttpUtility.UrlEncode(word, Encoding.UTF8) & """>" & word & "</a></th>")
                Next
                If Related(data, q).Any() Then html.Append("</tr></table></div>")
                html.Append("<div id=""foot""><a href=""//help.baidu.com/"">帮助 举报 用户反馈 企业推广 百度首页 使用百度前必读</a></div></body></html>")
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
            Case "suggest.taobao.com"
                ' /sug: the suggestions with their counts, the typed part in bold; JSONP when a callback is named.
                Dim q = query("q")
                Dim result As New JArray(Suggest(data, q).Select(Function(w) New JArray(Replace(w, q, "<b>" & q & "</b>"), Count(data, w).ToString())).ToArray())
                Dim json = New JObject From {{"result", result}}.ToString(Formatting.None)
                Return If(query("callback") = "", json, query("callback") & "(" & json & ")")
            Case "s.taobao.com"
                ' /search: a page of 44 items from offset s, with the pager, the related searches and
                ' the items as the page's g_page_config script holds them.
                type = "text/html; charset=utf-8"
                Dim q = query("q")
                Dim found = Sorted(Search(data, q).Where(Function(i) query("loc") = "" OrElse i("loc").ToString().Contains(query("loc"))), query("sort")).ToList()
                Dim offset = CInt(If(query("s"), "0"))
                Dim auctions = found.Skip(offset).Take(44).Select(Function(i) New JObject From {
                    {"nid", i("id")}, {"category", i("category")}, {"raw_title", i("title")}, {"title", Highlight(i("title").ToString(), q)},
                    {"detail_url", "//item.taobao.com/item.htm?id=" & i("id").ToString()}, {"view_price", i("price")}, {"view_fee", i("fee")},
                    {"item_loc", i("loc")}, {"reserve_price", i("reserve")}, {"view_sales", i("sales").ToString() & "人付款"},
                    {"comment_count", i("comments").ToString()}, {"nick", i("shop")},
                    {"shopcard", New JObject From {{"sellerCredit", i("credit")}, {"isTmall", i("tmall")}}}})
                Dim config As New JObject From {
                    {"pageName", "mainsrp"},
                    {"mods", New JObject From {
                        {"pager", New JObject From {{"data", New JObject From {{"pageSize", 44}, {"currentPage", offset \ 44 + 1}, {"totalCount", found.Count}}}}},
                        {"itemlist", New JObject From {{"data", New JObject From {{"auctions", New JArray(auctions.ToArray())}}}}}}},
                    {"mainInfo", New JObject From {{"traceInfo", New JObject From {{"traceData", New JObject From {{"rsKeywords", New JArray(Related(data, q).Take(10).ToArray())}}}}}}}}
                Return Script(q & "_淘宝搜索", config)
            Case "s.m.taobao.com"
                ' /search: the mobile list, 20 items a page.
                Dim found = Sorted(Search(data, query("q")), If(query("sort") = "_sale", "sale-desc", ""))
                Dim list = found.Skip((CInt(query("page")) - 1) * 20).Take(20).Select(Function(i) New JObject From {
                    {"nick", i("shop")}, {"item_id", i("id")}, {"itemNumId", i("id")}, {"title", i("title")}, {"originalPrice", i("reserve")},
                    {"price", i("price")}, {"sellerLoc", i("loc")}, {"freight", i("fee")}, {"sold", i("sales").ToString()},
                    {"commentCount", i("comments").ToString()}, {"isB2c", If(CBool(i("tmall")), "1", "0")}, {"isP4p", If(CBool(i("p4p")), "true", "false")},
                    {"img2", "//img.alicdn.com/bao/uploaded/" & i("id").ToString() & ".jpg"}})
                Return New JObject From {{"listItem", New JArray(list.ToArray())}}.ToString(Formatting.None)
            Case "img.alicdn.com"
                ' Item pictures: a blank placeholder.
                type = "image/jpeg"
                Using picture As New Drawing.Bitmap(60, 60), stream As New MemoryStream()
                    Drawing.Graphics.FromImage(picture).Clear(Drawing.Color.White)
                    picture.Save(stream, Drawing.Imaging.ImageFormat.Jpeg)
                    Return stream.ToArray()
                End Using
            Case "top.taobao.com"
                ' The ranking lists (focus: up or hot), 20 words a page from offset s; the last s counts.
                ' The home page leads to today's rising list.
                If path = "/" Then
                    context.Response.Redirect("http://top.taobao.com/index.php?rank=focus&type=up")
                    Return ""
                End If
                If path <> "/index.php" Then Return Nothing
                type = "text/html; charset=utf-8"
                Dim words = data("keywords").Select(Function(k) k("word").ToString())
                words = If(query("type") = "hot", words.OrderByDescending(Function(w) Count(data, w)), words.OrderByDescending(Function(w) Rise(data, w)))
                Dim offset = CInt(If(query.GetValues("s")?.Last(), "0"))
                Dim list = words.Skip(offset).Take(20).Select(Function(w, n) New JObject From {
                    {"col1", New JObject From {{"text", (offset + n + 1).ToString()}}}, {"col2", New JObject From {{"text", w}}},
                    {"col3", New JObject From {{"text", Rise(data, w).ToString("0.0")}}}, {"col4", New JObject From {{"num", Count(data, w) \ 100}}},
                    {"col5", New JObject From {{"text", (w.Length * 3 Mod 11).ToString()}}}, {"col6", New JObject From {{"text", (Count(data, w) \ 10).ToString()}}}})
                Dim titles As New JObject
                For Each title In {"排名", "关键词", "升降幅度", "关注指数", "升降位次", "搜索指数"}
                    titles.Add("col" & (titles.Count + 1), New JObject From {{"text", title}})
                Next
                Return Script(If(query("type") = "hot", "一周热门榜", "今日上升榜") & "_淘宝排行榜",
                              New JObject From {{"mods", New JObject From {{"wbang", New JObject From {{"data", New JObject From {{"titleRow", titles}, {"list", New JArray(list.ToArray())}}}}}}}})
            Case "acs.m.taobao.com"
                ' The item detail API: title and price of the item the data names, as JSONP.
                Dim id = JObject.Parse(query("data"))("itemNumId").ToString()
                Dim item = Items(data).First(Function(i) i("id").ToString() = id)
                Dim price = New JObject From {{"price", New JObject From {{"price", New JObject From {{"priceText", item("price")}}}}}}.ToString(Formatting.None)
                Return query("callback") & "(" & New JObject From {{"api", "mtop.taobao.detail.getdetail"},
                    {"data", New JObject From {{"item", New JObject From {{"itemId", id}, {"title", item("title")}}}, {"apiStack", New JArray(New JObject From {{"name", "esi"}, {"value", price}})}}}}.ToString(Formatting.None) & ")"
            Case "subway.simba.taobao.com"
                ' The ad console: its page signs in (a session cookie); the reports need that cookie.
                Select Case path
                    Case "/"
                        type = "text/html; charset=utf-8"
                        context.Response.AppendCookie(New Cookie("_tb_token_", "ses" & Count(data, "").ToString(), "/"))
                        Return "<html><head><title>淘宝/天猫直通车</title></head><body><div id=""bp-header"">直通车 已登录</div></body></html>"
                    Case "/bpenv/getLoginUserInfo.htm"
                        Return New JObject From {{"result", New JObject From {{"nickName", "卖家"}, {"token", "tk" & Count(data, "").ToString()}}}}.ToString(Formatting.None)
                    Case "/report/getNetworkPerspective.htm"
                        If Not If(context.Request.Headers("Cookie"), "").Contains("_tb_token_=") Then Return New JObject From {{"code", "401"}, {"msg", "请重新登录"}}.ToString(Formatting.None)
                        Dim q = query("bidwordstr")
                        Dim days = (CDate(query("endDate")) - CDate(query("startDate"))).Days + 1
                        Dim found = Search(data, q).ToList()
                        If Count(data, q) = 0 Then Return New JObject From {{"result", New JArray()}}.ToString(Formatting.None)
                        Return New JObject From {{"result", New JArray(New JObject From {
                            {"impression", Count(data, q) * days \ 30}, {"ctr", 100 + Count(data, q) \ 1000 Mod 400}, {"cvr", 50 + Count(data, q) \ 100 Mod 300},
                            {"avgPrice", If(found.Count = 0, 0, CInt(found.Average(Function(i) CDbl(i("price"))) * 2))}, {"competition", found.Count}})}}.ToString(Formatting.None)
                End Select
            Case "login.taobao.com"
                ' The sign-in answers signed in: a session cookie, then on to the page asked for.
                context.Response.AppendCookie(New Cookie("cookie2", "ses" & Count(data, "").ToString(), "/", ".taobao.com"))
                context.Response.Redirect(If(query("redirectURL"), "http://i.taobao.com/my_taobao.htm"))
                Return ""
            Case "i.taobao.com"
                type = "text/html; charset=utf-8"
                Return "<html><head><title>我的淘宝</title></head><body><div class=""s-name"">卖家 已登录</div></body></html>"
            Case "item.taobao.com"
                ' An item page, naming its seller as the review list needs it.
                type = "text/html; charset=utf-8"
                Dim item = Items(data).FirstOrDefault(Function(i) i("id").ToString() = query("id"))
                If item Is Nothing Then Return Nothing
                Return "<html><head><title>" & item("title").ToString() & "-淘宝网</title></head><body><script>var g_config = {itemId:'" & item("id").ToString() & "', sellerId:'" & item("sellerId").ToString() & "', shopName:'" & item("shop").ToString() & "'};</script><h3>" & item("title").ToString() & "</h3><em>" & item("price").ToString() & "</em></body></html>"
            Case "login.1688.com"
                ' The 1688 sign-in answers signed in: the workbench's page.
                type = "text/html; charset=utf-8"
                Return "<html><head><title>阿里巴巴1688工作台</title></head><body><div id=""workJsContent"">工作台</div></body></html>"
            Case "sycm.taobao.com"
                ' 生意参谋: the home page answers signed in with the session's token and the shop's
                ' traffic and keyword tables, hours.htm with its hourly table; logout.htm leaves it
                ' signed out, with an empty token.
                type = "text/html; charset=utf-8"
                Dim shop = "韩都衣舍旗舰店"
                If path = "/logout.htm" Then
                    context.Response.AppendCookie(New Cookie("sycm_token", "", "/") With {.Expired = True})
                    Return "<html><head><title>生意参谋</title></head><body><script>var cfg='Token=;';</script><a href='https://login.taobao.com/member/login.jhtml'>请登录</a></body></html>"
                End If
                If path <> "/" AndAlso path <> "/hours.htm" Then Return Nothing
                Dim token = "t" & Items(data).Where(Function(i) i("shop").ToString() = shop).Sum(Function(i) CLng(i("sales"))).ToString()
                context.Response.AppendCookie(New Cookie("sycm_token", token, "/"))
                Dim day = Format(Today.AddDays(-1), "yyyy-MM-dd")
                Dim top = Items(data).Where(Function(i) i("shop").ToString() = shop).OrderByDescending(Function(i) CInt(i("sales"))).Take(2).ToList()
                Dim html As New StringBuilder("<html><head><title>生意参谋-" & shop & "</title></head><body><script>var cfg='Token=" & token & ";';</script><div class='shop'>" & shop & "</div>")
                If path = "/hours.htm" Then
                    html.Append("<table id='hours'><tr><th>时段</th><th>访客数</th><th>支付金额</th></tr>")
                    For slot = 0 To 23 Step 6
                        Dim visitors = top.Sum(Function(i) CInt(i("sales"))) * (slot + 6) \ 144
                        html.Append("<tr><td>" & slot & ":00</td><td>" & visitors & "</td><td>" & Format(visitors * CDbl(top(0)("price")) / 20, "0.00") & "</td></tr>")
                    Next
                    Return html.Append("</table></body></html>").ToString()
                End If
                html.Append("<table id='flow'>")
                For Each i In top
                    For Each source In {"手淘搜索", "直通车", "淘内免费其他"}
                        Dim visitors = CInt(i("sales")) \ (source.Length + 1)
                        html.Append("<tr><td>" & i("title").ToString() & "</td><td>" & day & "</td><td>无线</td><td>" & source & "</td><td>" & visitors & "</td><td>" & Format(visitors / CInt(i("sales")), "0.00%") & "</td><td>" & visitors * 3 & "</td><td>" & Format(visitors / CInt(i("sales")), "0.00%") & "</td></tr>")
                    Next
                Next
                html.Append("</table><table id='keyword'>")
                For Each i In top
                    For Each word In Related(data, i("title").ToString()).Take(3)
                        html.Append("<tr><td>" & i("title").ToString() & "</td><td>" & day & "</td><td>无线</td><td>" & word & "</td><td>" & Count(data, word) \ 1000 & "</td><td>" & Count(data, word) \ 20000 & "</td></tr>")
                    Next
                Next
                Return html.Append("</table></body></html>").ToString()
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
                    Case "total_tranpro_desc" : found = Sorted(found, "sale-desc")
                    Case "create_desc" : found = found.OrderByDescending(Function(i) i("id").ToString())
                    Case "total_weight_score_desc" : found = found.OrderByDescending(Function(i) CInt(i("credit")))
                    Case "price_asc" : found = found.OrderBy(Function(i) CDbl(i("price")))
                End Select
                Dim html As New StringBuilder("<html><body><ul class=""list-items"">")
                For Each i In found.Skip((CInt(query("page")) - 1) * 10).Take(10)
                    Dim id = i("id").ToString()
                    html.Append("<li  qrdata=""|" & id & """><div class=""item""><a class=""product"" href=""//www.aliexpress.com/item/" & id & ".html"" title=""" & i("title").ToString() & """ data-product-id=""" & id & """>" & i("title").ToString() & "</a>")
                    html.Append("<span class=""price"">US $" & i("price").ToString() & "</span><span class=""star"" title=""Star Rating: " & (CInt(i("credit")) / 4).ToString("0.0") & " out of 5""></span>")
                    ' An item nobody has ordered yet shows no order count.
                    html.Append("<a class=""rate-num"">Feedback(" & i("comments").ToString() & ")</a>" & If(CInt(i("sales")) = 0, "", "<em>Orders (" & i("sales").ToString() & ")</em>"))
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

    ''' <summary>A page whose script holds g_page_config as the search and ranking pages do.</summary>
    Private Function Script(title As String, config As JObject) As String
        Return "<html><head><title>" & title & "</title></head><body><script>" & vbLf & "g_page_config = " & config.ToString(Formatting.None) & vbLf & ";     g_srp_loadCss();" & vbLf & "</script></body></html>"
    End Function

    ''' <summary>Most sold (sale-desc) or most reviewed (renqi-desc) first; else the data's order.</summary>
    Private Function Sorted(found As IEnumerable(Of JToken), sort As String) As IEnumerable(Of JToken)
        If sort = "sale-desc" Then Return found.OrderByDescending(Function(i) CInt(i("sales")))
        If sort = "renqi-desc" Then Return found.OrderByDescending(Function(i) CInt(i("comments")))
        Return found
    End Function

    ''' <summary>The title with each run of searched characters marked as the search page marks it.</summary>
    Private Function Highlight(title As String, q As String) As String
        Return Text.RegularExpressions.Regex.Replace(title, "[" & Text.RegularExpressions.Regex.Escape(If(q, "")) & "]+", "<span class=H>$0</span>")
    End Function

    ''' <summary>Today's rise of a word's searches, in percent.</summary>
    Private Function Rise(data As JObject, word As String) As Double
        Return (Count(data, word) \ 1000 Mod 37) + 0.5
    End Function

    ''' <summary>
    ''' 生e经 (cN.shengejing.com/index.php): the signed-in home, a group's categories (func=2), a
    ''' category's sub-industry options (func=3), and per month the data tables of a category
    ''' (subfunc=submarket, prop, brand, topshop, topbb), its property list when prop is empty.
    ''' </summary>
    Private Function Shengejing(data As JObject, path As String, query As Specialized.NameValueCollection, ByRef type As String) As Object
        type = "text/html; charset=utf-8"
        If path <> "/index.php" Then Return Nothing
        Dim html As New StringBuilder("<html><head><title>生e经</title></head><body>")
        If query("tab") Is Nothing Then Return html.Append("<a href='index.php?tab=3'>行业分析</a> 已登录</body></html>").ToString()
        If query("func") = "2" Then
            For Each c In data("categories").Where(Function(k) k("gid").ToString() = query("gid"))
                html.Append("<a class='subcate' href='index.php?tab=3&func=3&gid=" & query("gid") & "&cid=" & c("id").ToString() & "&cate=" & HttpUtility.UrlEncode(c("name").ToString()) & "'>" & c("name").ToString() & "</a> ")
            Next
            Return html.Append("</body></html>").ToString()
        End If
        If query("subfunc") Is Nothing Then
            html.Append("<select name='subcid'><option value='' >所有子行业</option>")
            For Each s In data("categories").Where(Function(k) k("id").ToString() = query("cid")).SelectMany(Function(k) k("subs"))
                html.Append("<option value=" & s("id").ToString() & " >" & s("name").ToString() & "</option>")
                For Each s2 In s("subs")
                    html.Append("<option value=" & s2("id").ToString() & " >&nbsp;|--" & s2("name").ToString() & "</option>")
                Next
            Next
            Return html.Append("</select><span>所有品牌</span><select name='brand'><option value=''>全部</option></select></body></html>").ToString()
        End If
        ' The category asked for (cid a group's category, subcid one of its sub-industries), its
        ' items, and the month's weight on their sales.
        If Not data("categories").Any(Function(c) c("id").ToString() = query("cid")) Then Return html.Append("<table></table></body></html>").ToString()
        Dim id = If(query("subcid") <> "", query("subcid"), query("cid"))
        Dim found = Category(data, id)
        Dim month = CInt(query("year")) * 12 + CInt(query("month"))
        Dim weight = 1 + (month Mod 5) / 10
        Dim cell = "<td style='padding-top:5px;padding-bottom:5px;padding-left:5px;'>"
        Dim groups As IEnumerable(Of KeyValuePair(Of String, List(Of JToken)))
        Select Case query("subfunc")
            Case "submarket"
                Dim children = If(found.Node("subs")?.Any(), found.Node("subs").Select(Function(s) CType(s, JToken)), {found.Node})
                groups = children.Select(Function(s) New KeyValuePair(Of String, List(Of JToken))(s("name").ToString(), Category(data, s("id").ToString()).Items))
            Case "prop"
                Dim prop = HttpUtility.UrlDecode(HttpUtility.UrlDecode(query("prop")))
                If prop = "" Then Return html.Append("<table><tr><td>属性</td><td><a href='#p'>尺码</a> | <a href='#p'>发货地</a> | </td></tr></table></body></html>").ToString()
                groups = found.Items.SelectMany(Function(i) If(prop = "尺码", Split(i("props").ToString()), {Split(i("loc").ToString())(0)}).Select(Function(v) New With {v, i})).
                    GroupBy(Function(x) x.v).Select(Function(g) New KeyValuePair(Of String, List(Of JToken))(g.Key, g.Select(Function(x) x.i).ToList()))
            Case "brand", "topshop"
                groups = found.Items.GroupBy(Function(i) i("shop").ToString()).Select(Function(g) New KeyValuePair(Of String, List(Of JToken))(g.Key, g.ToList()))
            Case "topbb"
                html.Append("<table>")
                For Each i In found.Items.OrderByDescending(Function(x) CInt(x("sales"))).Take(20)
                    html.Append("<tr>" & cell & "<img src='//img.alicdn.com/bao/uploaded/" & i("id").ToString() & ".jpg'></td>" & cell & "<a href='//item.taobao.com/item.htm?id=" & i("id").ToString() & "'>" & i("title").ToString() & "</a></td>" &
                                cell & i("price").ToString() & "</td>" & cell & CInt(CInt(i("sales")) * weight) & "</td>" & cell & i("shop").ToString() & "</td>" & cell & i("cfav").ToString() & "</td>" & cell & i("comments").ToString() & "</td></tr>")
                Next
                Return html.Append("</table></body></html>").ToString()
            Case Else
                Return Nothing
        End Select
        html.Append("<table>")
        For Each g In groups.OrderByDescending(Function(x) x.Value.Sum(Function(i) CInt(i("sales"))))
            Dim sales = CInt(g.Value.Sum(Function(i) CInt(i("sales"))) * weight)
            If query("subfunc") = "topshop" Then
                html.Append("<tr>" & cell & "<a href='//store.taobao.com/shop/view_shop.htm?nick=" & HttpUtility.UrlEncode(g.Key) & "'>" & g.Key & "</a></td>" & cell & sales & "</td>" & cell & g.Value.Count & "</td>" & cell & g.Key & "</td>" & cell & g.Value(0)("credit").ToString() & "</td>" & cell & If(CBool(g.Value(0)("tmall")), "天猫", "淘宝") & "</td></tr>")
            Else
                html.Append("<tr>" & cell & g.Key & "</td>" & cell & sales & "</td>" & cell & CInt(g.Value.Sum(Function(i) CInt(i("sales")) * CDbl(i("price"))) * weight / 100) & "</td>" & cell & g.Value.Count & "</td></tr>")
            End If
        Next
        Return html.Append("</table></body></html>").ToString()
    End Function

    ''' <summary>A 生e经 category by id (a group's category, a sub-industry or one below) and its items.</summary>
    Private Function Category(data As JObject, id As String) As (Node As JToken, Items As List(Of JToken))
        For Each c In data("categories")
            Dim subs = c("subs").Select(Function(s) s("id").ToString()).ToList()
            If c("id").ToString() = id Then Return (c, Items(data).Where(Function(i) subs.Contains(i("category").ToString())).ToList())
            For Each s In c("subs")
                If s("id").ToString() = id Then Return (s, Items(data).Where(Function(i) i("category").ToString() = id).ToList())
                For Each s2 In s("subs").Where(Function(x) x("id").ToString() = id)
                    Return (s2, Items(data).Where(Function(i) i("category").ToString() = s("id").ToString() AndAlso i("title").ToString().Contains(s2("word").ToString())).ToList())
                Next
            Next
        Next
        Return (New JObject From {{"name", id}}, New List(Of JToken))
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
