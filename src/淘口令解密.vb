' Decodes a Taobao share code pasted in TextBox1. The button handler cuts out the text between the
' ￥ marks and posts it as a form field to a remote decoding service through Gethtml. It then fills
' three text boxes from fields of the JSON reply. PostData is a separate POST helper that sends a
' UTF-8 body through HttpWebRequest and returns the reply text.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Text
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Public Class 淘口令解密


    Public Shared Function PostData(ByVal url As String, ByVal data As String) As String

        ''忽略继续等待64秒解决方案
        Net.ServicePointManager.Expect100Continue = False

        ''创建一条请求
        Dim request As HttpWebRequest = WebRequest.Create(url)

        ''设置请求方法
        request.Method = "POST"

        ''对data编码成byte[]
        Dim utf8 As New UTF8Encoding()

        Dim dataByte = utf8.GetBytes(data)
        ' The content length must be the byte count of the UTF-8 body, not the string length,
        ' because non-ASCII characters take several bytes each.
        request.ContentLength = dataByte.Length

        Dim requestStream As IO.Stream = request.GetRequestStream()
        requestStream.Write(dataByte, 0, dataByte.Length)
        requestStream.Close()

        ''获取响应流
        Dim streamReader = New StreamReader(request.GetResponse().GetResponseStream())
        Return streamReader.ReadToEnd()
    End Function
    Function Gethtml(ByVal url As String, ByVal para As String) As String

        Dim Ohttp As Object
        Ohttp = CreateObject("Microsoft.XMLHTTP")
        With Ohttp
            ' Passing False as the third argument makes the call synchronous, so responseText is
            ' ready as soon as Send returns.
            .Open("POST", url, False)
            Call .setrequestheader("Content-Type", "application/x-www-form-urlencoded")
            .Send(para)
            Gethtml = .responseText
        End With
        Ohttp = Nothing
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim starttb, endtb, TBK As Object
        ' Takes the text between the first two ￥ marks: in "ab￥XYZ￥" starttb is 4 and endtb 7,
        ' giving "XYZ". Without a second mark there is no code to cut out.
        starttb = InStr(1, TextBox1.Text, "￥") + 1
        endtb = InStr(starttb + 1, TextBox1.Text, "￥")
        If endtb = 0 Then MsgBox("未找到淘口令") : Exit Sub
        TBK = Mid(TextBox1.Text, starttb, endtb - starttb)
        Dim result As Object = Gethtml("http://www.taokouling.com/index.php?m=api&a=taokoulingjm", "username=YOUR_USERNAME&password=YOUR_PASSWORD&text=" & TBK)



        Dim jsonObject As JObject = JsonConvert.DeserializeObject(result)
        TextBox2.Text = jsonObject.Item("url")
        TextBox3.Text = jsonObject.Item("content")
        TextBox4.Text = jsonObject.Item("validDate")
    End Sub
End Class
