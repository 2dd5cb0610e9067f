''' <summary>
''' Form19, as the start's clip command opens it: a clipping book made from the pages of two books
''' that hold the keywords, and extended by a later search.
''' </summary>
Public Class ClipTests

    Private ReadOnly fa As String = NewFolder()
    Private ReadOnly fb As String = NewFolder()

    Public Sub New()
        WriteBook(fa, "BookA", "jpg", "shift_jis", {"一", "二", "三"}, {"山", "海と山", "川"}, {"", "", ""})
        WriteBook(fb, "BookB", "jpg", "shift_jis", {"一", "二", "三"}, {"海", "森", "川"}, {"", "", "海辺"})
    End Sub

    Private Function Clip(keywords As String, books As String, target As String, Optional mode As String = "1") As Form19
        Dim f As Form19 = CType(Global.ESBN.My.MyApplication.StartForm({"clip", keywords, books, mode}), Form19)
        f.Show()
        SelectFolder(f.tvFolders, target)
        f.Button1.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub KeywordPagesOfTwoBooksMakeAClippingBookThatASecondSearchExtends()
        Dim target As String = Path.Combine(NewFolder(), "Scrap")
        Directory.CreateDirectory(target)
        Dim scrap As String = Path.Combine(target, "Scrap")
        Dim other As String = NewFolder()
        Dim f As Form19 = Clip("海", fa & ",BookA," & fb & ",BookB", target)
        Assert.Equal("3ページを切り抜きました。", f.Label7.Text)
        Assert.Equal({"BookA_2.jpg", "BookB_1.jpg", "BookB_3.jpg"}, Lines(scrap & "_Orig.txt"))
        Assert.Equal({"1&BookA：2&二&", "2&BookB：1&一&", "3&BookB：3&三&"}, Lines(scrap & "_Index.txt"))
        Assert.Equal({"1&BookA：2&", "2&BookB：1&", "3&BookB：3&海辺&"}, Lines(scrap & "_Memo.txt"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(fb, "BookB_3.jpg")), File.ReadAllBytes(scrap & "_3.jpg"))
        ' The same window saves the same pages again into another folder.
        SelectFolder(f.tvFolders, other)
        f.Button1.PerformClick()
        Assert.Equal(Lines(scrap & "_Orig.txt"), Lines(Path.Combine(other, Path.GetFileName(other) & "_Orig.txt")))
        f.Dispose()

        ' Page 2 of BookA is in the book already; page 1 is added and sorted before it.
        f = Clip("山", fa & ",BookA", target)
        Assert.Equal("1ページが追加されています。", f.Label5.Text)
        Assert.Equal({"BookA_1.jpg", "BookA_2.jpg", "BookB_1.jpg", "BookB_3.jpg"}, Lines(scrap & "_Orig.txt"))
        Assert.Equal({"1&BookA：1&山&", "2&BookA：2&海と山&", "3&BookB：1&海&", "4&BookB：3&川&"}, Lines(scrap & "_Text.txt"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(fa, "BookA_1.jpg")), File.ReadAllBytes(scrap & "_1.jpg"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(fb, "BookB_3.jpg")), File.ReadAllBytes(scrap & "_4.jpg"))
        ' Saving again adds nothing that the book holds.
        f.Button1.PerformClick()
        Assert.Equal("0ページが追加されています。", f.Label5.Text)
        Assert.Equal(4, Lines(scrap & "_Orig.txt").Length)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SpacesAroundAnyKeywordClipOnlyItsPages()
        Dim target As String = NewFolder()
        Dim f As Form19 = Clip(" 森  ", fa & ",BookA," & fb & ",BookB", target, "2")
        Assert.Equal({"BookB_2.jpg"}, Lines(Path.Combine(target, Path.GetFileName(target) & "_Orig.txt")))
        f.Dispose()
    End Sub
End Class
