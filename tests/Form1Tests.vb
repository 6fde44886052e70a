<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Each test runs Form1 as the program does, on its own copy of the data file.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly Form As Form1

    Public Sub New()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString)
        IO.Directory.CreateDirectory(folder)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "article-demo.mdb"), IO.Path.Combine(folder, "article-demo.mdb"))
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Form = New Form1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
    End Sub

    'Clicks a button of Form1 that opens a dialog, and works the dialog once it is shown.
    Private Sub WithDialog(Of T As Form)(ByVal button As Button, ByVal work As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   work(dialog)
                                   dialog.Close()
                               End Sub
        timer.Start()
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub StartListsTheWebsites()
        Form.Show()
        Assert.Equal({"( 1 ) http://ezinearticles.com/submit/", "( 2 ) http://www.articlesbase.com/", "( 3 ) http://www.goarticles.com/"}, Form.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub EditMyDataSavesAndEmptiedFieldIsEmptyText()
        Form.Show()
        WithDialog(Of EditMyData)(Form.Button9, Sub(dialog)
                                                    dialog.Panel1.Controls("FName").Text = "Jane"
                                                    dialog.Panel1.Controls("URL").Text = ""
                                                    dialog.Button1.PerformClick()
                                                End Sub)
        Dim row As DataRow = Form.getMyData().Rows(0)
        Assert.Equal(New Object() {"Jane", "", "Smith"}, {row("FName"), row("URL"), row("LName")})
    End Sub

    <Fact>
    Public Sub EditArtDataSavesAndEmptiedFieldIsEmptyText()
        Form.Show()
        WithDialog(Of EditArtData)(Form.Button8, Sub(dialog)
                                                     Assert.True(CType(dialog.Panel1.Controls("Body"), TextBox).Multiline)
                                                     dialog.Panel1.Controls("Title").Text = "New title"
                                                     dialog.Panel1.Controls("Summery").Text = ""
                                                     dialog.Button1.PerformClick()
                                                 End Sub)
        Dim row As DataRow = DataFile.GetTable("SELECT * FROM ARTData").Rows(0)
        Assert.Equal(New Object() {"New title", "", "articles, writing, traffic"}, {row("Title"), row("Summery"), row("Keywords")})
    End Sub

    <Fact>
    Public Sub AddNewWebsiteAddsAndDeletes()
        Form.Show()
        WithDialog(Of AddNewWebsite)(Form.Button1, Sub(dialog)
                                                       dialog.TextBox1.Text = "www.example.org"
                                                       dialog.Button1.PerformClick()
                                                       dialog.ListBox1.SelectedIndex = 0
                                                       dialog.Button2.PerformClick()
                                                   End Sub)
        Assert.Equal({"( 1 ) http://www.articlesbase.com/", "( 2 ) http://www.goarticles.com/", "( 3 ) www.example.org"}, Form.ListBox1.Items.Cast(Of String))
        Assert.Equal({"http://www.articlesbase.com/", "http://www.goarticles.com/", "www.example.org"}, DataFile.GetTable("select url from urls").Rows.Cast(Of DataRow).Select(Function(row) row("url")))
    End Sub
End Class
