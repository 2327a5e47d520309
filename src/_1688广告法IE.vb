''' <summary>
''' Hosts WebBrowser1, which GetUCIE drives and reads page source from.
''' </summary>
Public Class _1688广告法IE

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub
End Class
