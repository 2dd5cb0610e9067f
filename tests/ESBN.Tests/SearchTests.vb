Imports UglyToad.PdfPig.Writer

''' <summary>
''' The PDF search: Form11 as the start's search command opens it, its results in Form10, one
''' PDF in Form12.
''' </summary>
Public Class SearchTests

    Private Sub WritePdf(file As String, ParamArray pages As String())
        Dim b As New PdfDocumentBuilder()
        Dim font = b.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica)
        For Each text As String In pages
            b.AddPage(UglyToad.PdfPig.Content.PageSize.A4).AddText(text, 12, New UglyToad.PdfPig.Core.PdfPoint(25, 700), font)
        Next
        IO.File.WriteAllBytes(file, b.Build())
    End Sub

    <Fact>
    Public Sub SearchListsThePdfsHoldingTheKeywords()
        Dim folder As String = NewFolder()
        WritePdf(Path.Combine(folder, "a.pdf"), "nothing here", "alpha and beta")
        WritePdf(Path.Combine(folder, "b.pdf"), "only alpha")
        File.WriteAllText(Path.Combine(folder, "c.pdf"), "not a pdf")
        Dim f11 As Form11 = CType(Global.ESBN.My.MyApplication.StartForm({"search"}), Form11)
        ' Neither the start, which selects the root, nor the folders below it show a message.
        Assert.Equal(0, Answer(DialogResult.OK, AddressOf f11.Show))
        Assert.Equal(0, Answer(DialogResult.OK, Sub() SelectFolder(f11.tvFolders, folder)))
        f11.CheckedListBox1.SetItemChecked(f11.CheckedListBox1.Items.Count - 1, True)
        f11.TextBox1.Text = "alpha beta"
        f11.Button3.PerformClick()
        Dim f10 As Form10 = Opened(Of Form10)()
        Dim a As String = f11.CheckedListBox1.Items(f11.CheckedListBox1.Items.Count - 1) & "\a.pdf"
        Assert.Equal({a}, f10.ListBox1.Items.Cast(Of String)())
        f10.ListBox1.SelectedIndex = 0
        Dim f12 As Form12 = Opened(Of Form12)()
        Assert.Equal({2}, f12.ListBox2.Items.Cast(Of Integer)())
        Assert.Contains("alpha", f12.TextBox.Text)
        Assert.Contains("beta", f12.TextBox.Text)
        ' A colour typed as "#" and three digits colours nothing, and the chosen page is shown.
        f12.RadioButton5.Checked = True
        f12.TextBox4.Text = "#F80"
        Assert.Equal(1, Answer(DialogResult.OK, Sub() f12.ListBox2.SelectedIndex = 0))
        Assert.Equal("2頁のテキスト", f12.Label1.Text)
        ' A new search with a trailing space clears the chosen page and finds the same one.
        f12.TextBox1.Text = "beta "
        Assert.Equal(1, Answer(DialogResult.OK, AddressOf f12.Button1.PerformClick))
        Assert.Equal({2}, f12.ListBox2.Items.Cast(Of Integer)())
        f12.Dispose()
        f10.Dispose()

        f11.RadioButton2.Checked = True
        f11.Button3.PerformClick()
        f10 = Opened(Of Form10)()
        Assert.Equal(2, f10.ListBox1.Items.Count)
        Assert.Equal("2件のPDFファイルが見つかりました。", f10.Label1.Text)
        f10.Dispose()
        f11.Dispose()
    End Sub

    <Fact>
    Public Sub ALargeTreeIsSearchedToTheEnd()
        Dim folder As String = NewFolder()
        ' 1002 folders on the second level, and 5001 files named .pdf.
        For i As Integer = 0 To 500
            Directory.CreateDirectory(Path.Combine(folder, "a", i.ToString()))
            Directory.CreateDirectory(Path.Combine(folder, "b", i.ToString()))
        Next
        For i As Integer = 1 To 5001
            File.WriteAllText(Path.Combine(folder, "a", "0", "x" & i & ".pdf"), "")
        Next
        WritePdf(Path.Combine(folder, "b", "500", "deep.pdf"), "alpha")
        Dim f11 As Form11 = CType(Global.ESBN.My.MyApplication.StartForm({"search"}), Form11)
        f11.Show()
        SelectFolder(f11.tvFolders, folder)
        f11.CheckedListBox1.SetItemChecked(f11.CheckedListBox1.Items.Count - 1, True)
        f11.TextBox1.Text = "alpha"
        f11.Button3.PerformClick()
        Dim f10 As Form10 = Opened(Of Form10)()
        Assert.Equal(1, f10.ListBox1.Items.Count)
        Assert.EndsWith("deep.pdf", f10.ListBox1.Items(0).ToString())
        f10.Dispose()
        f11.Dispose()
    End Sub
End Class
