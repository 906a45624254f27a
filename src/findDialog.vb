'Edit > Find: the text to look for and where; Find (or Enter) runs Form1.doSearch.
Public Class findDialog

    Private Sub btnFindNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNow.Click
        Form1.doSearch()
    End Sub
End Class
