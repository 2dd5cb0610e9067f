''' <summary>
''' Form16, as the start's merge command opens it: the pages of one book appended to another, or
''' inserted after one of its pages.
''' </summary>
Public Class MergeTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so every test gets its own fresh
    ''' books: Dest of two pages and Src of three.
    ''' </summary>
    Private ReadOnly dest As String = NewFolder()
    Private ReadOnly src As String = NewFolder()
    ''' <summary>
    ''' Page bytes keyed by file name without extension, such as "Dest_2" or "Src_3", read before
    ''' any merge. WriteBook sizes each bitmap as 8×page by 4×name length, so Dest_1 is 8×16 and
    ''' Src_1 is 8×12, and no two pages share bytes.
    ''' </summary>
    Private ReadOnly pages As New Dictionary(Of String, Byte())

    Public Sub New()
        WriteBook(dest, "Dest", "jpg", "shift_jis", {"目次一", "目次二"}, {"d1", "d2"}, {"", "m2"})
        WriteBook(src, "Src", "jpg", "shift_jis", {"s目次一", "s目次二", "s目次三"}, {"s1", "s2", "s3"}, {"sm1", "sm2", ""})
        For Each file As String In Directory.GetFiles(dest, "*.jpg").Concat(Directory.GetFiles(src, "*.jpg"))
            pages(Path.GetFileNameWithoutExtension(file)) = IO.File.ReadAllBytes(file)
        Next
    End Sub

    ''' <summary>
    ''' An empty position appends. Any other value switches to insert mode and is typed as the page
    ''' to insert after. Label11 showing is taken as the merge having finished.
    ''' </summary>
    Private Sub Merge(insertAfter As String)
        Dim f As Form16 = CType(Global.ESBN.My.MyApplication.StartForm({"merge"}), Form16)
        f.Show()
        If insertAfter <> "" Then f.RadioButton2.Checked = True
        SelectFolder(f.tvFolders, dest)
        SelectFolder(f.TreeView1, src)
        If insertAfter <> "" Then f.TextBox3.Text = insertAfter
        f.Button1.PerformClick()
        Assert.True(f.Label11.Visible)
        f.Dispose()
    End Sub

    ''' <summary>The target's page files, each named by the page it was before the merge.</summary>
    Private Function DestPages() As String()
        ' Substring(5) drops "Dest_" and the number is sorted as an integer, so Dest_10 follows
        ' Dest_9. Each file is then named by the pre-merge page with the same bytes; after an
        ' append, for example, Dest_3.jpg reads as "Src_1".
        Return Directory.GetFiles(dest, "Dest_*.jpg").OrderBy(Function(f) CInt(Path.GetFileNameWithoutExtension(f).Substring(5))).Select(Function(f) pages.First(Function(p) p.Value.SequenceEqual(File.ReadAllBytes(f))).Key).ToArray()
    End Function

    <Fact>
    Public Sub AppendCopiesThePagesAfterTheLastAndMergesTheLists()
        Merge("")
        Assert.Equal({"Dest_1", "Dest_2", "Src_1", "Src_2", "Src_3"}, DestPages())
        Assert.Equal({"1&目次一&", "2&目次二&", "3&s目次一&", "4&s目次二&", "5&s目次三&"}, Lines(Path.Combine(dest, "Dest_Index.txt")))
        ' An empty memo stays a bare "n&" line under its new number, as Src_3's does at 5.
        Assert.Equal({"1&", "2&m2&", "3&sm1&", "4&sm2&", "5&"}, Lines(Path.Combine(dest, "Dest_Memo.txt")))
        Assert.Equal("5&s3&", Lines(Path.Combine(dest, "Dest_Text.txt"))(4))
    End Sub

    <Fact>
    Public Sub NoTargetChosenIsAskedForAndNothingIsWritten()
        Dim before As String() = Lines(Path.Combine(dest, "Dest_Index.txt"))
        Dim f As Form16 = CType(Global.ESBN.My.MyApplication.StartForm({"merge"}), Form16)
        f.Show()
        SelectFolder(f.TreeView1, src)
        ' Nothing is selected in tvFolders, so the click shows exactly one message, marks Label5
        ' red and leaves the window open.
        Assert.Equal(1, Answer(DialogResult.OK, AddressOf f.Button1.PerformClick))
        Assert.Equal(Drawing.Color.Red, f.Label5.ForeColor)
        Assert.False(f.IsDisposed)
        Assert.Equal(before, Lines(Path.Combine(dest, "Dest_Index.txt")))
        ' Two page files plus the three list files.
        Assert.Equal(5, Directory.GetFiles(dest).Length)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AnInsertPositionOutsideTheTargetIsAskedAgain()
        Dim before As String() = Lines(Path.Combine(dest, "Dest_Index.txt"))
        Dim f As Form16 = CType(Global.ESBN.My.MyApplication.StartForm({"merge"}), Form16)
        f.Show()
        f.RadioButton2.Checked = True
        SelectFolder(f.tvFolders, dest)
        SelectFolder(f.TreeView1, src)
        ' An empty position, a non-number and page 3 of a two-page book are each refused with one
        ' message and leave the book as it was.
        For Each position As String In {"", "一", "3"}
            f.TextBox3.Text = position
            Assert.Equal(1, Answer(DialogResult.OK, AddressOf f.Button1.PerformClick))
            Assert.Equal(before, Lines(Path.Combine(dest, "Dest_Index.txt")))
            Assert.Equal(5, Directory.GetFiles(dest).Length)
        Next
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AFolderGoneOrOfManyPagesIsListed()
        Dim f As Form16 = CType(Global.ESBN.My.MyApplication.StartForm({"merge"}), Form16)
        f.Show()
        ' The folder gets a node in the tree before it is deleted, so selecting that node again
        ' finds no folder and shows one message.
        Dim gone As String = Path.Combine(src, "gone")
        Directory.CreateDirectory(gone)
        SelectFolder(f.TreeView1, gone)
        SelectFolder(f.TreeView1, src)
        Directory.Delete(gone)
        Assert.Equal(1, Answer(DialogResult.OK, Sub() SelectFolder(f.TreeView1, gone)))
        f.Dispose()

        Dim many As String = NewFolder()
        Dim texts As String() = Enumerable.Range(1, 1001).Select(Function(i) "p" & i).ToArray()
        ' 1001 PDF pages are appended after Dest's two, so page 1001 becomes 1003 and holds the
        ' text WriteBook gave it.
        WriteBook(many, "Many", "pdf", "shift_jis", texts, texts, texts)
        f = CType(Global.ESBN.My.MyApplication.StartForm({"merge"}), Form16)
        f.Show()
        SelectFolder(f.tvFolders, dest)
        SelectFolder(f.TreeView1, many)
        f.Button1.PerformClick()
        Assert.Equal("page 1001", File.ReadAllText(Path.Combine(dest, "Dest_1003.pdf")))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub InsertIntoABookOfJpgAndPdfPagesMovesEachPageByItsOwnName()
        Dim mixed As String = NewFolder()
        Dim texts As String() = Enumerable.Range(1, 10).Select(Function(i) "m" & i).ToArray()
        WriteBook(mixed, "Mix", "jpg", "shift_jis", texts, texts, texts)
        ' Pages 2, 5, 9 and 10 become PDFs, so the book mixes extensions.
        For Each i As Integer In {2, 5, 9, 10}
            File.Delete(Path.Combine(mixed, "Mix_" & i & ".jpg"))
            File.WriteAllText(Path.Combine(mixed, "Mix_" & i & ".pdf"), "pdf " & i)
        Next
        Dim f As Form16 = CType(Global.ESBN.My.MyApplication.StartForm({"merge"}), Form16)
        f.Show()
        f.RadioButton2.Checked = True
        SelectFolder(f.tvFolders, mixed)
        SelectFolder(f.TreeView1, src)
        f.TextBox3.Text = "1"
        f.Button1.PerformClick()
        ' Three pages go in after page 1, so each later page moves up by three and keeps its own
        ' extension: 2.pdf to 5.pdf, 10.pdf to 13.pdf, 8.jpg to 11.jpg.
        Assert.Equal("pdf 2", File.ReadAllText(Path.Combine(mixed, "Mix_5.pdf")))
        Assert.Equal("pdf 10", File.ReadAllText(Path.Combine(mixed, "Mix_13.pdf")))
        Assert.True(File.Exists(Path.Combine(mixed, "Mix_11.jpg")))
        Assert.Equal(13, Directory.GetFiles(mixed, "Mix_*.*").Count(Function(p) Not p.EndsWith(".txt")))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub InsertPutsThePagesAfterTheGivenPage()
        Merge("1")
        ' Src's pages take numbers 2 to 4 and Dest_2 moves to 5, in the files and the lists alike.
        Assert.Equal({"Dest_1", "Src_1", "Src_2", "Src_3", "Dest_2"}, DestPages())
        Assert.Equal({"1&目次一&", "2&s目次一&", "3&s目次二&", "4&s目次三&", "5&目次二&"}, Lines(Path.Combine(dest, "Dest_Index.txt")))
        Assert.Equal({"1&d1&", "2&s1&", "3&s2&", "4&s3&", "5&d2&"}, Lines(Path.Combine(dest, "Dest_Text.txt")))
    End Sub
End Class
