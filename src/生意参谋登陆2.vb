Imports System.Text.RegularExpressions

Public Class 生意参谋登陆2
    ''' <summary>
    ''' Copies the tables of the 生意参谋 page into 生意参谋数据拷贝: traffic sources (table flow)
    ''' into DataGridView1, keywords (table keyword) into DataGridView2, and any other table into
    ''' DataGridView3, whose columns are that table's header row. Each grid is shown with its
    ''' buttons, and this form hides.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim webSource = WebBrowser1.DocumentText
        If InStr(1, webSource, "<table") = 0 Then Exit Sub
        With 生意参谋数据拷贝
            For Each table As Match In Regex.Matches(webSource, "<table id='(\w+)'>(.*?)</table>", RegexOptions.Singleline)
                Dim grid As DataGridView
                Select Case table.Groups(1).Value
                    Case "flow"
                        grid = .DataGridView1
                    Case "keyword"
                        grid = .DataGridView2
                    Case Else
                        grid = .DataGridView3
                        grid.Columns.Clear()
                        For Each header As Match In Regex.Matches(table.Groups(2).Value, "<th>(.*?)</th>")
                            grid.Columns.Add(CStr(grid.Columns.Count), header.Groups(1).Value)
                        Next
                End Select
                For Each row As Match In Regex.Matches(table.Groups(2).Value, "<tr>((?:<td>.*?</td>)+)</tr>")
                    grid.Rows.Add(Regex.Matches(row.Groups(1).Value, "<td>(.*?)</td>").Cast(Of Match).Select(Function(c) c.Groups(1).Value).ToArray())
                Next
                grid.Visible = True
            Next
            .Button2.Visible = True
            .Button3.Visible = True
            .Button4.Visible = True
            .Button5.Visible = True
        End With
        Me.Hide()
    End Sub
End Class
