Imports System.Data.OleDb
''' <summary>
''' Main window: it lists saved sites from the Access database, drives WebBrowser1, and after each
''' page load fills matching form fields from the first row of the ARTData and myData tables.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Matches every textarea through what_is_the_area and every text input through
    ''' what_is_Art_text, then writes the mapped ARTData column into the element. Only the first row
    ''' is used. An empty table or a missing Document throws on first use, and the outer Try
    ''' swallows it, so every field after the failure point stays unfilled.
    ''' </summary>
    Public Sub FillARTData()
        Try
            Dim objConn As New System.Data.OleDb.OleDbConnection

            ' |DataDirectory| is replaced at run time by the application's data directory, so this
            ' opens the same .mdb file that getMyData and Form1_Load read.
            objConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\article-demo.mdb;Persist Security Info=True"


            Dim objCmdSelect As New System.Data.OleDb.OleDbCommand

            objCmdSelect.CommandText = "SELECT * FROM ARTData"
            objCmdSelect.Connection = objConn
            '
            'OleDbDataAdapter1
            '
            Dim OleDbDataAdapter1 As New System.Data.OleDb.OleDbDataAdapter
            OleDbDataAdapter1.SelectCommand = objCmdSelect
            Dim ARTData As New System.Data.DataTable
            ' Fill opens the closed connection itself and closes it again afterwards, which is why
            ' there is no explicit Open here.
            OleDbDataAdapter1.Fill(ARTData)
            Dim lstHtmlE As HtmlElementCollection
            Dim lstHtmlEInput As HtmlElementCollection
            lstHtmlE = WebBrowser1.Document.GetElementsByTagName("textarea")
            For i As Integer = 0 To lstHtmlE.Count - 1
                Dim _target As String
                ' An element with a blank name is classified by its id instead. The "NON" result
                ' matches none of the branches below, so that element is left as it is.
                _target = what_is_the_area(lstHtmlE(i).Name, lstHtmlE(i).Id)
                If _target = "BODY" Then
                    ' A DBNull in the column cannot be converted to String, so it throws and ends
                    ' the whole fill.
                    lstHtmlE(i).InnerText = ARTData.Rows(0)("Body")

                ElseIf _target = "BIO" Then
                    lstHtmlE(i).InnerText = ARTData.Rows(0)("Bio")

                ElseIf _target = "SUMM" Then
                    ' The column name "Summery" must match the ARTData schema exactly, or the
                    ' lookup throws.
                    lstHtmlE(i).InnerText = ARTData.Rows(0)("Summery")

                End If
            Next
            lstHtmlEInput = WebBrowser1.Document.GetElementsByTagName("input")
            For i As Integer = 0 To lstHtmlEInput.Count - 1

                ' Only inputs whose type attribute reads "text" are considered. Password inputs
                ' are filled by FillMyData instead.
                If lstHtmlEInput(i).GetAttribute("type") = "text" Then
                    Dim _target As String
                    _target = what_is_Art_text(lstHtmlEInput(i).Name, lstHtmlEInput(i).Id)
                    If _target = "TIT" Then
                        lstHtmlEInput(i).InnerText = ARTData.Rows(0)("Title")
                    ElseIf _target = "KEY" Then
                        lstHtmlEInput(i).InnerText = ARTData.Rows(0)("Keywords")
                    End If
                End If


            Next
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Fills text and password inputs from the first myData row, classified by what_is_the_control.
    ''' Any input of another type triggers a scan of every select element for a country list. As in
    ''' FillARTData, one failing field silently stops the rest.
    ''' </summary>
    Public Sub FillMyData()
        Try
            Dim MyData As DataTable
            MyData = getMyData()
            Dim lstIn As HtmlElementCollection
            lstIn = WebBrowser1.Document.GetElementsByTagName("input")
            For i = 0 To lstIn.Count - 1
                Dim _position As String
                ' Text inputs are mapped by name. Password inputs always receive the Password
                ' column whatever they are called. Every other input type falls through to the
                ' select scan.
                If lstIn(i).GetAttribute("type") = "text" Then
                    _position = what_is_the_control(lstIn(i).Name, lstIn(i).Id)

                    If _position = "FNAME" Then
                        lstIn(i).InnerText = MyData.Rows(0)("FName")

                    ElseIf _position = "LNAME" Then
                        lstIn(i).InnerText = MyData.Rows(0)("LName")

                    ElseIf _position = "FULLNAME" Then
                        lstIn(i).InnerText = MyData.Rows(0)("FullName")

                    ElseIf _position = "URL" Then
                        lstIn(i).InnerText = MyData.Rows(0)("URL")

                    ElseIf _position = "EMAIL" Then
                        lstIn(i).InnerText = MyData.Rows(0)("Email")

                    ElseIf _position = "COMP" Then
                        lstIn(i).InnerText = MyData.Rows(0)("Company")

                    ElseIf _position = "CITY" Then
                        lstIn(i).InnerText = MyData.Rows(0)("City")

                    ElseIf _position = "COUNTRY" Then
                        lstIn(i).InnerText = MyData.Rows(0)("Country")

                    ElseIf _position = "ADDRESS" Then
                        lstIn(i).InnerText = MyData.Rows(0)("Address")

                    ElseIf _position = "STATE" Then
                        lstIn(i).InnerText = MyData.Rows(0)("State")

                    ElseIf _position = "ZIP" Then
                        lstIn(i).InnerText = MyData.Rows(0)("ZIP")

                    ElseIf _position = "USER" Then
                        lstIn(i).InnerText = MyData.Rows(0)("UserName")

                    ElseIf _position = "PASS" Then
                        lstIn(i).InnerText = MyData.Rows(0)("Password")

                    ElseIf _position = "PEN" Then
                        lstIn(i).InnerText = MyData.Rows(0)("PenName")
                    ElseIf _position = "AUT" Then
                        lstIn(i).InnerText = MyData.Rows(0)("AuthorName")
                    End If
                ElseIf lstIn(i).GetAttribute("type") = "password" Then
                    lstIn(i).InnerText = MyData.Rows(0)("Password")
                Else
                    Dim lstSel As HtmlElementCollection
                    ' This scan runs again for each non-text, non-password input on the page
                    ' (checkbox, hidden, submit and so on), re-selecting the same options each
                    ' time. A page with no such input never gets its country list set.
                    lstSel = WebBrowser1.Document.GetElementsByTagName("select")

                    For j As Integer = 0 To lstSel.Count - 1

                        Dim _selPosition As String
                        _selPosition = what_is_the_control(lstSel(j).Name, lstSel(j).Id)
                        If _selPosition = "COUNTRY" Then
                            Dim lstHtml As HtmlElementCollection = lstSel(j).Children
                            For Each Html As HtmlElement In lstHtml
                                ' Or evaluates both sides. An option matches when either its value
                                ' attribute or its visible text equals the Country column exactly,
                                ' so "us" does not match "US".
                                If Html.GetAttribute("value") = MyData.Rows(0)("Country") Or Html.InnerText = MyData.Rows(0)("Country") Then
                                    Html.SetAttribute("selected", "true")
                                End If
                            Next
                        End If

                    Next
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Has no Try of its own, so its exceptions reach the caller, where
    ''' WebBrowser1_DocumentCompleted swallows them. It reads Category from the first myData row and
    ''' selects every option whose text contains it, ignoring case, inside any select whose name or
    ''' id contains "cat". For example, a category of "health" selects both "Health" and "Health
    ''' &amp; Fitness".
    ''' </summary>
    Public Sub FillCat()

        Dim MyData As DataTable
        MyData = getMyData()

        Dim _cat As String
        _cat = MyData.Rows(0)("Category")

        Dim lstSele As HtmlElementCollection
        lstSele = WebBrowser1.Document.GetElementsByTagName("select")
        Dim _select As HtmlElement
        For Each _select In lstSele

            Dim tempid As String = ""
            Dim tempname As String = ""
            ' Turning a Nothing id or name into "" lets the ToLower calls below run without
            ' throwing.
            If _select.Id Is Nothing Then
                tempid = ""
            Else
                tempid = _select.Id
            End If

            If _select.Name Is Nothing Then
                tempname = ""
            Else
                tempname = _select.Name
            End If
            ' For example, a name of "category_id" or an id of "subcat" both qualify.
            If tempname.ToLower.Contains("cat") Or tempid.ToLower.Contains("cat") Then
                Dim lstHtml As HtmlElementCollection

                lstHtml = _select.Children
                Dim _option As HtmlElement
                For Each _option In lstHtml
                    ' Options with no text are skipped, because ToLower on Nothing would throw.
                    If Not _option.InnerText Is Nothing Then
                        If _option.InnerText.ToLower.Contains(_cat.ToLower) Then
                            _option.SetAttribute("selected", "selected")
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stops any load still in progress so the browser is not still fetching while the window
    ''' closes.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        WebBrowser1.Stop()
    End Sub


    ''' <summary>
    ''' Loads every url from the urls table into ListBox1, each prefixed with a 1-based "( n ) "
    ''' label that ListBox1_SelectedIndexChanged later strips. Button1_Click_1 calls this handler
    ''' again after clearing the list, so the numbering restarts from 1.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.Gray
        Me.WindowState = FormWindowState.Maximized
        Try
            Dim strConnString As String
            strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\article-demo.mdb;Persist Security Info=False"

            Dim objConn As New System.Data.OleDb.OleDbConnection
            objConn.ConnectionString = strConnString

            Dim objCmdSelect As New System.Data.OleDb.OleDbCommand
            objCmdSelect.Connection = objConn
            objCmdSelect.CommandText = _
                            "select url from urls"

            Dim objAdapter1 As New System.Data.OleDb.OleDbDataAdapter
            objAdapter1.SelectCommand = objCmdSelect
            Dim objUrls As New DataTable

            If Not objConn.State = ConnectionState.Closed Then
                objConn.Close()
            End If
            objConn.Open()
            ' Rows are added in the order Fill returns them. No ORDER BY is given, so the position
            ' numbers follow the database's own order.
            objAdapter1.Fill(objUrls)

            objConn.Close()

            Me.WindowState = FormWindowState.Maximized

            For i As Integer = 0 To objUrls.Rows.Count - 1
                ' For example, the row at index 2 becomes "( 3 ) " followed by its url.
                Me.ListBox1.Items.Add("( " & i + 1 & " ) " & objUrls.Rows(i)("url"))

            Next


        Catch ex As Exception

        End Try


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MyDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Edit1 As New EditMyData
        Edit1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Restarts the simulated progress timer, strips the number label from the chosen entry and
    ''' navigates to what remains. When nothing is selected, for example while the list is being
    ''' cleared, SelectedItem is Nothing, and the resulting exception is swallowed.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            Timer1.Enabled = True

            ToolStripProgressBar1.Value = 0
            Dim _website As String = ListBox1.SelectedItem
            ' For "( 12 ) abc", IndexOf(")") is 5, so Substring(0, 7) is "( 12 ) ". Replace then
            ' removes that text and leaves "abc". Every occurrence of the prefix text is removed,
            ' not only the leading one.
            _website = _website.Replace(_website.Substring(0, _website.IndexOf(")") + 2), "")
            WebBrowser1.Navigate(_website)

        Catch ex As Exception

        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reloads the current page and restarts the simulated progress from 0.
    ''' WebBrowser1_DocumentCompleted then fills the fields again.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WebBrowser1.Refresh()
        Timer1.Enabled = True


        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Visible = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FillMyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Maps a field name, or its id when the name is blank, to a tag by substring tests checked in
    ''' a fixed order. The first branch that matches wins, so the order settles overlaps. For
    ''' example, "email_address" hits "mail" before "add" and yields "EMAIL", while "username"
    ''' passes every earlier test and yields "USER". "FULLNAME" needs the exact name "name", so
    ''' "firstname" stays "FNAME".
    ''' </summary>
    Public Function what_is_the_control(ByVal name As String, ByVal id As String) As String
        If name Is Nothing OrElse name.Trim = "" Then
            ' Appending "" turns a Nothing id into an empty string. With nothing to match, the
            ' function then falls through to "NONE".
            name = id & ""
        End If
        Try
            name = name.ToLower
        Catch ex As Exception

        End Try

        If name.ToLower.Contains("first") Or name.Contains("fst") Or name.Contains("firstname") Or name.Contains("fname") Then
            Return "FNAME"
        ElseIf name.ToLower.Contains("last") Or name.Contains("lst") Or name.Contains("lastname") Or name.Contains("lname") Then
            Return "LNAME"
        ElseIf name.ToLower.Contains("full") Or name.Contains("fullname") Or name = "name" Then
            Return "FULLNAME"
        ElseIf name.ToLower.Contains("url") Or name.Contains("website") Or name.Contains("link") Then
            Return "URL"
        ElseIf name.ToLower.Contains("mail") Or name.Contains("mil") Then
            Return "EMAIL"
        ElseIf name.ToLower.Contains("Company") Or name.Contains("org") Or name.Contains("comp") Then
            Return "COMP"
        ElseIf name.ToLower.Contains("Country") Or name.Contains("coun") Then
            Return "COUNTRY"
        ElseIf name.ToLower.Contains("add") Then
            Return "ADDRESS"
        ElseIf name.ToLower.Contains("city") Then
            Return "CITY"
        ElseIf name.ToLower.Contains("state") Or name.Contains("locat") Then
            Return "STATE"
        ElseIf name.ToLower.Contains("zip") Then
            Return "ZIP"
        ElseIf name.ToLower.Contains("user") Or name.Contains("username") Then
            Return "USER"
        ElseIf name.ToLower.Contains("pass") Then
            Return "PASS"
        ElseIf name.ToLower.Contains("pen") Then
            Return "PEN"
        ElseIf name.ToLower.Contains("auth") Then
            Return "AUT"
        Else

            Return "NONE"
        End If

    End Function

    ''' <summary>
    ''' Returns the whole myData table using a fresh connection that Fill opens and closes. Every
    ''' caller reads Rows(0), so an empty table makes them throw. Because each filler queries again,
    ''' edits made in EditMyData take effect on the next fill.
    ''' </summary>
    Public Function getMyData() As DataTable


        Dim objConn As New System.Data.OleDb.OleDbConnection

        objConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\article-demo.mdb;Persist Security Info=True"


        Dim objCmdSelect As New System.Data.OleDb.OleDbCommand

        objCmdSelect.CommandText = "SELECT * FROM myData"
        objCmdSelect.Connection = objConn
        '
        'OleDbDataAdapter1
        '
        Dim OleDbDataAdapter1 As New System.Data.OleDb.OleDbDataAdapter
        OleDbDataAdapter1.SelectCommand = objCmdSelect
        Dim MyData As New System.Data.DataTable
        OleDbDataAdapter1.Fill(MyData)
        Return MyData

    End Function


    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        FillMyData()
    End Sub

    Private Sub ToolStripProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripProgressBar1.Click

    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Simulated progress: each tick adds 5 until the bar reaches Maximum, then stops the timer and
    ''' hides the bar. With a Maximum of 100 that takes 20 ticks, unless DocumentCompleted ends it
    ''' first.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 5
        If ToolStripProgressBar1.Value >= ToolStripProgressBar1.Maximum Then
            Timer1.Enabled = False
            ToolStripProgressBar1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Completes and hides the progress bar, then runs the three fillers in order. Each has its own
    ''' Try, so a failure in one still lets the next run. The event can fire more than once for a
    ''' page with frames, and each firing repeats the fills.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
        Timer1.Enabled = False
        ToolStripProgressBar1.Visible = False

        Try
            FillARTData()
        Catch ex As Exception

        End Try

        Try
            FillMyData()
        Catch ex As Exception

        End Try
        Try

            FillCat()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs only the article fill, for pages where the automatic fill found no fields or ran before
    ''' they existed.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        FillARTData()
    End Sub

    ''' <summary>
    ''' And binds tighter than Or. The result is therefore "TIT" when the name contains "title", or
    ''' contains both "article" and "name". "articlename" gives "TIT", "keywords" gives "KEY", and
    ''' "article" alone gives "NON".
    ''' </summary>
    Public Function what_is_Art_text(ByVal name As String, ByVal id As String) As String
        If name Is Nothing OrElse name.Trim = "" Then
            name = (id & "").ToLower
        Else
            name = name.ToLower
        End If
        If name.Contains("title") Or name.Contains("article") And name.Contains("name") Then
            Return "TIT"
        ElseIf name.Contains("key") Then
            Return "KEY"
        Else
            Return "NON"
        End If
    End Function
    ''' <summary>
    ''' Classifies a textarea by its lower-cased name, or its id when the name is blank. The BODY
    ''' tests run first, so "content" gives "BODY" and "description" gives "SUMM". The exact name
    ''' "story" is BODY, while "storytext" skips every earlier test and becomes "BIO", as do
    ''' "author_bio" and "about".
    ''' </summary>
    Public Function what_is_the_area(ByVal name As String, ByVal id As String) As String
        If name Is Nothing OrElse name.Trim = "" Then
            name = (id & "").ToLower
        Else
            name = name.ToLower
        End If
        If name.ToLower.Contains("body") Or name.ToLower = "story" Or name.ToLower = "text" Or name.ToLower.Contains("cont") Or name.ToLower = "article" Then
            Return "BODY"
        ElseIf name.ToLower.Contains("summ") Or name.ToLower.Contains("descr") Then
            Return "SUMM"
        ElseIf name.ToLower = "storytext" Or name.ToLower.Contains("sig") Or name.ToLower.Contains("resou") Or name.ToLower.Contains("bio") Or name.ToLower.Contains("about") Then
            Return "BIO"
        Else
            Return "NON"
        End If
    End Function


    Private Sub EditMyArticaleDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Edit1 As New EditArtData
        Edit1.ShowDialog()
    End Sub

    Private Sub FillMyArticleDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the personal-data editor modally. The window waits until it closes, and the next fill
    ''' reads the saved values.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim Edit1 As New EditMyData
        Edit1.ShowDialog()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim Edit1 As New EditArtData
        Edit1.ShowDialog()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim Edit1 As New HowItWorks
        Edit1.ShowDialog()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim Edit1 As New About
        Edit1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Navigates to the typed address, then resets and shows the progress bar. The bar stays until
    ''' DocumentCompleted or the timer hides it.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Try
            WebBrowser1.Navigate(TextBox1.Text)
            Timer1.Enabled = True


            ToolStripProgressBar1.Value = 0
            ToolStripProgressBar1.Visible = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        WebBrowser1.Stop()

    End Sub

    Private Sub btnForword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForword.Click
        Try
            WebBrowser1.GoForward()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Try
            WebBrowser1.GoBack()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        WebBrowser1.Print()
    End Sub

    ''' <summary>
    ''' After the add-site dialog closes, the list is cleared before Form1_Load refills it. Without
    ''' the Clear, every existing entry would appear twice with new numbers.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Edit1 As New AddNewWebsite
        Edit1.ShowDialog()
        ListBox1.Items.Clear()
        Form1_Load(sender, e)
    End Sub
End Class
