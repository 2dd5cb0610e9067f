''' <summary>
''' Form2, the book window, opened as the start's book command opens it, on books made here.
''' </summary>
Public Class BookTests

    Private Function SampleBook(ext As String) As String
        Dim folder As String = NewFolder()
        ' Page 2's index and text each hold two "&" fields, page 3 has no index title and page 1
        ' no memo; the tests below rely on each of these.
        WriteBook(folder, "Sample", ext, "euc-jp", {"表紙", "第一章&旅立ち", ""}, {"表紙の本文", "朝に町を出た&山を越えた", "海が見えた"}, {"", "メモ二", "メモ三"})
        Return folder
    End Function

    <Theory>
    <InlineData("jpg")>
    <InlineData("pdf")>
    Public Sub BookOpensAtPageOne(ext As String)
        Dim f As Form2 = OpenBook(SampleBook(ext), "Sample")
        Assert.Equal("全3頁", f.Label6.Text)
        Assert.Equal({"表紙", "表紙の本文", ""}, {f.IndexBox.Text, f.TextBox.Text, f.MemoBox.Text})
        ' Page 3's index is empty, so only pages 1 and 2 get a "page:title" entry, taken from the
        ' first index field.
        Assert.Equal({"1:表紙", "2:第一章"}, f.IndexList.Items.Cast(Of String)())
        Assert.Equal(ext = "jpg", f.Panel2.Visible)
        Assert.Equal(ext = "pdf", f.WebBrowser1.Visible)
        ' 原寸 shows a jpg page at its own size; a pdf page has no image for it.
        f.CheckBox3.Checked = True
        Assert.Equal(ext = "jpg", f.Panel3.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PagesMoveByButtonMenuAndIndex()
        Dim f As Form2 = OpenBook(SampleBook("jpg"), "Sample")
        f.CheckBox3.Checked = True
        ' Button3 steps forward one page. With 原寸 checked, the image is asserted at width 16.
        f.Button3.PerformClick()
        Assert.Equal("2", f.TextBox2.Text)
        Assert.Equal(16, f.PictureBox1.Image.Width)
        ' The two "&" fields of page 2's index show as two lines of IndexBox.
        Assert.Equal({"第一章", "旅立ち"}, f.IndexBox.Lines)
        Assert.Equal("メモ二", f.MemoBox.Text)
        f.最終頁にToolStripMenuItem.PerformClick()
        Assert.Equal("海が見えた", f.TextBox.Text)
        ' The last page goes back, and not on.
        Assert.True(f.Button4.Visible)
        Assert.False(f.Button3.Visible)
        f.前にWToolStripMenuItem.PerformClick()
        Assert.Equal("2", f.TextBox2.Text)
        ' A page number out of range is refused and the shown page's number comes back.
        f.TextBox2.Text = "99"
        f.Button2.PerformClick()
        Assert.Equal("2", f.TextBox2.Text)
        ' Index entry 0 maps through PListNo to page 1, which replaces the text box contents.
        f.IndexList.SelectedIndex = 0
        Assert.Equal("1", f.TextBox2.Text)
        Assert.Equal("表紙の本文", f.TextBox.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PageFilesThatTheListsDoNotMatchAreReported()
        Dim folder As String = SampleBook("jpg")
        ' A fourth page file, with lists that hold three pages, makes the open report once and
        ' leave the form disposed.
        File.Copy(Path.Combine(folder, "Sample_3.jpg"), Path.Combine(folder, "Sample_4.jpg"))
        Dim f As Form2 = Nothing
        Assert.Equal(1, Answer(DialogResult.OK, Sub() f = OpenBook(folder, "Sample")))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub AListHeldByAnotherProgramKeepsTheFilesAndTheEdits()
        Dim folder As String = SampleBook("jpg")
        Dim index As String = Path.Combine(folder, "Sample_Index.txt")
        Dim before As String() = Lines(index, "euc-jp")
        Dim f As Form2 = OpenBook(folder, "Sample")
        f.IndexBox.Text = "新目次"
        f.MemoBox.Text = "新メモ"
        Using held As New FileStream(Path.Combine(folder, "Sample_Memo.txt"), FileMode.Open, FileAccess.Read, FileShare.None)
            ' Only the memo list is held, yet its failed trial open in Button6 shows two message
            ' boxes and sets ip, so none of the lists is written, the index included.
            Assert.Equal(2, Answer(DialogResult.OK, AddressOf f.Button6.PerformClick))
            Assert.Equal(before, Lines(index, "euc-jp"))
            ' A new encoding chosen at exit is not written either, and the window stays open.
            f.ListBox3.SelectedItem = "shift_jis"
            ' Three dialogs: the encoding prompt answered Yes, then SavePage's two failure boxes.
            ' SavePage returns before clearing noinput1, so Button8 does not close.
            Assert.Equal(3, Answer(DialogResult.Yes, AddressOf f.Button8.PerformClick))
            Assert.False(f.IsDisposed)
            Assert.Equal(before, Lines(index, "euc-jp"))
        End Using
        ' The edits are still there to write at exit.
        Assert.Equal(1, Answer(DialogResult.Yes, AddressOf f.Button8.PerformClick))
        ' After the handle is released, the single prompt is again the encoding one, because
        ' ListBox3 still differs from ChCode. Yes sets all three flags, so every list is rewritten
        ' and the edits kept from before go with it.
        Assert.Equal("1&新目次&", Lines(index)(0))
        Assert.Equal("1&新メモ&", Lines(Path.Combine(folder, "Sample_Memo.txt"))(0))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub EditsAreWrittenAlsoFromAPageLeft()
        Dim folder As String = SampleBook("jpg")
        Dim f As Form2 = OpenBook(folder, "Sample")
        f.TextBox.Text = "新しい本文" & vbLf & "二行目"
        ' Leaving page 1 by Button3 is what carries its text edit into the arrays. The later
        ' Button6 writes both pages from them.
        f.Button3.PerformClick()
        f.MemoBox.Text = "メモ新"
        f.Button6.PerformClick()
        Assert.Equal({"1&新しい本文&二行目&", "2&朝に町を出た&山を越えた&", "3&海が見えた&"}, Lines(Path.Combine(folder, "Sample_Text.txt"), "euc-jp"))
        ' Page 1 has no memo, yet it is still written as a record holding only its number.
        Assert.Equal({"1&", "2&メモ新&", "3&メモ三&"}, Lines(Path.Combine(folder, "Sample_Memo.txt"), "euc-jp"))
        ' Two lines typed in a box are written as the two fields they were read from.
        f.IndexList.SelectedIndex = 1
        ' On the EBType 1 path the record "2&2&第一章" CR LF "旅立ち&&" has its breaks turned into "&"
        ' and the runs collapsed. The doubled "2&2&" then becomes "2&", which gives the line
        ' asserted below.
        f.IndexBox.Text = "第一章" & vbCrLf & "旅立ち"
        f.TextBox.Text = "朝に町を出た" & vbLf & "山を越えた"
        f.Button6.PerformClick()
        Assert.Equal("2&第一章&旅立ち&", Lines(Path.Combine(folder, "Sample_Index.txt"), "euc-jp")(1))
        Assert.Equal("2&朝に町を出た&山を越えた&", Lines(Path.Combine(folder, "Sample_Text.txt"), "euc-jp")(1))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub KeywordsListTheHitPages()
        Dim folder As String = SampleBook("jpg")
        Dim f As Form2 = OpenBook(folder, "Sample", "町 メモ", "1")
        ' "1" needs every keyword on the page: page 2 has 町 in its text and メモ in its memo. Page 3
        ' has only メモ, so it is left out.
        Assert.Equal({2}, f.ListBox2.Items.Cast(Of Integer)())
        Assert.True(f.ListBox2.Visible)
        f.ListBox2.SelectedIndex = 0
        Assert.Equal("2", f.TextBox2.Text)
        Assert.Equal(Drawing.Color.Blue, f.TextBox.SelectionColor)
        f.Dispose()
        ' "2" takes a page with any keyword: 町 on page 2 and 海 on page 3. No page holds both.
        f = OpenBook(folder, "Sample", "町 海", "2")
        Assert.Equal({2, 3}, f.ListBox2.Items.Cast(Of Integer)())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AChangedEncodingReloadsTheBook()
        Dim folder As String = NewFolder()
        WriteBook(folder, "Kana", "jpg", "shift_jis", {"かな", "カナ"}, {"ひらがな", "カタカナ"}, {"メモ", "メモ2"})
        Dim f As Form2 = OpenBook(folder, "Kana")
        ' The book is written in Shift-JIS, and the text read at open does not match it, so the
        ' first page shows garbled.
        Assert.NotEqual("ひらがな", f.TextBox.Text)
        f.Button3.PerformClick()
        f.ListBox3.SelectedItem = "shift_jis"
        ' ListBox3 now differs from ChCode, so Button6 writes nothing. It takes the new encoding,
        ' clears IndexList and rebuilds the view through Setitial.
        f.Button6.PerformClick()
        Assert.Equal({"1", "ひらがな"}, {f.TextBox2.Text, f.TextBox.Text})
        Assert.Equal({"1:かな", "2:カナ"}, f.IndexList.Items.Cast(Of String)())
        ' The reload shows page 1, so an edit written now goes to page 1.
        f.MemoBox.Text = "新メモ"
        f.Button6.PerformClick()
        Assert.Equal({"1&新メモ&", "2&メモ2&"}, Lines(Path.Combine(folder, "Kana_Memo.txt")))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub APageMarkedInAClippingBookIsGoneOnExit()
        Dim folder As String = NewFolder()
        WriteBook(folder, "Clip", "jpg", "euc-jp", {"A：一", "A：二", "B：五"}, {"t1", "t2", "t5"}, {"m1", "m2", "m5"})
        File.WriteAllLines(Path.Combine(folder, "Clip_Orig.txt"), {"A_1.jpg", "A_2.jpg", "B_5.jpg"})
        Dim f As Form2 = OpenBook(folder, "Clip")
        Assert.True(f.Button11.Visible)
        f.Button3.PerformClick()
        ' Button11 marks the shown page 2 for deletion in this book, which has an _Orig list.
        f.Button11.PerformClick()
        Assert.True(f.Button12.Visible)
        ' The one dialog is Button8's deletion prompt. After DelPage no edit flag is set, so the
        ' form closes.
        Assert.Equal(1, Answer(DialogResult.Yes, AddressOf f.Button8.PerformClick))
        Assert.False(File.Exists(Path.Combine(folder, "Clip_3.jpg")))
        Using b As New Drawing.Bitmap(Path.Combine(folder, "Clip_2.jpg"))
            ' Clip_3.jpg no longer exists, and the file now named Clip_2.jpg has the asserted
            ' width of 24. The lists lose page 2 and renumber the page after it.
            Assert.Equal(24, b.Width)
        End Using
        Assert.Equal({"1&A：一&", "2&B：五&"}, Lines(Path.Combine(folder, "Clip_Index.txt"), "euc-jp"))
        Assert.Equal({"1&t1&", "2&t5&"}, Lines(Path.Combine(folder, "Clip_Text.txt"), "euc-jp"))
        Assert.Equal({"A_1.jpg", "B_5.jpg"}, Lines(Path.Combine(folder, "Clip_Orig.txt")))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub LinkMenuOpensTheLinkPageOfTheBook()
        Dim folder As String = SampleBook("jpg")
        Dim f As Form2 = OpenBook(folder, "Sample")
        f.リンクToolStripMenuItem.PerformClick()
        Dim f20 As Form20 = Opened(Of Form20)()
        Assert.Equal("作成", f20.Button2.Text)
        ' The link clicked before a file is chosen opens nothing.
        Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Before any file is chosen, clicking the link is expected to throw nothing.
        Assert.Null(Record.Exception(Sub() click.Invoke(f20.LinkLabel1, {New LinkLabelLinkClickedEventArgs(f20.LinkLabel1.Links(0))})))
        f20.TextBox1.Text = "一つ目"
        f20.TextBox2.Text = "http://localhost/a"
        f20.Button2.PerformClick()
        f20.TextBox1.Text = "二つ目"
        f20.TextBox2.Text = "http://localhost/b"
        f20.Button2.PerformClick()
        Dim page As String = File.ReadAllText(Path.Combine(folder, "Sample・外部リンク集.html"), Encoding.GetEncoding("shift_jis"))
        Assert.Contains("<a href=""http://localhost/a"" target=dummy0>一つ目</a>", page)
        Assert.Contains("<a href=""http://localhost/b"" target=dummy2>二つ目</a>", page)
        Assert.Contains("Sample・外部リンク集.html", f20.ListBox1.Items.Cast(Of String)())
        f20.Dispose()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub TextOutputWritesEveryPage()
        Dim folder As String = SampleBook("jpg")
        Dim f As Form2 = OpenBook(folder, "Sample")
        ' Text output shows one message, answered OK.
        Assert.Equal(1, Answer(DialogResult.OK, AddressOf f.テキストの出力ToolStripMenuItem.PerformClick))
        ' Each page's number comes on its own line, followed by its text fields as lines.
        Assert.Equal({"1", "表紙の本文", "2", "朝に町を出た", "山を越えた", "3", "海が見えた"}, Lines(Path.Combine(folder, "Sample・テキスト.txt"), "euc-jp"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AFileListBookOpensWithItsTexts()
        Dim folder As String = NewFolder()
        WriteBook(folder, "Photo", "jpg", "shift_jis", {"x"}, {"x"}, {"x"})
        File.Move(Path.Combine(folder, "Photo_1.jpg"), Path.Combine(folder, "a.jpg"))
        File.Copy(Path.Combine(folder, "a.jpg"), Path.Combine(folder, "b.jpg"))
        ' x.jpg and y.jpg, next to each other in the lists, are not in the folder.
        File.WriteAllLines(Path.Combine(folder, "Photo_Index.txt"), {"a.jpg&", "x.jpg&", "y.jpg&", "b.jpg&"})
        File.WriteAllLines(Path.Combine(folder, "Photo_Text.txt"), {"a.jpg&text a&", "x.jpg&", "y.jpg&", "b.jpg&text b&"})
        File.WriteAllLines(Path.Combine(folder, "Photo_Memo.txt"), {"a.jpg&memo a&", "x.jpg&", "y.jpg&", "b.jpg&memo b&"})
        Dim f As Form2 = OpenBook(folder, "Photo")
        ' Lines naming x.jpg and y.jpg have no file in the folder, so only a.jpg and b.jpg are
        ' listed.
        Assert.Equal({"a.jpg", "b.jpg"}, f.IndexList.Items.Cast(Of String)())
        Assert.Equal({"text a", "memo a"}, {f.TextBox.Text, f.MemoBox.Text})
        f.IndexList.SelectedIndex = 1
        Assert.Equal({"text b", "memo b"}, {f.TextBox.Text, f.MemoBox.Text})
        Assert.True(f.Panel2.Visible)
        ' An edit saved on exit keeps the page's file name as its first field.
        f.MemoBox.Text = "memo new"
        ' Yes saves through SavePage but leaves the form open, which is why the test disposes it.
        Assert.Equal(1, Answer(DialogResult.Yes, AddressOf f.Button8.PerformClick))
        ' The memo list is written back with only the two pages shown, each keeping its file name
        ' as the first field. The x.jpg and y.jpg lines are gone.
        Assert.Equal({"a.jpg&memo a&", "b.jpg&memo new&"}, Lines(Path.Combine(folder, "Photo_Memo.txt")))
        f.Dispose()
    End Sub
End Class
