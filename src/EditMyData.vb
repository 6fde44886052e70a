Public Class EditMyData
    'The table that the dialog edits, and its fields that take long texts.
    Protected Table As String = "myData"
    Protected LongFields As String() = {}
    Private Data As DataTable

    'Shows every field of the table's row with its name; the first column is the key.
    Private Sub EditMyData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Data = DataFile.GetTable("SELECT * FROM " & Table)
        Dim top As Integer = 8
        For i As Integer = 1 To Data.Columns.Count - 1
            Dim name As String = Data.Columns(i).ColumnName
            Panel1.Controls.Add(New Label With {.Text = name, .Location = New Point(8, top + 3), .AutoSize = True})
            Dim box As New TextBox With {.Name = name, .Text = Data.Rows(0)(i).ToString, .Location = New Point(110, top), .Width = ClientSize.Width - 140}
            If LongFields.Contains(name) Then
                box.Multiline = True
                box.ScrollBars = ScrollBars.Vertical
                box.Height = 120
            End If
            Panel1.Controls.Add(box)
            top += box.Height + 6
        Next
    End Sub

    'Writes every field back to the row; an emptied field is saved as empty text.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fields As New List(Of String)
        Dim values As New List(Of Object)
        For i As Integer = 1 To Data.Columns.Count - 1
            fields.Add(Data.Columns(i).ColumnName & " = ?")
            values.Add(Panel1.Controls(Data.Columns(i).ColumnName).Text)
        Next
        values.Add(Data.Rows(0)(0))
        DataFile.Execute("UPDATE " & Table & " SET " & String.Join(", ", fields) & " WHERE " & Data.Columns(0).ColumnName & " = ?", values.ToArray)
        Me.Close()
    End Sub
End Class
