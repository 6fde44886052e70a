' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not have.
' Compiled into ART when not on Windows; it hands the work on to Mono.Data.Sqlite, so the
' Data Source file is a SQLite database. Only the members that ART calls.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As New Mono.Data.Sqlite.SqliteConnection

        '|DataDirectory| is the AppDomain's DataDirectory when set, else the program's folder.
        Public WriteOnly Property ConnectionString As String
            Set(ByVal value As String)
                Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = value}
                Dim folder As String = If(AppDomain.CurrentDomain.GetData("DataDirectory"), AppDomain.CurrentDomain.BaseDirectory)
                Dim file As String = builder("Data Source").ToString.Replace("|DataDirectory|", folder.TrimEnd(IO.Path.DirectorySeparatorChar))
                Inner.ConnectionString = "Data Source=" & file.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True"
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    'OLE DB marks values with ? in the order of Parameters; SQLite reads ? the same way.
    Public Class OleDbCommand
        Friend ReadOnly Inner As New Mono.Data.Sqlite.SqliteCommand

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public WriteOnly Property Connection As OleDbConnection
            Set(ByVal value As OleDbConnection)
                Inner.Connection = value.Inner
            End Set
        End Property

        Public ReadOnly Property Parameters As Mono.Data.Sqlite.SqliteParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        'Opens and closes the connection itself when it is closed, as OleDbDataAdapter does.
        Public Function Fill(ByVal table As DataTable) As Integer
            Return New Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.Inner).Fill(table)
        End Function
    End Class
End Namespace
