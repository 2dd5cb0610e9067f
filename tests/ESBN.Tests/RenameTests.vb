''' <summary>
''' Form18, as the start's rename command opens it: a folder list CSV written, folders renamed by
''' a CSV and restored.
''' </summary>
Public Class RenameTests

    Private ReadOnly books As String = NewFolder()

    Private Function Open() As Form18
        Dim f As Form18 = CType(Global.ESBN.My.MyApplication.StartForm({"rename"}), Form18)
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub FolderListIsWrittenAsCsv()
        Directory.CreateDirectory(Path.Combine(books, "本A"))
        Directory.CreateDirectory(Path.Combine(books, "本B"))
        Dim output As String = NewFolder()
        Dim f As Form18 = Open()
        f.RadioButton1.Checked = True
        SelectFolder(f.tvFolders, books)
        Dim node As String = f.Label13.Text
        f.RadioButton5.Checked = True
        SelectFolder(f.tvFolders, output)
        f.TextBox3.Text = "list"
        f.Button1.PerformClick()
        Assert.Equal({node & ",本A", node & ",本B"}, Lines(Path.Combine(output, "list.csv")).Where(Function(s) s <> "").OrderBy(Function(s) s))
        Assert.Equal("処理が終了しました。", f.Label12.Text)
        f.Dispose()
    End Sub

    ''' <summary>Chooses the CSV of the books folder in the mode now checked.</summary>
    Private Sub ChooseCsv(f As Form18)
        SelectFolder(f.tvFolders, Path.GetTempPath())
        SelectFolder(f.tvFolders, books)
        f.ListBox1.SelectedItem = "ren.csv"
    End Sub

    <Fact>
    Public Sub FoldersAreRenamedByACsvAndRestored()
        Directory.CreateDirectory(Path.Combine(books, "旧一"))
        Directory.CreateDirectory(Path.Combine(books, "旧二"))
        ' The blank last line is the one the list writer leaves.
        File.WriteAllLines(Path.Combine(books, "ren.csv"), {"旧一,新一", "旧二,新,二", ""}, Encoding.GetEncoding("shift_jis"))
        Dim f As Form18 = Open()
        ChooseCsv(f)
        Assert.Equal("変更", f.Button1.Text)
        f.Button1.PerformClick()
        Assert.Equal({"ren.csv", "新&二", "新一"}, Directory.GetFileSystemEntries(books).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s))
        Assert.Equal("変更が終了しました。", f.Label12.Text)

        ' Renaming again is refused: the old names are gone and the new ones are there.
        Assert.Equal(4, Answer(DialogResult.OK, Sub() ChooseCsv(f)))
        Assert.False(f.Button1.Visible)

        f.RadioButton3.Checked = True
        ChooseCsv(f)
        f.Button1.PerformClick()
        Assert.Equal({"ren.csv", "旧一", "旧二"}, Directory.GetFileSystemEntries(books).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s))
        Assert.Equal("復元が終了しました。", f.Label12.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ACsvIsCheckedAndRenamedInTheFolderThatListsIt()
        Directory.CreateDirectory(Path.Combine(books, "旧一"))
        Directory.CreateDirectory(Path.Combine(books, "旧二"))
        Directory.CreateDirectory(Path.Combine(books, "Users"))
        File.WriteAllLines(Path.Combine(books, "ren.csv"), {"旧一,新一", "旧二,新二"}, Encoding.GetEncoding("shift_jis"))
        Dim f As Form18 = Open()
        ' A folder that is not listed is selected after the books; the list still shows theirs.
        SelectFolder(f.tvFolders, books & "/Users")
        Assert.Equal(0, Answer(DialogResult.OK, Sub() f.ListBox1.SelectedItem = "ren.csv"))
        Assert.True(f.Button1.Visible)

        ' A new name taken after the check stops the renames and puts back those done.
        Directory.CreateDirectory(Path.Combine(books, "新二"))
        Assert.Equal(1, Answer(DialogResult.OK, AddressOf f.Button1.PerformClick))
        Assert.Equal({"Users", "ren.csv", "新二", "旧一", "旧二"}, Directory.GetFileSystemEntries(books).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s, StringComparer.Ordinal))
        Assert.NotEqual("変更が終了しました。", f.Label12.Text)

        ' A folder gone from the disk since it was listed is reported.
        SelectFolder(f.tvFolders, books & "/旧一")
        SelectFolder(f.tvFolders, books)
        Directory.Delete(Path.Combine(books, "旧一"))
        Assert.Equal(1, Answer(DialogResult.OK, Sub() SelectFolder(f.tvFolders, books & "/旧一")))
        f.Dispose()
    End Sub
End Class
