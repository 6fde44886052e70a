''' <summary>
''' Keeps the urls table's list of addresses: loading the dialog and each add or delete reread the
''' whole table into ListBox1 through DataFile, so the list shows what is stored after every change.
''' </summary>
Public Class AddNewWebsite
    Private Sub AddNewWebsite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub FillList()
        ListBox1.Items.Clear()
        For Each row As DataRow In DataFile.GetTable("select url from urls").Rows
            ListBox1.Items.Add(row("url"))
        Next
    End Sub

    'Add: the address typed in.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Blank or whitespace-only input is ignored, and the trimmed text is what gets stored, so
        ' "  a.com " is saved as "a.com".
        If TextBox1.Text.Trim = "" Then Return
        DataFile.Execute("insert into urls (url) values (?)", TextBox1.Text.Trim)
        TextBox1.Clear()
        FillList()
    End Sub

    'Delete: the chosen address.
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedItem Is Nothing Then Return
        ' Deletes by value, so every row holding the same url goes, not only the one selected.
        DataFile.Execute("delete from urls where url = ?", ListBox1.SelectedItem)
        FillList()
    End Sub
End Class
