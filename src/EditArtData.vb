'Edits the article (table ARTData) as EditMyData edits the personal data.
Public Class EditArtData
    Public Sub New()
        InitializeComponent()
        Table = "ARTData"
        LongFields = {"Body", "Bio", "Summery"}
    End Sub
End Class
