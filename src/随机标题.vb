' Builds the requested number of random titles from the root list on 组合词根, each with that form's
' keyword at a random slot and aimed at exactly 60 bytes in Encoding.Default, then appends each as
' a line to 组合词根.TextBox3.
Imports System.Text

Public Class 随机标题
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        If 组合词根.TextBox1.Text = "" Then MsgBox("请输入词根") : Exit Sub
        Dim od As New Random()
        Dim zfcjb As String, bl(14), wzsjl(20), wzs(20), wzsjb, zfc, jg, cgsz
        cgsz = Split(组合词根.TextBox1.Text, vbCrLf)
        jg = ""
        Dim sjs, t
        t = 1
        For c As Integer = 1 To CInt(Me.TextBox1.Text)
            ReDim wzs(20)
            zfc = ""
            wzsjb = ""
            ' The keyword slot is picked from 0 to 13 of the 21 slots.
            sjs = od.Next(14)
            t = 1
            For d As Integer = 0 To 20
                If d = sjs Then
                    wzs(d) = 组合词根.TextBox2.Text
                    wzsjb = wzsjb & wzs(d)
                Else
                    zfcjb = cgsz(od.Next(UBound(cgsz) + 1))
                    If InStr(wzsjb, zfcjb.ToString) = 0 Then
                        wzs(d) = zfcjb.ToString
                        wzsjb = wzsjb & wzs(d)
                    Else
                        ' A root already contained in the title so far is rejected and the same
                        ' slot is retried.
                        d = d - 1
                    End If
                End If
                t = t + 1
                ' t caps the total attempts, retries included, so a short root list cannot loop
                ' forever, and unfilled slots stay Nothing and add no text.
                If t = 200 Then Exit For
            Next
            For d As Integer = 0 To 20
                If Encoding.Default.GetBytes(zfc).Length >= 60 Then Exit For
                zfc = zfc & wzs(d)
            Next
            If Encoding.Default.GetBytes(zfc).Length < 60 Then
                For d As Integer = 1 To 10
                    zfcjb = cgsz(od.Next(UBound(cgsz) + 1))
                    If InStr(zfc, zfcjb) = 0 And Encoding.Default.GetBytes(zfc & zfcjb).Length = 60 Then zfc = zfc & zfcjb
                Next
            Else
                If Encoding.Default.GetBytes(zfc).Length > 60 Then
                    ' Removes half the excess byte count in characters, as for two-byte
                    ' characters: a 66-byte title loses 3 characters.
                    zfc = Mid(zfc, 1, Len(zfc) - CInt((Encoding.Default.GetBytes(zfc).Length - 60) / 2))
                End If
            End If
            组合词根.TextBox3.Text = 组合词根.TextBox3.Text & zfc & ControlChars.Cr & ControlChars.Lf
        Next
        Me.Hide()
        MsgBox("已完成！")
    End Sub
End Class
