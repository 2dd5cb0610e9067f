''' <summary>
''' Pages clipped in Form2 (様式の複写) and saved on exit by Form9 as a clipping book.
''' </summary>
Public Class ClipSaveTests

    Private Sub ClipAndSave(book As String, pages As Integer(), target As String)
        Dim f As Form2 = OpenBook(book, "Sample")
        For Each p As Integer In pages
            f.TextBox2.Text = p
            f.Button2.PerformClick()
            f.様式の複写ToolStripMenuItem.PerformClick()
        Next
        Assert.Equal(1, Answer(DialogResult.Yes, AddressOf f.Button8.PerformClick))
        Dim f9 As Form9 = Opened(Of Form9)()
        f9.TextBox1.Text = target
        f9.Button1.PerformClick()
        Assert.Equal(pages.Length & "ページを保存しました。", f9.Label2.Text)
        f9.Dispose()
    End Sub

    <Fact>
    Public Sub ClippedPagesMakeAndExtendAClippingBook()
        Dim book As String = NewFolder()
        WriteBook(book, "Sample", "jpg", "euc-jp", {"表紙", "第一章", "第二章"}, {"本文一", "本文二", "本文三"}, {"", "メモ二", "メモ三"})
        Dim target As String = Path.Combine(NewFolder(), "Scrap")
        ClipAndSave(book, {1, 3}, target)
        Dim scrap As String = Path.Combine(target, "Scrap")
        Assert.Equal(File.ReadAllBytes(Path.Combine(book, "Sample_3.jpg")), File.ReadAllBytes(scrap & "_2.jpg"))
        Assert.Equal({"Sample_1.jpg", "Sample_3.jpg"}, Lines(scrap & "_Orig.txt"))
        Assert.Equal({"1&Sample：1&表紙&", "2&Sample：3&第二章&"}, Lines(scrap & "_Index.txt"))
        Assert.Equal({"1&Sample：1&本文一&", "2&Sample：3&本文三&"}, Lines(scrap & "_Text.txt"))
        Assert.Equal({"1&Sample：1&", "2&Sample：3&メモ三&"}, Lines(scrap & "_Memo.txt"))

        ' A page of a Shift-JIS book lands in the same book, readable in the same encoding.
        Dim book2 As String = NewFolder()
        WriteBook(book2, "Sample", "jpg", "shift_jis", {"序"}, {"第一の本文"}, {"メモ"})
        ClipAndSave(book2, {1}, target)
        Assert.Equal(File.ReadAllBytes(Path.Combine(book2, "Sample_1.jpg")), File.ReadAllBytes(scrap & "_3.jpg"))
        Assert.Equal("3&Sample：1&第一の本文&", Lines(scrap & "_Text.txt")(2))
        Assert.Equal("3&Sample：1&メモ&", Lines(scrap & "_Memo.txt")(2))

        ' The clipping book opens in delete mode with its pages and texts.
        Dim f As Form2 = OpenBook(target, "Scrap")
        Assert.Equal("全3頁", f.Label6.Text)
        Assert.True(f.Button11.Visible)
        Assert.Equal({"Sample：1", "本文一"}, f.TextBox.Lines)
        f.Dispose()
    End Sub
End Class
