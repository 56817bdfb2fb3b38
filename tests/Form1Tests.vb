''' <summary>
''' Tests drive Form1 through its controls: they set the input text or address, run doProceed or
''' click Button1, then read the grid and Label4. Rows flattens the grid into "word|count|share"
''' strings that every assertion compares against, with shares built by the same Format(…, "P") call
''' so the culture does not matter. The two Go tests serve a page over loopback or leave a listener
''' silent.
''' </summary>
Public Class Form1Tests

    Private ReadOnly form As New Form1()

    Private Function Rows() As String()
        ' Joins each row's cell values with "|", so a row reads as word, count and share.
        Return form.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray()
    End Function

    <Fact>
    Public Sub CountsEachWordOnceDensestFirst()
        form.RichTextBox1.Text = "<p" & vbLf & "class=""x"">The cat and the dog.</p> THE end, the cat-dog is here"
        form.doProceed(Nothing, EventArgs.Empty)

        Dim grid = Rows()
        ' Text inside a tag is skipped and "cat-dog" splits into two words, giving 12 words; the,
        ' The and THE count as one word shown as "The", 4 of 12.
        Assert.Equal("The|4|" & Format(4 / 12, "P"), grid(0))
        ' cat and dog tie at 2, so their order is not fixed and they are sorted before comparing.
        Assert.Equal({"cat|2|" & Format(2 / 12, "P"), "dog|2|" & Format(2 / 12, "P")}, grid.Skip(1).Take(2).OrderBy(Function(r) r))
        Assert.Equal({"and", "end", "here", "is"}, grid.Skip(3).Select(Function(r) r.Split("|"c)(0)).OrderBy(Function(w) w))
        Assert.All(grid.Skip(3), Sub(r) Assert.EndsWith("|1|" & Format(1 / 12, "P"), r))
        Assert.Equal("Words: 12", form.Label4.Text)

        form.RichTextBox1.Text = ""
        form.doProceed(Nothing, EventArgs.Empty)
        Assert.Empty(Rows())
        Assert.Equal("Words: 0", form.Label4.Text)
    End Sub

    <Fact>
    Public Sub SkipsAndCountsStopWords()
        ' Kept to show that the run leaves the stop-word list unchanged.
        Dim stopWords = form.RichTextBox2.Text
        form.CheckBox2.Checked = True
        ' "The" is the list's first entry; "hi" is only a part of longer entries.
        form.RichTextBox1.Text = "The cat and a dog say hi"
        form.doProceed(Nothing, EventArgs.Empty)

        Assert.Equal({"cat", "dog", "hi", "say"}, Rows().Select(Function(r) r.Split("|"c)(0)).OrderBy(Function(w) w))
        ' The, and and a are stop words, yet shares are still taken over all 7 words.
        Assert.All(Rows(), Sub(r) Assert.EndsWith("|1|" & Format(1 / 7, "P"), r))
        Assert.Equal("Words: 7. Stop words: 3", form.Label4.Text)
        Assert.Equal(stopWords, form.RichTextBox2.Text)
    End Sub

    <Fact>
    Public Sub StripTagsLeavesSingleSpacedText()
        Assert.Equal("one two three four", form.StripTags("<p>one&nbsp;two</p>" & vbCrLf & "three   <b>four</b>"))
    End Sub

    <Fact>
    Public Sub GoCountsTheWordsOfTheServedPage()
        ' Port 0 lets the system pick a free port, which is released for HttpListener to claim.
        Dim port = New Sockets.TcpListener(IPAddress.Loopback, 0)
        port.Start()
        Dim address = "127.0.0.1:" & CType(port.LocalEndpoint, IPEndPoint).Port & "/"
        port.Stop()
        Using server As New HttpListener()
            server.Prefixes.Add("http://" & address)
            server.Start()
            ' Answers a single request only.
            server.BeginGetContext(Sub(result)
                                       Dim response = server.EndGetContext(result).Response
                                       Dim page = Text.Encoding.UTF8.GetBytes("<html><body><p>Red fish,&nbsp;blue" & vbLf & "fish</p></body></html>")
                                       response.OutputStream.Write(page, 0, page.Length)
                                       response.Close()
                                   End Sub, Nothing)
            form.Show()
            form.TextBox2.Text = address
            form.Button1.PerformClick()
        End Using

        Assert.Equal("http://" & address, form.TextBox2.Text)
        ' &nbsp; and the line break both separate words: fish is 2 of 4.
        Assert.Equal("fish|2|" & Format(2 / 4, "P"), Rows()(0))
        Assert.Equal({"blue", "Red"}, Rows().Skip(1).Select(Function(r) r.Split("|"c)(0)).OrderBy(Function(w) w))
        Assert.Equal("Words: 4", form.Label4.Text)
    End Sub

    <Fact>
    Public Sub GoGivesUpOnAPageThatDoesNotAnswer()
        ' Accepts connections but never replies, so the load cannot finish.
        Dim server = New Sockets.TcpListener(IPAddress.Loopback, 0)
        server.Start()
        Dim address = "127.0.0.1:" & CType(server.LocalEndpoint, IPEndPoint).Port & "/"
        ' Answers each message box that the time-out shows.
        Dim answer As New Timer() With {.Interval = 100, .Enabled = True}
        AddHandler answer.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList().ForEach(Sub(f) f.Close())
        form.Show()
        form.Timer1.Interval = 500
        form.TextBox2.Text = address
        form.Button1.PerformClick()
        answer.Stop()
        server.Stop()

        Assert.Equal(address, form.TextBox2.Text)
        Assert.True(form.Button1.Enabled)
        Assert.Empty(Rows())
    End Sub
End Class
