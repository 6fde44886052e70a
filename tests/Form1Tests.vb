<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Each test runs Form1 as the program does, on its own copy of the data file, with the
'browser engine stand-in (MONO_BROWSER_ENGINE=webkit) loading tests/page.html.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly Form As Form1
    Private ReadOnly Page As String = New Uri(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "page.html")).AbsoluteUri
    ''' <summary>
    ''' Expected result of Fields() for the filled page: input values, then textarea texts, then
    ''' each option's selected attribute, joined by |; an empty segment is an empty or missing
    ''' value.
    ''' </summary>
    Private Const Filled As String = "Ten Ways to Write Better Articles||articles, writing, traffic|John|Smith|john@example.com|Example Ltd|Springfield|12 Main Street|Illinois|62701|jsmith|secret|J. Smith|John Smith|http://www.example.com|Send|" &
        "Writing good articles takes practice. Start with a clear title, keep each paragraph short and tell the reader something useful.||Ten practical tips for writing articles that people read.|John Smith writes about small business. Visit http://www.example.com for more.||true||selected"

    Public Sub New()
        ' Each test gets a new folder named by a fresh GUID, so its writes to the copied data file
        ' cannot reach another test; parallel runs are off because DataDirectory is one setting
        ' for the whole AppDomain.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString)
        IO.Directory.CreateDirectory(folder)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "article-demo.mdb"), IO.Path.Combine(folder, "article-demo.mdb"))
        ' Set before Form1 is created, so every connection that Form1 or DataFile makes resolves
        ' |DataDirectory| to this copy.
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Form = New Form1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
    End Sub

    'Pumps the window's messages until the page has been loaded and Form1 has filled it
    '(Mono's WebBrowser gives no Document between Navigate, GoBack or GoForward and DocumentCompleted).
    Private Sub Await()
        ' Gives up after ten seconds instead of hanging, and the assertions that follow then fail.
        Dim until As Date = Now.AddSeconds(10)
        Do
            ' Runs queued window messages, including the deferred page load and Form1's handlers,
            ' because nothing else pumps the message loop while a test runs.
            Application.DoEvents()
        Loop Until Form.WebBrowser1.Document IsNot Nothing OrElse Now > until
    End Sub

    'The values of the page's fields: inputs, textareas, then the selected state of each option.
    Private Function Fields() As String
        Dim values As New List(Of String)
        For Each tag As String In {"input", "textarea", "option"}
            For Each element As HtmlElement In Form.WebBrowser1.Document.GetElementsByTagName(tag)
                ' An option yields its selected attribute, so a chosen option adds "selected" and
                ' any other option adds an empty segment.
                values.Add(If(tag = "input", element.GetAttribute("value"), If(tag = "textarea", element.InnerText, element.GetAttribute("selected"))))
            Next
        Next
        Return String.Join("|", values)
    End Function

    'Clicks a button of Form1 that opens a dialog, and works the dialog once it is shown.
    Private Sub WithDialog(Of T As Form)(ByVal button As Button, ByVal work As Action(Of T))
        ' Polling starts before the click, so the Tick handler, run by whichever message loop is
        ' active, can reach the dialog while it is open.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                   If dialog Is Nothing Then Return
                                   ' Stopped before work runs, so later ticks that fire during
                                   ' work do not work the dialog a second time.
                                   timer.Stop()
                                   work(dialog)
                                   ' Closes the dialog in case work did not: EditMyData closes
                                   ' itself on save, but AddNewWebsite does not.
                                   dialog.Close()
                               End Sub
        timer.Start()
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub StartListsTheWebsites()
        Form.Show()
        ' Form1 is expected to list each stored url in table order, numbered from 1 as "( n )
        ' url".
        Assert.Equal({"( 1 ) http://ezinearticles.com/submit/", "( 2 ) http://www.articlesbase.com/", "( 3 ) http://www.goarticles.com/"}, Form.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub EditMyDataSavesAndEmptiedFieldIsEmptyText()
        Form.Show()
        ' Emptying URL checks that a cleared box is saved as empty text rather than left unset.
        WithDialog(Of EditMyData)(Form.Button9, Sub(dialog)
                                                    dialog.Panel1.Controls("FName").Text = "Jane"
                                                    dialog.Panel1.Controls("URL").Text = ""
                                                    dialog.Button1.PerformClick()
                                                End Sub)
        ' The values are read back through Form1; LName is expected to be unchanged because its
        ' box was written back with the text it was loaded with.
        Dim row As DataRow = Form.getMyData().Rows(0)
        Assert.Equal(New Object() {"Jane", "", "Smith"}, {row("FName"), row("URL"), row("LName")})
    End Sub

    <Fact>
    Public Sub EditArtDataSavesAndEmptiedFieldIsEmptyText()
        Form.Show()
        WithDialog(Of EditArtData)(Form.Button8, Sub(dialog)
                                                     ' Body is one of EditArtData's LongFields, so its
                                                     ' box must be multiline.
                                                     Assert.True(CType(dialog.Panel1.Controls("Body"), TextBox).Multiline)
                                                     dialog.Panel1.Controls("Title").Text = "New title"
                                                     dialog.Panel1.Controls("Summery").Text = ""
                                                     dialog.Button1.PerformClick()
                                                 End Sub)
        Dim row As DataRow = DataFile.GetTable("SELECT * FROM ARTData").Rows(0)
        ' Keywords was not touched, so it must keep the value it was loaded with.
        Assert.Equal(New Object() {"New title", "", "articles, writing, traffic"}, {row("Title"), row("Summery"), row("Keywords")})
    End Sub

    <Fact>
    Public Sub AddNewWebsiteAddsAndDeletes()
        Form.Show()
        ' Adds an address, then deletes the first listed one, so the first of the three stored
        ' addresses goes and the new one comes last.
        WithDialog(Of AddNewWebsite)(Form.Button1, Sub(dialog)
                                                       dialog.TextBox1.Text = "www.example.org"
                                                       dialog.Button1.PerformClick()
                                                       dialog.ListBox1.SelectedIndex = 0
                                                       dialog.Button2.PerformClick()
                                                   End Sub)
        Assert.Equal({"( 1 ) http://www.articlesbase.com/", "( 2 ) http://www.goarticles.com/", "( 3 ) www.example.org"}, Form.ListBox1.Items.Cast(Of String))
        Assert.Equal({"http://www.articlesbase.com/", "http://www.goarticles.com/", "www.example.org"}, DataFile.GetTable("select url from urls").Rows.Cast(Of DataRow).Select(Function(row) row("url")))
    End Sub

    <Fact>
    Public Sub ChoosingAWebsiteFillsEveryKindOfField()
        ' Stored before Form1 is shown, as a fourth url, so index 3 below selects it.
        DataFile.Execute("insert into urls (url) values (?)", Page)
        Form.Show()
        ' Choosing a website must navigate to it and, once the page is loaded, fill its fields
        ' from the data file.
        Form.ListBox1.SelectedIndex = 3
        Await()
        Assert.Equal(Filled, Fields())
    End Sub

    <Fact>
    Public Sub GoBackAndForward()
        Form.Show()
        Form.TextBox1.Text = Page
        Form.Button13.PerformClick()
        Await()
        ' A missing file loads as the engine's error page, which has no inputs.
        Form.TextBox1.Text = Page & ".missing"
        Form.Button13.PerformClick()
        Await()
        Assert.Empty(Form.WebBrowser1.Document.GetElementsByTagName("input"))
        ' Back loads page.html again as a newly parsed, empty page, so Form1 must fill it again
        ' for Fields() to match.
        Form.btnBack.PerformClick()
        Await()
        Assert.Equal(Filled, Fields())
        Form.btnForword.PerformClick()
        Await()
        Assert.Empty(Form.WebBrowser1.Document.GetElementsByTagName("input"))
    End Sub

    <Fact>
    Public Sub RefillButtonsFillAgainAfterAChange()
        Form.Show()
        Form.TextBox1.Text = Page
        Form.Button13.PerformClick()
        Await()
        ' The collection is kept, so the assertions read the same elements that Button6 and
        ' Button7 act on.
        Dim inputs As HtmlElementCollection = Form.WebBrowser1.Document.GetElementsByTagName("input")
        inputs(0).SetAttribute("value", "changed")
        inputs(3).SetAttribute("value", "changed")
        ' Button6 refills only some fields: input 3 (a name field) returns to its stored value,
        ' while input 0 (the title) stays "changed".
        Form.Button6.PerformClick()
        Assert.Equal({"changed", "John"}, {inputs(0).GetAttribute("value"), inputs(3).GetAttribute("value")})
        ' Button7 then restores the title, so the whole page matches Filled again.
        Form.Button7.PerformClick()
        Assert.Equal(Filled, Fields())
    End Sub

    <Theory>
    <InlineData("fname", Nothing, "FNAME"), InlineData("last_name", Nothing, "LNAME"), InlineData("name", Nothing, "FULLNAME"), InlineData("link", Nothing, "URL")>
    <InlineData("e-mail", Nothing, "EMAIL"), InlineData("organisation", Nothing, "COMP"), InlineData("country", Nothing, "COUNTRY"), InlineData("address1", Nothing, "ADDRESS")>
    <InlineData("city", Nothing, "CITY"), InlineData("location", Nothing, "STATE"), InlineData("zip", Nothing, "ZIP"), InlineData("user", Nothing, "USER")>
    <InlineData("pass", Nothing, "PASS"), InlineData("penname", Nothing, "PEN"), InlineData("authorname", Nothing, "AUT"), InlineData("phone", Nothing, "NONE")>
    <InlineData("email", "f3", "EMAIL"), InlineData("", "Email", "EMAIL"), InlineData(Nothing, Nothing, "NONE")>
    Public Sub WhatIsTheControl(ByVal name As String, ByVal id As String, ByVal expected As String)
        ' The name is checked first ("email" with id "f3" gives EMAIL), the id is used when the
        ' name is empty ("" with id "Email" gives EMAIL), and unknown or missing values give NONE.
        Assert.Equal(expected, Form.what_is_the_control(name, id))
    End Sub

    <Theory>
    <InlineData("ArticleName", "x", "TIT"), InlineData("title", Nothing, "TIT"), InlineData("keywords", Nothing, "KEY"), InlineData("name", Nothing, "NON")>
    <InlineData(Nothing, "Title", "TIT"), InlineData(" ", "key", "KEY"), InlineData("", Nothing, "NON")>
    Public Sub WhatIsArtText(ByVal name As String, ByVal id As String, ByVal expected As String)
        ' The name is checked first ("ArticleName" with id "x" gives TIT); a missing or blank name
        ' falls back to the id; "name" alone is not a title, so it gives NON.
        Assert.Equal(expected, Form.what_is_Art_text(name, id))
    End Sub

    <Theory>
    <InlineData("content", Nothing, "BODY"), InlineData("story", Nothing, "BODY"), InlineData("description", Nothing, "SUMM"), InlineData("signature", Nothing, "BIO")>
    <InlineData("storytext", Nothing, "BIO"), InlineData("notes", Nothing, "NON"), InlineData(Nothing, "Summary", "SUMM"), InlineData("", Nothing, "NON")>
    Public Sub WhatIsTheArea(ByVal name As String, ByVal id As String, ByVal expected As String)
        ' The cases fix an order: "storytext" must give BIO even though "story" alone gives BODY,
        ' and with no name the id ("Summary") is used.
        Assert.Equal(expected, Form.what_is_the_area(name, id))
    End Sub
End Class
