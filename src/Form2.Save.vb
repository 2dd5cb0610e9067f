' Saves a page-based book kept in three parallel string arrays (index, text and memo, one slot per
' page) to three files, and handles leaving the form. The write button copies the boxes into the
' arrays for the page in TextBox2. SavePage writes the arrays as they stand. Both first open each
' flagged file for append to check it is free, then rewrite every flagged file with one line per
' page, 1 to nop, in the encoding named by ChCode. The flags noinput1 to noinput3 mark which files
' need writing and are cleared only after a full write. The exit button may pass clippings to
' Form9 and delete pages, then saves, asks or closes, depending on the flags and on whether
' ListBox3 names an encoding other than ChCode.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' IndexBox, TextBox and MemoBox show one page's index entry, body and memo; the write button
    ''' copies them into the arrays at the page number held in TextBox2.
    ''' </summary>
    Friend WithEvents IndexBox As System.Windows.Forms.RichTextBox
    Friend WithEvents IndexList As System.Windows.Forms.ListBox
    Friend WithEvents TextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Holds the page number as text; assigning it to pno converts it to Integer, so non-numeric
    ''' text throws, and a number above 20000 falls outside the arrays.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents MemoBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button

    Private EBnam As String
    Private selectfo As String
    Private StrCopy As String '切り抜きファイル名
    Private ftype As String 'ブックファイルの種類
    ''' <summary>
    ''' The write loops emit slots 1 to nop, so slot 0 is never written and nop must not exceed
    ''' 20000.
    ''' </summary>
    Dim nop As Integer 'ブックファイルのページ数
    ''' <summary>
    ''' In mode 1 an entry has the form "page&amp;content&amp;", for example TextIndex(3) =
    ''' "3&amp;Intro&amp;".
    ''' </summary>
    Private TextIndex(20000) As String '目次
    Private TextText(20000) As String 'テキスト
    Private TextMemo(20000) As String 'メモ
    ''' <summary>
    ''' Maps a position in IndexList to the page it shows; filled in the same order the items are
    ''' added.
    ''' </summary>
    Dim PListNo(20000) As Integer
    Dim pno As Integer
    ''' <summary>
    ''' Mode 1 stores each entry with its own page number in front; any other value prefixes text
    ''' and memo with the page's index entry instead.
    ''' </summary>
    Private EBType As Integer '電子ブックの種類（モード）
    Private bno As Integer '処理ページ番号
    Private nccopy As Integer 'コピーページ数
    ''' <summary>
    ''' Above zero means the matching file has changes not yet written; the writers rewrite only
    ''' flagged files.
    ''' </summary>
    Dim noinput1 As Integer 'メモフラグ（目次)
    Dim noinput2 As Integer 'メモフラグ（本文)
    Dim noinput3 As Integer 'メモフラグ（備考)
    Private delpn As Integer '削除ページ数
    Private delst As Integer '削除ページの並び順
    ''' <summary>
    ''' Passed to Encoding.GetEncoding for every write and compared with ListBox3.Text to detect a
    ''' requested change of encoding.
    ''' </summary>
    Private ChCode As String '文字コード
    ''' <summary>
    ''' Set before the form loads, as "folder,book name,keywords,mode,type,flag".
    ''' </summary>
    Public gsInfo As String
    Private EBtype1 As Integer
    Private errc As Integer
    Private ptype As Integer
    Private picn As Integer
    Private gpson As Integer
    Private copyst As Integer
    Private nofo As Integer
    Private nofi As Integer
    Private stra As String
    Private strb As String
    Private foname(1000) As String
    Private finame(20000) As String
    Private FullPath As String  '装置名＋フォルダー名+ファイル名
    Private FullPathIndex As String
    Private FullPathText As String
    Private FullPathMemo As String
    Private OrigPath As String  '切り抜き元の一覧
    Private intext As String  '修正前文字列
    Private outtext As String  '修正後文字列
    Private strlink As String
    Private TextOrig(20000) As String  '切り抜き元
    Private delpg(20000) As Integer  '0は削除するページ
    Private keyw2() As String  'キーワード配列

    ''' <summary>
    ''' The arrays are stored and the files written only while ListBox3 still shows ChCode; any
    ''' other choice takes the branch at the end instead.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click '書き込み
        Button17.Visible = False
        Dim strC As String, strD() As String, ip2 As String
        Dim s, t, u, fi, ft, fm As String
        If ListBox3.Text = ChCode Then
            If EBType = 1 Then
                pno = TextBox2.Text
                '個別指定モードで目次を作る
                TextIndex(pno) = pno & "&" & IndexBox.Text & "&"
                TextText(pno) = pno & "&" & TextBox.Text & "&"
                TextMemo(pno) = pno & "&" & MemoBox.Text & "&"
                fi = selectfo & "\" & EBnam & "_Index.txt"
                ft = selectfo & "\" & EBnam & "_Text.txt"
                fm = selectfo & "\" & EBnam & "_Memo.txt"
            Else
                pno = TextBox2.Text
                ' Text and memo entries begin with the page's current index entry, so their
                ' leading fields match TextIndex(pno); IndexBox is not read here and TextIndex is
                ' left as it was.
                TextText(pno) = TextIndex(pno) & TextBox.Text & "&"
                TextMemo(pno) = TextIndex(pno) & MemoBox.Text & "&"
                fi = selectfo & "\" & EBnam & "_Index.txt"
                ft = selectfo & "\" & EBnam & "_Text.txt"
                fm = selectfo & "\" & EBnam & "_Memo.txt"

            End If
            ' Each file that will be rewritten is opened once first, without emptying it. A file
            ' held by another process stops all writing, so none of the three files is partly
            ' updated while another fails.
            Dim ip As Integer = 0
            If noinput1 > 0 Then
                Try
                    ' Opening with append True leaves the file as it is. Only IOException is
                    ' caught, so a ChCode that GetEncoding does not know is not handled here.
                    Dim AF As New System.IO.StreamWriter(fi, True, System.Text.Encoding.GetEncoding(ChCode))
                    AF.Close()
                Catch ex As System.IO.IOException
                    MsgBox(ex.Message)
                    MsgBox("別のプロセスでの使用を解除してください。")
                    ip = 1
                End Try
            End If
            If noinput2 > 0 Then
                Try
                    Dim AF As New System.IO.StreamWriter(ft, True, System.Text.Encoding.GetEncoding(ChCode))
                    AF.Close()
                Catch ex As System.IO.IOException
                    MsgBox(ex.Message)
                    MsgBox("別のプロセスでの使用を解除してください。")
                    ip = 1
                End Try
            End If
            If noinput3 > 0 Then
                Try
                    Dim AF As New System.IO.StreamWriter(fm, True, System.Text.Encoding.GetEncoding(ChCode))
                    AF.Close()
                Catch ex As System.IO.IOException
                    MsgBox(ex.Message)
                    MsgBox("別のプロセスでの使用を解除してください。")
                    ip = 1
                End Try
            End If
            '書き込み処理
            If ip = 0 Then
                ' Counts the list items added so far and is the next free PListNo slot.
                Dim ipI = 0
                ' In mode 1 the list is emptied here and refilled after writing, so its order
                ' follows page order.
                If EBType = 1 Then
                    IndexList.Items.Clear()
                End If
                If noinput1 > 0 Then
                    Dim BF As New System.IO.StreamWriter(fi, False, System.Text.Encoding.GetEncoding(ChCode))
                    ' For ic = 3 and TextIndex(3) = "3&Intro&", mode 1 builds "3&3&Intro&&";
                    ' collapsing "&&" gives "3&3&Intro&", and replacing "3&3&" with "3&" gives
                    ' "3&Intro&", so the page number appears once.
                    For ic = 1 To nop
                        strC = ic & "&"
                        s = strC & strC
                        If EBType = 1 Then
                            t = ic & "&" & TextIndex(ic) & "&"
                        Else
                            t = TextIndex(ic) & "&"
                        End If
                        ' Line breaks inside a box become "&", so a memo "a", CR LF, "b" is
                        ' written as "a&b" and the page stays on one line. The two passes collapse
                        ' runs of up to four "&" into one; a run of five leaves "&&".
                        t = Replace(t, vbCr, "&")
                        t = Replace(t, vbLf, "&")
                        t = Replace(t, "&&", "&")
                        t = Replace(t, "&&", "&")
                        ' Replace acts on every occurrence of s in the line, not only at its
                        ' start.
                        t = Replace(t, s, strC)
                        ' One line per page, so the line number in the file equals the page
                        ' number.
                        BF.WriteLine(t)
                    Next
                    BF.Close()
                End If
                ' The text file follows the same per-line rules as the index file.
                If noinput2 > 0 Then
                    Dim BF As New System.IO.StreamWriter(ft, False, System.Text.Encoding.GetEncoding(ChCode))
                    For ic = 1 To nop
                        strC = ic & "&"
                        s = strC & strC
                        If EBType = 1 Then
                            t = ic & "&" & TextText(ic) & "&"
                        Else
                            t = TextText(ic) & "&"
                        End If
                        t = Replace(t, vbCr, "&")
                        t = Replace(t, vbLf, "&")
                        t = Replace(t, "&&", "&")
                        t = Replace(t, "&&", "&")
                        t = Replace(t, s, strC)
                        BF.WriteLine(t)
                    Next
                    BF.Close()
                End If
                If noinput3 > 0 Then
                    Dim BF As New System.IO.StreamWriter(fm, False, System.Text.Encoding.GetEncoding(ChCode))
                    For ic = 1 To nop
                        strC = ic & "&"
                        s = strC & strC
                        If EBType = 1 Then
                            u = ic & "&" & TextMemo(ic) & "&"
                        Else
                            u = TextMemo(ic) & "&"
                        End If
                        u = Replace(u, vbCr, "&")
                        u = Replace(u, vbLf, "&")
                        u = Replace(u, "&&", "&")
                        u = Replace(u, "&&", "&")
                        u = Replace(u, s, strC)
                        BF.WriteLine(u)
                    Next
                    BF.Close()
                End If
                ' The list rebuild runs after any completed write in mode 1, even when the index
                ' file was not flagged. strD(1) is the field after the first "&": "3&Intro&" is
                ' listed as "3:Intro". Pages with an empty title are skipped, so a list position
                ' need not equal page minus one.
                For ic = 1 To nop
                    If EBType = 1 Then
                        strD = Split(TextIndex(ic), "&")
                        If strD.Length > 1 Then
                            If strD(1) <> "" Then
                                '個別指定モードで目次を作る
                                ip2 = ic & ":" & strD(1)
                                IndexList.Items.Add(ip2)
                                PListNo(ipI) = ic
                                ipI = ipI + 1
                            End If
                        End If
                    End If
                Next
            End If
            ' bno records the page just saved. The flags are cleared so exit does not prompt again
            ' for these edits; when nothing was written they stay set.
            If ip = 1 Then Exit Sub
            bno = pno
            noinput1 = 0
            noinput2 = 0
            noinput3 = 0
        Else
            ' ChCode takes the new choice before IndexList is cleared and Setitial is called, so
            ' Setitial sees the new code; this click does not copy the boxes into the arrays, and
            ' the write code above is skipped.
            ChCode = ListBox3.Text
            IndexList.Items.Clear()
            Setitial()

        End If

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click '終了
        ' A non-empty StrCopy means pages were cut out. Form9 gets the book name, path, type,
        ' count, StrCopy and ChCode through its instr fields. It is shown without waiting, so the
        ' exit steps below go on at once.
        If StrCopy <> "" Then
            Dim WC As MsgBoxResult
            WC = MsgBox(nccopy & "枚を切り抜きました。保存先のフォルダーを選択してください。", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation)
            If WC = MsgBoxResult.Yes Then
                Dim f9 As New Form9
                ' The labels are set first because instr2 and instr3 are read from them.
                Label3.Text = ftype
                Label2.Text = selectfo & "\" & EBnam
                f9.instr1 = EBnam
                f9.instr2 = Label2.Text
                f9.instr3 = Label3.Text
                f9.instr4 = nccopy
                f9.instr5 = StrCopy
                f9.instr6 = ChCode
                f9.Show()
            End If
        End If
        ' pno is read again here because SavePage does not read TextBox2, and its bno = pno uses
        ' this value.
        pno = TextBox2.Text
        StorePage()
        Dim WC2 As MsgBoxResult
        ' Deletion is offered only when delst is 1 and delpn is above zero; answering No keeps the
        ' pages.
        If delst = 1 And delpn > 0 Then
            WC2 = MsgBox(delpn & "枚を削除します。", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation)
            If WC2 = MsgBoxResult.Yes Then
                DelPage()
            End If
        End If

        ' All three flags are set so SavePage rewrites every file in the new encoding, changed or
        ' not. No or Cancel leaves ChCode unchanged and the window open.
        If ListBox3.Text <> ChCode Then
            Dim msgVal As MsgBoxResult
            msgVal = MessageBox.Show("文字コードを" & ChCode & "から " & ListBox3.Text & "コードに更新しますか？", "確認", _
                             MessageBoxButtons.YesNoCancel, _
                             MessageBoxIcon.Warning, _
                             MessageBoxDefaultButton.Button2)
            If msgVal = MsgBoxResult.Yes Then
                ChCode = ListBox3.Text
                noinput1 = 1
                noinput2 = 1
                noinput3 = 1
                SavePage()
                ' A file that could not be written keeps the window open.
                If noinput1 = 0 Then Me.Close()
            End If
        Else
            ' Collects the modified parts as a comma list.
            Dim msg As String = ""
            If noinput1 > 0 Then
                msg = "目次,"
            End If
            If noinput2 > 0 Then
                msg = msg & "テキスト,"
            End If
            If noinput3 > 0 Then
                msg = msg & "メモ,"
            End If
            Dim ip As Integer
            If noinput1 > 0 Or noinput2 > 0 Or noinput3 > 0 Then
                ' With noinput1 and noinput3 set, msg is "目次,メモ,"; Substring(0, Length - 1) drops
                ' the last comma, giving "目次,メモ". The branch guarantees at least one part, so the
                ' length is never zero.
                ip = msg.Length - 1
                msg = msg.Substring(0, ip)
                Dim msgVal As MsgBoxResult = MessageBox.Show(msg & "が修正されています。終了する前に、テキストファイルを更新しますか？", "確認", _
                                      MessageBoxButtons.YesNoCancel, _
                                      MessageBoxIcon.Warning, _
                                      MessageBoxDefaultButton.Button2)
                ' Yes saves but leaves the form open; No closes without writing; Cancel does
                ' nothing.
                If msgVal = MsgBoxResult.Yes Then
                    SavePage()
                ElseIf msgVal = MsgBoxResult.No Then
                    Me.Close()
                ElseIf msgVal = MsgBoxResult.Cancel Then
                End If
            Else
                ' Nothing is pending, so the form closes without asking.
                Me.Close()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Writes the files whose flag is set in the current ChCode. The arrays are used as they stand
    ''' and the text boxes are not read. The flags are cleared only when the files were written.
    ''' </summary>
    Private Sub SavePage()
        Button17.Visible = False
        Dim s, t, u, fi, ft, fm As String
        ' Any failed check sets ip to 1, which skips the whole rewrite.
        Dim ip As Integer = 0
        ' Same paths as the write button, rebuilt from selectfo and EBnam on each call.
        fi = selectfo & "\" & EBnam & "_Index.txt"
        ft = selectfo & "\" & EBnam & "_Text.txt"
        fm = selectfo & "\" & EBnam & "_Memo.txt"
        If noinput1 > 0 Then
            Try
                ' Opening for append also creates a missing file, so a first save reaches the
                ' rewrite step. An encoding name GetEncoding does not know throws outside the
                ' IOException handler.
                Dim AF As New System.IO.StreamWriter(fi, True, System.Text.Encoding.GetEncoding(ChCode))
                AF.Close()
            Catch ex As System.IO.IOException
                MsgBox(ex.Message)
                MsgBox("別のプロセスでの使用を解除してください。　")
                ip = 1
            End Try
        End If
        If noinput2 > 0 Then
            Try
                Dim AF As New System.IO.StreamWriter(ft, True, System.Text.Encoding.GetEncoding(ChCode))
                AF.Close()
            Catch ex As System.IO.IOException
                MsgBox(ex.Message)
                MsgBox("別のプロセスでの使用を解除してください。")
                ip = 1
            End Try
        End If
        If noinput3 > 0 Then
            Try
                Dim AF As New System.IO.StreamWriter(fm, True, System.Text.Encoding.GetEncoding(ChCode))
                AF.Close()
            Catch ex As System.IO.IOException
                MsgBox(ex.Message)
                MsgBox("別のプロセスでの使用を解除してください。")
                ip = 1
            End Try
        End If
        '書き込み処理
        If ip = 0 Then
            Dim ipI = 0
            If EBType = 1 Then
                IndexList.Items.Clear()
            End If
            If noinput1 > 0 Then
                Dim BF As New System.IO.StreamWriter(fi, False, System.Text.Encoding.GetEncoding(ChCode))
                ' Each line gets the same cleanup as in the write button, so both routes produce
                ' identical files from identical arrays.
                For ic = 1 To nop
                    Dim strC As String = ic & "&"
                    s = strC & strC
                    If EBType = 1 Then
                        t = ic & "&" & TextIndex(ic) & "&"
                    Else
                        t = TextIndex(ic) & "&"
                    End If
                    t = Replace(t, vbCr, "&")
                    t = Replace(t, vbLf, "&")
                    t = Replace(t, "&&", "&")
                    t = Replace(t, "&&", "&")
                    t = Replace(t, s, strC)
                    BF.WriteLine(t)
                Next
                BF.Close()
            End If
            If noinput2 > 0 Then
                Dim BF As New System.IO.StreamWriter(ft, False, System.Text.Encoding.GetEncoding(ChCode))
                For ic = 1 To nop
                    Dim strC As String = ic & "&"
                    s = strC & strC
                    If EBType = 1 Then
                        t = ic & "&" & TextText(ic) & "&"
                    Else
                        t = TextText(ic) & "&"
                    End If
                    t = Replace(t, vbCr, "&")
                    t = Replace(t, vbLf, "&")
                    t = Replace(t, "&&", "&")
                    t = Replace(t, "&&", "&")
                    t = Replace(t, s, strC)
                    BF.WriteLine(t)
                Next
                BF.Close()
            End If
            If noinput3 > 0 Then
                Dim BF As New System.IO.StreamWriter(fm, False, System.Text.Encoding.GetEncoding(ChCode))
                For ic = 1 To nop
                    Dim strC As String = ic & "&"
                    s = strC & strC
                    If EBType = 1 Then
                        u = ic & "&" & TextMemo(ic) & "&"
                    Else
                        u = TextMemo(ic) & "&"
                    End If
                    u = Replace(u, vbCr, "&")
                    u = Replace(u, vbLf, "&")
                    u = Replace(u, "&&", "&")
                    u = Replace(u, "&&", "&")
                    u = Replace(u, s, strC)
                    BF.WriteLine(u)
                Next
                BF.Close()
            End If
            ' The list is rebuilt from TextIndex even when only the text or memo file was written.
            For ic = 1 To nop
                If EBType = 1 Then
                    Dim strD() As String = Split(TextIndex(ic), "&")
                    If strD.Length > 1 Then
                        If strD(1) <> "" Then
                            '個別指定モードで目次を作る
                            Dim ip2 = ic & ":" & strD(1)
                            IndexList.Items.Add(ip2)
                            PListNo(ipI) = ic
                            ipI = ipI + 1
                        End If
                    End If
                End If
            Next
        End If
        ' When nothing was written the flags stay set, for the next write or exit.
        If ip = 1 Then Exit Sub
        ' bno takes whatever pno the caller last set; the exit button sets it from TextBox2 just
        ' before calling here.
        bno = pno
        noinput1 = 0
        noinput2 = 0
        noinput3 = 0
    End Sub
End Class
