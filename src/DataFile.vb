'Reads and writes the data file for the dialogs, with the OleDb classes and connection string that Form1 uses.
Module DataFile
    Private Const ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\article-demo.mdb;Persist Security Info=False"

    Public Function GetTable(ByVal sql As String) As DataTable
        Dim objConn As New System.Data.OleDb.OleDbConnection
        objConn.ConnectionString = ConnectionString
        Dim objCmdSelect As New System.Data.OleDb.OleDbCommand
        objCmdSelect.CommandText = sql
        objCmdSelect.Connection = objConn
        Dim objAdapter As New System.Data.OleDb.OleDbDataAdapter
        objAdapter.SelectCommand = objCmdSelect
        Dim table As New DataTable
        objAdapter.Fill(table)
        Return table
    End Function

    'Runs a statement whose values are marked ? and given in the same order.
    Public Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Dim objConn As New System.Data.OleDb.OleDbConnection
        objConn.ConnectionString = ConnectionString
        Dim objCmd As New System.Data.OleDb.OleDbCommand
        objCmd.CommandText = sql
        objCmd.Connection = objConn
        For i As Integer = 0 To values.Length - 1
            objCmd.Parameters.AddWithValue("p" & i, values(i))
        Next
        objConn.Open()
        objCmd.ExecuteNonQuery()
        objConn.Close()
    End Sub
End Module
