''' <summary>
''' Searches the per-page text of one document for keywords and shows a matching page in a browser
''' beside its text, with every keyword hit coloured. On load the form reads a page count, the
''' document path, the keywords and an "and"/"or" mode from gsInfo, then runs keyws at once. Button1
''' runs keyw to search again with the edited keywords. Each search lists the matching page numbers
''' in ListBox2 and opens the first one by adding "#page=N" to the path. Picking a number in the
''' list shows that page the same way. The caller must fill gsInfo and TextText before the form
''' loads.
''' </summary>
Public Class Form12

    ''' <summary>
    ''' Comma-separated input read on load: page count, document path, keywords, then "and" or "or".
    ''' A comma inside the path or the keywords shifts every later field.
    ''' </summary>
    Public gsInfo As String
    Public strTxt As String
    ''' <summary>
    ''' Holds each page's text at the index of its page number. keyws reads indexes 1 to nop and
    ''' keyw reads 0 to nop, so nop must not exceed 5000.
    ''' </summary>
    Public TextText(5000) As String  'テキストの内容　全ページ
    Private EBnam As String
    Private selectfo As String
    Private stra As String
    Private strb As String
    Private ftype As String
    Private foname(1000) As String
    Private finame(20000) As String
    Private nofo As Integer
    Private nofi As Integer
    Private no2 As Integer
    Private nop As Integer
    Private FullPath As String  '装置名＋フォルダー名+ファイル名
    Private FullPathIndex As String  '装置名+フォルダー名+パス名
    Private FullPathText As String  '装置名+フォルダー名+パス名
    Private FullPathMemo As String  '装置名+フォルダー名+パス名
    Private PListNo(20000) As Integer  'ページ番号
    Private ArryIndex() As String 'Indexカードの内容
    Private ArryText() As String  'テキストの内容　単一ページ
    Private ArryMemo() As String
    Private intext As String  '修正前文字列
    Private outtext As String  '修正後文字列
    Private strkey As String  'キーワード
    ''' <summary>
    ''' Holds only non-empty keywords. noi is its last index, so noi + 1 is the keyword count, and
    ''' noi is -1 when no keywords are given.
    ''' </summary>
    Private keyw2() As String  'キーワード配列
    Private noi As Integer  'キーワード数　マイナス１
    Private keywindex As Integer  'キーワードサイズ
    Private ptype As Integer
    Private pno As Integer
    Private EBType As Integer
    Private EBtype1 As Integer
    Private errc As Integer


    Private bno As Integer

    Dim RepTexta(10) As String   '修正対象キーワード
    Dim RepTextb(10) As String   '修正後キーワード
    Dim RepObj(10) As Integer    '修正対象キーボード（全文、要約、メモなど　１０個
    Dim RepMetod As Integer '修正方法（予備）


    Dim gpson As Integer





    Private Sub Form12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ListBox2.Visible = False
        Dim strb, strc As String
        Dim Spct(), Spc3() As String
        Dim ns As Integer
        Dim ntmp As Integer

        ' Fewer than four fields makes the indexing below throw. Spct(0) is converted implicitly
        ' from text to the Integer nop.
        Spct = Split(gsInfo, ",")
        EBnam = Spct(1)
        nop = Spct(0)
        strkey = Spct(2)
        stra = Spct(3)
        TextBox1.Text = strkey


        ' Everything before the last "\" is the folder. For example, "C:\docs\a.pdf" gives strb
        ' "C:\docs\" and strc "a.pdf".
        Spc3 = Split(EBnam, "\")

        ns = UBound(Spc3)

        strb = ""

        For ntmp = 0 To ns - 1
            strb = strb + Spc3(ntmp) + "\"
        Next ntmp
        strc = Spc3(ns)
        Label2.Text = "フォルダー名：" + strb + "　　" + "ファイル名：" + strc

        ' Any value other than "and" or "or" leaves the radio buttons as they were designed.
        If stra = "and" Then RadioButton1.Checked = True
        If stra = "or" Then RadioButton2.Checked = True

        bno = pno
        EBType = 1
        ptype = 1
        errc = 0

        If errc = 1 Then Close()

        ' Runs the first search with the keywords just copied into TextBox1 from gsInfo.
        keyws()


    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        keyw()

    End Sub

    ''' <summary>
    ''' Lists the matching pages in ListBox2, opens the first in WebBrowser1 and colours the hits in
    ''' its text with the colour chosen by RadioButton3 to 5.
    ''' </summary>
    Private Sub keyws()

        Dim ngyo As Integer
        Dim sknd As String
        Dim nx, ny, i, k As Integer
        Dim r, g, b As String
        Dim ik, npon As Integer
        Dim z As String
        Dim str, strTO() As String
        Dim p1 As Integer


        str = TextBox1.Text
        ' Half-width and full-width spaces both separate keywords. One pass of ",," to "," turns
        ' "a  b" into "a,b"; the empty keywords that separators around or in a row leave are
        ' dropped.
        str = Replace(str, " ", ",")
        str = Replace(str, "　", ",")
        str = Replace(str, ",,", ",")

        keyw2 = Split(str, ",").Where(Function(kw) kw <> "").ToArray()
        ' With no keywords, noi is -1 and ut is 0. The inner loop then never runs, nx stays 0, and
        ' no page is listed.
        noi = UBound(keyw2)

        ListBox2.Items.Clear()
        no2 = 0

        z = ""
        Dim ut As Integer
        ut = noi + 1

        ' InStrRev is used only to test whether a keyword occurs. nx counts how many distinct
        ' keyword entries occur on the page, not how often they occur.
        For ngyo = 1 To nop
            z = TextText(ngyo)
            nx = 0
            For ny = 0 To noi
                k = InStrRev(z, keyw2(ny))
                If k > 0 Then nx = nx + 1
            Next ny
            If nx > 0 Then
                ListBox2.Visible = True
                ' For the keywords "a b" and a page holding only "a", nx is 1 and ut is 2. The
                ' page is skipped in "and" mode and listed in "or" mode.
                If RadioButton1.Checked = True And nx = ut Then
                    ListBox2.Items.Add(ngyo)
                    If no2 = 0 Then npon = ngyo
                    no2 = no2 + 1
                End If
                If RadioButton2.Checked = True Then
                    ListBox2.Items.Add(ngyo)
                    If no2 = 0 Then npon = ngyo
                    no2 = no2 + 1
                End If
            End If
        Next ngyo

        ' npon is the first listed page. When nothing matches it stays 0, so page 0 is opened and
        ' shown.
        FullPath = EBnam & "#page=" & npon


        WebBrowser1.Navigate(FullPath)

        Label1.Text = npon & "頁のテキスト"
        TextBox.Text = TextText(npon)
        For i = 0 To noi
            p1 = TextBox.Text.IndexOf(keyw2(i))
            While (0 <= p1)
                ' A zero-length selection is placed first and then widened, so that SelectionColor
                ' colours exactly the keyword.
                TextBox.Select(p1, 0)
                TextBox.SelectionLength = keyw2(i).Length
                ' When none of the three colour buttons is checked, the hit keeps its current
                ' colour.
                If RadioButton3.Checked = True Then
                    TextBox.SelectionColor = Color.Blue
                End If
                If RadioButton4.Checked = True Then
                    TextBox.SelectionColor = Color.Red
                End If
                If RadioButton5.Checked = True Then
                    sknd = TextBox4.Text
                    ik = InStr(sknd, "RGB")
                    If ik >= 1 Then
                        ' Leaving here stops the colouring, so the remaining hits and keywords are
                        ' not coloured.
                        MsgBox("RGBの値を、２５５以下の数値を用いて指定してください。例えば、255,0,0 ")
                        Exit Sub
                    End If
                    ' Six characters are read as hex pairs, because VB converts "&H" text as
                    ' hexadecimal. For example, "FF8000" gives 255, 128, 0.
                    If sknd.Length = 6 Then
                        r = "&H" + sknd.Substring(0, 2)
                        g = "&H" + sknd.Substring(2, 2)
                        b = "&H" + sknd.Substring(4, 2)
                        TextBox.SelectionColor = Color.FromArgb(r, g, b)
                    End If
                    ik = InStr(sknd, "#")
                    ' With '#' the digits start at offset 1: "#FF8000" gives 255, 128, 0. A shorter
                    ' text after '#' sets no colour.
                    If ik >= 1 And sknd.Length >= 7 Then
                        r = "&H" + sknd.Substring(1, 2)
                        g = "&H" + sknd.Substring(3, 2)
                        b = "&H" + sknd.Substring(5, 2)
                        TextBox.SelectionColor = Color.FromArgb(r, g, b)
                    End If
                    ' Space-separated decimal values such as "255 128 0" are used as red, green
                    ' and blue. At least three parts are needed.
                    ik = InStr(sknd, " ")
                    If ik >= 1 Then
                        strTO = Split(sknd, " ")
                        ' This compares the text with a number, so the comparison is numeric, not
                        ' textual.
                        If strTO(0) >= 256 Then
                            MsgBox("赤の数値が２５６を越えています。２５５以下の数値を用いてください。")
                            Exit Sub
                        End If
                        If strTO(1) >= 256 Then
                            MsgBox("緑の数値が２５６を越えています。２５５以下の数値を用いてください。")
                            Exit Sub
                        End If
                        If strTO(2) >= 256 Then
                            MsgBox("青の数値が２５６を越えています。２５５以下の数値を用いてください。")
                            Exit Sub
                        End If
                        TextBox.SelectionColor = Color.FromArgb(strTO(0), strTO(1), strTO(2))
                    End If
                End If
                ' The search restarts after the end of the hit, so hits never overlap. In "aaa",
                ' the keyword "aa" is found only at 0, because the next search starts at 2.
                Dim p2 As Integer
                p2 = p1 + keyw2(i).Length
                If p2 >= TextBox.Text.Length Then
                    Exit While
                End If
                p1 = TextBox.Text.IndexOf(keyw2(i), p2)
            End While
        Next i

    End Sub

    ''' <summary>
    ''' Does the same search on Button1 but returns early on empty input. It scans from page 0,
    ''' reports when nothing matches, and always colours hits blue.
    ''' </summary>
    Private Sub keyw()

        Dim ngyo As Integer
        Dim nx, ny, i, k As Integer
        Dim npon As Integer
        Dim z As String
        Dim str As String


        str = TextBox1.Text
        If str = "" Then MsgBox("キーワードが入力されていません")
        If str = "" Then Return

        str = Replace(str, " ", ",")
        str = Replace(str, "　", ",")
        str = Replace(str, ",,", ",")

        keyw2 = Split(str, ",").Where(Function(kw) kw <> "").ToArray()
        noi = UBound(keyw2)

        ListBox2.Items.Clear()
        no2 = 0

        z = ""
        Dim ut As Integer
        ut = noi + 1

        ' The loop starts at 0 here, unlike keyws, so TextText(0) is also searched.
        For ngyo = 0 To nop
            z = TextText(ngyo)
            nx = 0
            For ny = 0 To noi
                k = InStrRev(z, keyw2(ny))
                If k > 0 Then nx = nx + 1
            Next ny
            If nx > 0 Then
                ListBox2.Visible = True
                If RadioButton1.Checked = True And nx = ut Then
                    ListBox2.Items.Add(ngyo)
                    If no2 = 0 Then npon = ngyo
                    no2 = no2 + 1
                End If
                If RadioButton2.Checked = True Then
                    ListBox2.Items.Add(ngyo)
                    If no2 = 0 Then npon = ngyo
                    no2 = no2 + 1
                End If
            End If
        Next ngyo
        ' When nothing matches, the browser and the text box keep the previous page.
        If no2 = 0 Then
            MsgBox("キーワードは検出されません")
            Exit Sub
        End If

        WebBrowser1.Navigate("")
        FullPath = EBnam & "#page=" & npon

        MsgBox(npon & "頁に")
        WebBrowser1.Refresh()
        WebBrowser1.Navigate(FullPath)

        Label1.Text = npon & "頁のテキスト"
        TextBox.Text = TextText(npon)
        For i = 0 To noi
            Dim p1 As Integer
            p1 = TextBox.Text.IndexOf(keyw2(i))
            While (0 <= p1)
                TextBox.Select(p1, 0)
                TextBox.SelectionLength = keyw2(i).Length
                TextBox.SelectionColor = Color.Blue

                Dim p2 As Integer
                p2 = p1 + keyw2(i).Length
                If p2 >= TextBox.Text.Length Then
                    Exit While
                End If
                p1 = TextBox.Text.IndexOf(keyw2(i), p2)
            End While
        Next i

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Close()

    End Sub


    ''' <summary>
    ''' Shows the page picked from the search results, opening it in the browser and colouring the
    ''' keywords of the last search.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim i As Integer
        Dim sknd, r, g, b As String
        Dim ik As Integer
        Dim strTO() As String
        Dim k As Integer

        ' Clearing the list for a new search leaves no page chosen.
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        WebBrowser1.Navigate("")
        ' ListBox2.Text is the page number that keyws or keyw added to the list.
        FullPath = EBnam + "#page=" + ListBox2.Text
        WebBrowser1.Navigate("")
        MsgBox(ListBox2.Text + "頁に　")
        WebBrowser1.Refresh()
        WebBrowser1.Navigate(FullPath)
        Label1.Text = ListBox2.Text & "頁のテキスト"
        ' The page number text is converted implicitly to the Integer index into TextText.
        TextBox.Text = TextText(ListBox2.Text)
        ' Uses keyw2 and noi from the most recent search and the colour buttons as they are now.
        For i = 0 To noi
            k = TextBox.Text.IndexOf(keyw2(i))
            While (0 <= k)
                TextBox.Select(k, 0)
                TextBox.SelectionLength = keyw2(i).Length
                If RadioButton3.Checked = True Then
                    TextBox.SelectionColor = Color.Blue
                End If
                If RadioButton4.Checked = True Then
                    TextBox.SelectionColor = Color.Red
                End If
                If RadioButton5.Checked = True Then
                    sknd = TextBox4.Text
                    ik = InStr(sknd, "RGB")
                    If ik >= 1 Then
                        MsgBox("RGBの値を、２５５以下の数値を用いて指定してください。例えば、255,0,0 ")
                        Exit Sub
                    End If
                    If sknd.Length = 6 Then
                        r = "&H" + sknd.Substring(0, 2)
                        g = "&H" + sknd.Substring(2, 2)
                        b = "&H" + sknd.Substring(4, 2)
                        TextBox.SelectionColor = Color.FromArgb(r, g, b)
                    End If
                    ik = InStr(sknd, "#")
                    If ik >= 1 And sknd.Length >= 7 Then
                        r = "&H" + sknd.Substring(1, 2)
                        g = "&H" + sknd.Substring(3, 2)
                        b = "&H" + sknd.Substring(5, 2)
                        TextBox.SelectionColor = Color.FromArgb(r, g, b)
                    End If
                    ik = InStr(sknd, " ")
                    If ik >= 1 Then
                        strTO = Split(sknd, " ")
                        If strTO(0) >= 256 Then
                            MsgBox("赤の数値が２５６を越えています。２５５以下の数値を用いてください。")
                            Exit Sub
                        End If
                        If strTO(1) >= 256 Then
                            MsgBox("緑の数値が２５６を越えています。２５５以下の数値を用いてください。")
                            Exit Sub
                        End If
                        If strTO(2) >= 256 Then
                            MsgBox("青の数値が２５６を越えています。２５５以下の数値を用いてください。")
                            Exit Sub
                        End If
                        TextBox.SelectionColor = Color.FromArgb(strTO(0), strTO(1), strTO(2))
                    End If
                End If
                Dim p2 As Integer
                p2 = k + keyw2(i).Length
                If p2 >= TextBox.Text.Length Then
                    Exit While
                End If
                k = TextBox.Text.IndexOf(keyw2(i), p2)

            End While
        Next i

    End Sub

    Private Sub SplitContainer6_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer6.Panel1.Paint

    End Sub

    Private Sub SplitContainer10_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer10.Panel2.Paint

    End Sub

    Private Sub SplitContainer5_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer5.Panel1.Paint

    End Sub
End Class
