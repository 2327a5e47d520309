Public Class 生意参谋登陆2
    ''' <summary>
    ''' Copies the tables of the 生意参谋 page into 生意参谋数据拷贝: traffic sources (table flow)
    ''' into DataGridView1, keywords (table keyword) into DataGridView2, and any other table into
    ''' DataGridView3, whose columns are that table's header row. The set it filled is shown with
    ''' its buttons and the other set, at the same place, is hidden; then this form hides.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim webSource = WebBrowser1.DocumentText
        If InStr(1, webSource, "<table") = 0 Then Exit Sub
        Dim tables(), rows(), cells() As String
        Dim grid As DataGridView
        Dim other As Boolean = False
        ' Piece 0 of each Split is the text before the first match, so the loops start at 1.
        tables = Split(webSource, "<table id='")
        For t = 1 To UBound(tables)
            Select Case Mid(tables(t), 1, InStr(1, tables(t), "'") - 1)
                Case "flow"
                    grid = 生意参谋数据拷贝.DataGridView1
                Case "keyword"
                    grid = 生意参谋数据拷贝.DataGridView2
                Case Else
                    grid = 生意参谋数据拷贝.DataGridView3
                    other = True
                    grid.Columns.Clear()
                    cells = Split(tables(t), "<th>")
                    For c = 1 To UBound(cells)
                        grid.Columns.Add(CStr(c), Mid(cells(c), 1, InStr(1, cells(c), "<") - 1))
                    Next
            End Select
            ' A data row starts "<tr><td>"; each cell's text runs to the next "<".
            rows = Split(Mid(tables(t), 1, InStr(1, tables(t), "</table>")), "<tr><td>")
            For r = 1 To UBound(rows)
                cells = Split(rows(r), "<td>")
                For c = 0 To UBound(cells)
                    cells(c) = Mid(cells(c), 1, InStr(1, cells(c), "<") - 1)
                Next
                grid.Rows.Add(cells)
            Next
        Next
        With 生意参谋数据拷贝
            .DataGridView1.Visible = Not other
            .DataGridView2.Visible = Not other
            .Button2.Visible = Not other
            .Button3.Visible = Not other
            .DataGridView3.Visible = other
            .Button4.Visible = other
            .Button5.Visible = other
        End With
        Me.Hide()
    End Sub
End Class
