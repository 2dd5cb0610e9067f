''' <summary>
''' The start's commands, and Form21 (variants) with its folder set by the setting AfcFolder.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The window StartForm makes for the command and its arguments, or Nothing when it makes none.
    ''' </summary>
    Private Function Start(ParamArray args As String()) As Form
        Return Global.ESBN.My.MyApplication.StartForm(args)
    End Function

    <Fact>
    Public Sub EachCommandMakesItsWindow()
        ' Without keywords gsInfo ends ",,1,1,0". Keywords fill the third field and turn the fifth
        ' to 2, and a given mode replaces the fourth, which is 1 by default.
        Assert.Equal("/b,Sample,,1,1,0", CType(Start("book", "/b", "Sample"), Form2).gsInfo)
        Assert.Equal("/b,Sample,海 山,2,2,0", CType(Start("book", "/b", "Sample", "海 山", "2"), Form2).gsInfo)
        Assert.Equal("/b,Sample,海,1,2,0", CType(Start("book", "/b", "Sample", "海"), Form2).gsInfo)
        Assert.IsType(Of Form11)(Start("search"))
        Assert.IsType(Of Form16)(Start("merge"))
        Assert.IsType(Of Form18)(Start("rename"))
        Assert.IsType(Of Form21)(Start("variants"))
        Dim f19 As Form19 = CType(Start("clip", "海", "/a,A,/b,B"), Form19)
        ' A clip with no mode argument gets "1".
        Assert.Equal({"海", "/a,A,/b,B", "1"}, {f19.instr1, f19.instr2, f19.instr3})
        Assert.Equal("4", CType(Start("clip", "海", "/a,A", "4"), Form19).instr3)
        ' A book command without its name, an unknown command and no arguments make no window.
        Assert.Null(Start("book", "/b"))
        Assert.Null(Start("open"))
        Assert.Null(Start())
    End Sub

    ''' <summary>Form21 shown, with the setting AfcFolder set to the folder.</summary>
    Private Function Variants(folder As String) As Form21
        Global.ESBN.My.Settings("AfcFolder") = folder
        Dim f As Form21 = CType(Start("variants"), Form21)
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub AVariantIsRegisteredAndFoundInTheSetFolder()
        ' The "afc" folder is not made here; registering creates it and afc.csv in it.
        Dim folder As String = Path.Combine(NewFolder(), "afc")
        Dim f As Form21 = Variants(folder)
        f.TextBox1.Text = "辺"
        f.Button1.PerformClick()
        Assert.Equal("異字体は、登録されていません。", f.Label1.Text)
        f.TextBox1.Text = "辺"
        f.TextBox2.Text = "邊"
        f.Button2.PerformClick()
        f.TextBox1.Text = "辺"
        f.TextBox2.Text = "邉"
        f.Button2.PerformClick()
        ' Both variants of 辺 share its one line.
        Assert.Equal({"辺,邊,邉"}, Lines(Path.Combine(folder, "afc.csv")))
        f.TextBox1.Text = "邊"
        f.Button1.PerformClick()
        ' Looking up a variant lists its base and the other variants, not itself.
        Assert.Equal("異字体は　辺  邉  ", f.Label1.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AVariantIsRegisteredWithoutALookUpAndAfterALongList()
        Dim folder As String = Path.Combine(NewFolder(), "afc")
        Dim f As Form21 = Variants(folder)
        f.TextBox1.Text = "辺"
        f.TextBox2.Text = "邊"
        f.Button2.PerformClick()
        Dim afc As String = Path.Combine(folder, "afc.csv")
        Assert.Equal({"辺,邊"}, Lines(afc))
        File.WriteAllLines(afc, Enumerable.Range(1, 3000).Select(Function(i) "字" & i & ",異" & i), Encoding.GetEncoding("shift_jis"))
        f.TextBox1.Text = "島"
        f.TextBox2.Text = "嶋"
        f.Button2.PerformClick()
        Assert.Equal(3001, Lines(afc).Length)
        Assert.Equal("島,嶋", Lines(afc).Last())
        f.Dispose()
    End Sub
End Class
