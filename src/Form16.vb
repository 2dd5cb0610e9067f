''' <summary>
''' Lets the user pick two book folders, a target in tvFolders and a source in TreeView1, and then
''' append or insert the source's pages into the target. Selecting a folder adds its subfolders on
''' demand. Unless the path names a system folder, it also scans the folder for a file whose name
''' contains "_Index.txt", whose line count is taken as the page count, and for pdf or jpg page
''' files, which go into tofile or fromfile from index 1. boxtype, set by whichever tree was
''' selected last, tells ListFolderItems which side's fields to fill. Button1 then rewrites the
''' target's Index, Memo and Text lists with Fromtotxts (append) or Fromtotxts2 (insert), and copies
''' the source page files under renumbered names.
''' </summary>
Public Class Form16
    Public instr1 As String
    Public instr2 As String
    Public instr3 As String
    Public instr4 As String
    Public instr5 As String
    Public instr7 As String
    Private Sorter As FileSorter
    Private FullPath As String
    Private FullPathIndex As String
    Private FullPathText As String
    Private FullPathMemo As String
    Private stra As String
    Private strb As String
    ''' <summary>
    ''' File name of the target book's index list, such as Book_Index.txt. Button1 builds foto from
    ''' it and uses the part before its first underscore as the prefix for copied page names.
    ''' </summary>
    Private namto As String
    Private namfrom As String
    Private typeto As String
    Private typefrom As String
    ''' <summary>
    ''' Full path of the node last selected in either tree. ListFolderItems copies it into Label12
    ''' or Label13 when the folder holds an index list.
    ''' </summary>
    Private selectfo As String
    Private selectfo2 As String
    Private selectfo3 As String
    Private foname(1000) As String
    Private finame(20000) As String
    ''' <summary>
    ''' Full paths of the target folder's pdf and jpg files in listing order, filled from index 1,
    ''' so index 0 stays empty. During an insert, page n's path is looked up at index n.
    ''' </summary>
    Private tofile(20000) As String
    ''' <summary>
    ''' Source page files in listing order from index 1. Button1 reads entries 1 to nofrom, one for
    ''' each line of the source index.
    ''' </summary>
    Private fromfile(20000) As String
    Private nofo As Integer
    Private nofi As Integer
    Private ip As Integer
    ''' <summary>
    ''' Next free slot in tofile or fromfile during a listing. It is reset to 1 each time a folder
    ''' is listed.
    ''' </summary>
    Private ic3 As Integer
    ''' <summary>
    ''' Set to 1 once an insert page count has been shown, so switching back to insert mode shows
    ''' the position box again. Only Load clears it.
    ''' </summary>
    Private ic4 As Integer
    Private Indexnam As String
    Private Kaisetunam As String
    Private Memonam As String
    Private Indexnam1 As String
    Private Kaisetunam1 As String
    Private Memonam1 As String
    Private Orignam As String
    Private i As Integer
    Private j As Integer
    Private jc1 As Integer
    ''' <summary>
    ''' 1 after a tvFolders selection (target side) and 2 after a TreeView1 selection (source side).
    ''' ListFolderItems fills only the fields of that side.
    ''' </summary>
    Private boxtype As Integer
    Private foto As String
    Private fofrom As String
    ''' <summary>
    ''' Line counts of the target and source index lists, used as page counts. Button1 counts them
    ''' again on every click.
    ''' </summary>
    Private noto As Integer
    Private nofrom As Integer

    '************************************************************************
    ' ファイル操作および表示を行うフォーム上の各コントロールの
    ' 初期設定を行います。
    '************************************************************************
    Private Sub Form16_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button1 stays hidden until a source book has been listed, and the insert position box
        ' appears only in insert mode.
        Button1.Visible = False
        Label4.Visible = True
        Label6.Visible = False
        Label10.Visible = False
        Label14.Visible = False
        Label11.Visible = False
        Label5.Visible = False
        Label15.Visible = False
        Label13.Visible = True
        TextBox3.Visible = False
        ' No book is chosen yet, as when the trees' first select clears them.
        Label12.Text = ""
        Label13.Text = ""
        '************************************************************************
        ' ドライブの一覧を取得する
        '************************************************************************
        ShowDriveNodes()
        ShowDriveNodes2()
        ic4 = 0
    End Sub

    '************************************************************************
    ' ドライブの一覧を取得し、ツリービューへノードを追加します。
    '************************************************************************
    Private Sub ShowDriveNodes()
        Dim sInfo As String
        Dim nodeInfo As TreeNode
        For Each sInfo In System.IO.Directory.GetLogicalDrives()
            '************************************************************************
            ' ルートノードを作成
            '************************************************************************
            nodeInfo = New TreeNode(sInfo.TrimEnd("\"c, "/"c), 0, 1)
            tvFolders.Nodes.Add(nodeInfo)
            '************************************************************************
            ' Cドライブを選択し、閉じている
            '************************************************************************
            If sInfo.Substring(0, 1) = "C" Then
                tvFolders.SelectedNode = nodeInfo
                nodeInfo.Collapse()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same as ShowDriveNodes, but fills TreeView1, the source-side tree.
    ''' </summary>
    Private Sub ShowDriveNodes2()
        Dim sInfo As String
        Dim nodeInfo As TreeNode
        For Each sInfo In System.IO.Directory.GetLogicalDrives()
            '************************************************************************
            ' ルートノードを作成
            '************************************************************************
            nodeInfo = New TreeNode(sInfo.TrimEnd("\"c, "/"c), 0, 1)
            TreeView1.Nodes.Add(nodeInfo)
            '************************************************************************
            ' Cドライブを選択し、閉じている
            '************************************************************************
            If sInfo.Substring(0, 1) = "C" Then
                TreeView1.SelectedNode = nodeInfo
                nodeInfo.Collapse()
            End If
        Next
    End Sub

    '************************************************************************
    ' サブフォルダーをノードに追加します。
    '************************************************************************
    Private Sub AddSubNodes(ByVal ParentNode As TreeNode)
        ' Adds only one level of folders. The children of each new node are added when that node
        ' is itself selected.
        Dim dir As System.IO.DirectoryInfo
        Dim nodeDir As TreeNode
        '************************************************************************
        ' サブディレクトリがある場合
        '************************************************************************
        Try
            ' Any error, such as a folder that denies access, is ignored and the node keeps no
            ' children, so the next selection of that node tries again.
            dir = New System.IO.DirectoryInfo(ParentNode.FullPath + "\")
            Dim dirInfo As System.IO.DirectoryInfo
            For Each dirInfo In dir.GetDirectories
                '************************************************************************
                ' ノードを作成してコレクションに追加
                '************************************************************************
                nodeDir = New TreeNode(dirInfo.Name, 0, 1)
                ParentNode.Nodes.Add(nodeDir)
            Next
        Catch ex As Exception
        End Try
    End Sub

    '************************************************************************
    ' ツリービューでノードが選択されたときに実行されます。
    '************************************************************************
    Private Sub tvFolders_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFolders.AfterSelect
        Label4.Visible = True
        Label13.Visible = True
        ' Clearing Label12 drops the previous target book. ListFolderItems sets it again only if
        ' this folder holds an index list, so Button1 refuses to run until one is found.
        Label12.Text = ""
        Label6.Visible = False
        boxtype = 1
        '************************************************************************
        ' ノードにサブノードがない場合
        '************************************************************************
        If e.Node.GetNodeCount(False) = 0 Then
            AddSubNodes(e.Node)
        End If
        Label1.Text = "選択フォルダー名：" & e.Node.FullPath
        selectfo = e.Node.FullPath
        '************************************************************************
        ' ファイルの一覧を表示
        '************************************************************************
        Dim b As Integer
        ' Each InStr returns 0 when its name is absent, so the sum stays 0 only if the path
        ' contains none of these names anywhere. For example, C:\Users\Books gives a positive sum,
        ' and its files are not listed.
        b = InStr(selectfo, "Documents and Settings") + InStr(selectfo, "Program Files") + InStr(selectfo, "Windows") + InStr(selectfo, "Recycle.Bin") + InStr(selectfo, "PerfLogs") + InStr(selectfo, "System Volume Information") + InStr(selectfo, "ProgramData") + InStr(selectfo, "Users")
        If b < 1 Then
            ListFolderItems(e.Node.FullPath)
        End If
    End Sub
    '************************************************************************
    ' ツリービューでノードが選択されたときに実行されます。
    '************************************************************************
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Label4.Visible = True
        Label12.Visible = True
        boxtype = 2
        Label6.Visible = False
        ' Clearing Label13 drops the previous source book until an index list is found in this
        ' folder.
        Label13.Text = ""
        '************************************************************************
        ' ノードにサブノードがない場合
        '************************************************************************
        If e.Node.GetNodeCount(False) = 0 Then
            AddSubNodes(e.Node)
        End If
        Label2.Text = "選択フォルダー名：" & e.Node.FullPath
        selectfo = e.Node.FullPath
        '************************************************************************
        ' ファイルの一覧を表示
        '************************************************************************
        Dim b As Integer
        b = InStr(selectfo, "Documents and Settings") + InStr(selectfo, "Program Files") + InStr(selectfo, "Windows") + InStr(selectfo, "Recycle.Bin") + InStr(selectfo, "PerfLogs") + InStr(selectfo, "System Volume Information") + InStr(selectfo, "ProgramData") + InStr(selectfo, "Users")
        If b < 1 Then
            ListFolderItems(e.Node.FullPath)
        End If
    End Sub
    '************************************************************************
    ' 指定したフォルダーに存在するファイルを一覧表示します。
    '************************************************************************
    Private Sub ListFolderItems(ByVal FolderPath As String)
        Dim dir As System.IO.DirectoryInfo
        dir = New System.IO.DirectoryInfo(FolderPath + "\")
        ' Slots start at 1 to match the 1-based page numbers Button1 uses.
        ic3 = 1
        '************************************************************************
        ' ディレクトリ内のファイルを表示
        '************************************************************************
        Dim j1 As Integer
        Dim c2 As String
        Dim c3 As String = ""
        Dim line1 As String
        Dim count1 As Integer
        Dim files() As System.IO.FileInfo
        ' A folder that cannot be read, such as an empty drive, is reported and lists nothing.
        Try
            files = dir.GetFiles()
        Catch ex As Exception When TypeOf ex Is System.IO.IOException Or TypeOf ex Is UnauthorizedAccessException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        For Each file As System.IO.FileInfo In files
            ' An index list is any file whose name contains _Index.txt, and its line count is
            ' taken as the book's page count.
            j1 = InStr(file.Name, "_Index.txt")
            If j1 >= 1 Then
                If boxtype = 1 Then
                    Label12.Text = selectfo
                    namto = file.Name
                    c2 = FolderPath & "\" & file.Name
                    Dim reader1 As New System.IO.StreamReader(c2, System.Text.Encoding.GetEncoding("Shift-JIS"))
                    Do While Not reader1.EndOfStream
                        line1 = reader1.ReadLine()
                        count1 += 1
                    Loop
                    reader1.Close()
                    ' In append mode the target's count shows where the new pages begin; for
                    ' example, 10 lines shows 10頁目以降に.
                    If RadioButton1.Checked = True Then
                        Label5.Visible = True
                        Label5.Text = count1 & "頁目以降に"
                    End If
                End If
                If boxtype = 2 Then
                    Label13.Text = selectfo
                    namfrom = file.Name
                    c2 = FolderPath & "\" & file.Name
                    Dim reader1 As New System.IO.StreamReader(c2, System.Text.Encoding.GetEncoding("Shift-JIS"))
                    Do While Not reader1.EndOfStream
                        line1 = reader1.ReadLine()
                        count1 += 1
                    Loop
                    reader1.Close()
                    If RadioButton1.Checked = True Then
                        Label15.Visible = True
                        Label15.Text = count1 & "頁を追加します。"
                        Button1.Visible = True
                    End If
                    ' In insert mode the position box is emptied for a new page number, and ic4
                    ' records that the insert controls have been shown.
                    If RadioButton2.Checked = True Then
                        Label10.Visible = True
                        Label14.Visible = True
                        Label14.Text = count1 & "頁を挿入します。"
                        ic4 = 1
                        Button1.Visible = True
                        TextBox3.Visible = True
                        TextBox3.Text = ""
                    End If
                End If
            End If
            ' Any file whose name contains pdf or jpg anywhere is treated as a page file for the
            ' current side.
            j1 = InStrRev(file.Name, "pdf")
            If j1 > 0 Then
                If boxtype = 2 Then
                    fromfile(ic3) = FolderPath & "\" & file.Name
                    ic3 = ic3 + 1
                End If
                If boxtype = 1 Then
                    tofile(ic3) = FolderPath & "\" & file.Name
                    ic3 = ic3 + 1
                End If
            End If
            j1 = InStrRev(file.Name, "jpg")
            If j1 > 0 Then
                If boxtype = 2 Then
                    fromfile(ic3) = FolderPath & "\" & file.Name
                    ic3 = ic3 + 1
                End If
                If boxtype = 1 Then
                    tofile(ic3) = FolderPath & "\" & file.Name
                    ic3 = ic3 + 1
                End If
            End If
        Next
        If boxtype = 1 Then
            typeto = c3
        End If
        If boxtype = 2 Then
            typefrom = c3
        End If
    End Sub

    '************************************************************************
    ' 「終了」ボタンをクリック時に実行されます。
    '************************************************************************
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub SplitContainer5_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer5.Panel1.Paint

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim c1, strout, strout2 As String
        Dim i2, jrename1, jrename2, jx, jx2 As Integer
        ' Colours left red by an earlier failed check are reset before checking again.
        Label3.ForeColor = Color.Black
        Label4.ForeColor = Color.Black
        Label5.ForeColor = Color.Black
        ' Label12 and Label13 hold text only when each tree's folder held an index list.
        If Label12.Text = "" Then
            MsgBox("追加や挿入される書籍フォルダー名を選択してください")
            Label5.ForeColor = Color.Red
            Exit Sub
        End If
        If Label13.Text = "" Then
            MsgBox("追加や挿入する書籍フォルダー名を選択してください")
            Label3.ForeColor = Color.Red
            Exit Sub
        End If
        If Not Label12.Text = "" Then
            ' Both index paths are rebuilt from the folders and index names saved at listing time.
            ' The lines are counted again, so any change made since the listing is picked up.
            foto = Label12.Text + "\" + namto
            fofrom = Label13.Text + "\" + namfrom
            noto = 0
            nofrom = 0
            Dim reader As New System.IO.StreamReader(foto, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim reader2 As New System.IO.StreamReader(fofrom, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim line As String
            Do While Not reader.EndOfStream
                line = reader.ReadLine()
                noto = noto + 1
            Loop
            reader.Close()
            Do While Not reader2.EndOfStream
                line = reader2.ReadLine()
                nofrom = nofrom + 1
            Loop
            reader2.Close()
        End If
        ' An insert position outside 0 to noto is asked again before a list is rewritten.
        If RadioButton2.Checked = True Then
            ' OrElse skips CInt when the text is not numeric. A position of 0 inserts before the
            ' first page, and noto gives the same result as appending.
            If Not IsNumeric(TextBox3.Text) OrElse CInt(TextBox3.Text) < 0 OrElse CInt(TextBox3.Text) > noto Then
                MsgBox("挿入する位置に、0から" & noto & "までの頁番号を入力してください")
                Exit Sub
            End If
        End If
        If RadioButton1.Checked = True Then
            ' The three lists are merged in turn by changing the path ending: Book_Index.txt, then
            ' Book_Memo.txt, then Book_Text.txt. Each Replace looks for the name set by the one
            ' before, so the order matters.
            Fromtotxts()
            foto = Replace(foto, "Index.txt", "Memo.txt")
            fofrom = Replace(fofrom, "Index.txt", "Memo.txt")
            Fromtotxts()
            foto = Replace(foto, "Memo.txt", "Text.txt")
            fofrom = Replace(fofrom, "Memo.txt", "Text.txt")
            Fromtotxts()
            ' Each source page number is offset by noto. With noto 10, Src_3.jpg is copied into
            ' the target folder as Dst_13.jpg. The number and extension come from the text after
            ' the first underscore of the full path, split at the dot, and the string number is
            ' added numerically.
            For i2 = 1 To nofrom
                Dim dsp() As String = Split(fromfile(i2), "_")
                Dim dsp4() As String = Split(dsp(1), ".")
                jx = dsp4(0) + noto
                Dim dsp3() As String = Split(namto, "_")
                typeto = dsp4(1)
                c1 = Label12.Text & "\" & dsp3(0) & "_" & jx & "." & typeto
                ' Copy replaces any file of the same name already in the target folder.
                System.IO.File.Copy(fromfile(i2), c1, True)
            Next
            Label11.Visible = True
        End If
        If RadioButton2.Checked = True Then
            ' The lists are rewritten before any page file moves, using the same three-name
            ' sequence as in append mode.
            Fromtotxts2()
            foto = Replace(foto, "Index.txt", "Memo.txt")
            fofrom = Replace(fofrom, "Index.txt", "Memo.txt")
            Fromtotxts2()
            foto = Replace(foto, "Memo.txt", "Text.txt")
            fofrom = Replace(fofrom, "Memo.txt", "Text.txt")
            Fromtotxts2()
            jrename1 = CInt(TextBox3.Text)

            Dim dsp3() As String = Split(namto, "_")
            ' Pages P+1 to noto move up by nofrom, highest first, so each destination is already
            ' free when File.Move runs. With noto 5, P 2 and nofrom 3, the moves are 5 to 8, 4 to
            ' 7, then 3 to 6. Going lowest first could land on a page not yet moved when nofrom is
            ' small.
            jx2 = noto
            For i2 = jrename1 To noto - 1
                jrename2 = jx2 + nofrom
                ' dsp(0) is the full path up to the first underscore, so the renamed file stays in
                ' the same folder. tofile is in listing order, so page jx2's own file gives its
                ' extension.
                Dim dsp() As String = Split(tofile(jx2), "_")
                typeto = If(System.IO.File.Exists(dsp(0) & "_" & jx2 & ".pdf"), "pdf", "jpg")
                strout = dsp(0) & "_" & jrename2 & "." & typeto
                strout2 = dsp(0) & "_" & jx2 & "." & typeto
                System.IO.File.Move(strout2, strout)
                jx2 = jx2 - 1
            Next
            ' The source pages then fill the gap, with page n copied as page P+n. In the example
            ' above, pages 1 to 3 become 3 to 5.
            For i2 = 1 To nofrom
                Dim dsp() As String = Split(fromfile(i2), "_")
                Dim dsp4() As String = Split(dsp(1), ".")
                jx = dsp4(0) + jrename1
                Dim dsp2() As String = Split(namto, "_")
                typeto = dsp4(1)
                c1 = Label12.Text & "\" & dsp2(0) & "_" & jx & "." & typeto
                System.IO.File.Copy(fromfile(i2), c1, True)
            Next
        End If
        ' Hiding Button1 means another run needs a fresh listing of the source folder.
        Label11.Visible = True
        Button1.Visible = False
    End Sub
    ''' <summary>
    ''' Appends the source list in fofrom to the target list in foto, renumbering each appended
    ''' line's first &amp;-separated field so it follows on from the target, and then overwrites
    ''' foto. Lines are held in datard2, which has room for 20001 lines.
    ''' </summary>
    Private Sub Fromtotxts()

        Dim c6 As Integer
        Dim dspx() As String

        Dim di2 As Integer
        Dim j2 As Integer
        Dim commandLine2 As String
        Dim commandLine3 As String
        Dim datard2(20000) As String

        '上書きしながら記録保存するファイル名
        di2 = 0
        Dim reader1 As New System.IO.StreamReader(foto, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Do While Not reader1.EndOfStream
            datard2(di2) = reader1.ReadLine()
            di2 = di2 + 1
        Loop
        reader1.Close()
        Dim reader2 As New System.IO.StreamReader(fofrom, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Do While Not reader2.EndOfStream
            commandLine2 = reader2.ReadLine()
            dspx = Split(commandLine2, "&")
            ' The first field becomes the line's new 1-based number. With 5 target lines, the
            ' source lines get 6, 7 and so on.
            dspx(0) = di2 + 1
            c6 = dspx.Length
            commandLine3 = ""
            For j2 = 0 To c6 - 1
                commandLine3 = commandLine3 & dspx(j2) & "&"
            Next
            ' Rejoining adds & after every field, so a line that already ended in & gets a
            ' trailing &&, which this turns back into one. For example, 3&title& with 5 target
            ' lines becomes 6&title&.
            commandLine3 = Replace(commandLine3, "&&", "&")
            datard2(di2) = commandLine3
            di2 = di2 + 1
        Loop
        reader2.Close()
        ' The target is overwritten only after both readers are closed, so foto can be read and
        ' then rewritten in place.
        Dim writer2 As New System.IO.StreamWriter(foto, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim sorbuf As String
        For j2 = 0 To di2 - 1
            sorbuf = datard2(j2)
            writer2.WriteLine(sorbuf)
        Next
        writer2.Close()
    End Sub
    ''' <summary>
    ''' Inserts the source list into the target list after its first P lines, with P taken from
    ''' TextBox3, and then overwrites foto. Target lines from P on shift nofrom slots down and have
    ''' their first field raised by nofrom. Source lines fill slots P to P+nofrom-1 and are numbered
    ''' from P+1.
    ''' </summary>
    Private Sub Fromtotxts2()

        Dim c6 As Integer
        Dim dspx() As String

        Dim di2, j2, di3 As Integer
        Dim commandLine2 As String
        Dim commandLine3 As String
        Dim datard2(20000) As String

        '上書きしながら記録保存するファイル名
        Dim jrename1 As Integer
        jrename1 = CInt(TextBox3.Text)
        di2 = 0
        Dim reader1 As New System.IO.StreamReader(foto, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Do While Not reader1.EndOfStream

            ' The first P target lines are copied unchanged into the same slots.
            If di2 < jrename1 Then
                datard2(di2) = reader1.ReadLine()
                di2 = di2 + 1
            Else
                commandLine2 = reader1.ReadLine()
                ' A blank target line past position P is dropped and takes no slot.
                If Not commandLine2 = "" Then
                    dspx = Split(commandLine2, "&")
                    dspx(0) = dspx(0) + nofrom
                    c6 = dspx.Length
                    commandLine3 = ""
                    For j2 = 0 To c6 - 1
                        commandLine3 = commandLine3 & dspx(j2) & "&"
                    Next
                    commandLine3 = Replace(commandLine3, "&&", "&")
                    datard2(di2 + nofrom) = commandLine3
                    di2 = di2 + 1
                End If
            End If
        Loop
        reader1.Close()
        di3 = 0
        Dim reader2 As New System.IO.StreamReader(fofrom, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Do While Not reader2.EndOfStream
            commandLine2 = reader2.ReadLine()
            dspx = Split(commandLine2, "&")
            ' In the same example, the source lines take slots 2 to 4 and are numbered 3 to 5.
            dspx(0) = di3 + jrename1 + 1
            c6 = dspx.Length
            commandLine3 = ""
            For j2 = 0 To c6 - 1
                commandLine3 = commandLine3 & dspx(j2) & "&"
            Next
            commandLine3 = Replace(commandLine3, "&&", "&")
            datard2(di3 + jrename1) = commandLine3
            di3 = di3 + 1
        Loop
        reader2.Close()
        Dim writer2 As New System.IO.StreamWriter(foto, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim sorbuf As String
        ' di2 counts the kept target lines, so di2+nofrom lines are written, eight in the example.
        For j2 = 0 To di2 + nofrom - 1
            sorbuf = datard2(j2)
            writer2.WriteLine(sorbuf)
        Next
        writer2.Close()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Switching to append mode hides the insert position controls and the completion label.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Label11.Visible = False
        Label14.Visible = False
        Label5.Visible = True
        Label15.Visible = True
        Label10.Visible = False
        TextBox3.Visible = False
    End Sub

    ''' <summary>
    ''' The insert controls return only if a source book was already listed in insert mode, as ic4
    ''' records.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Label11.Visible = False

        Label5.Visible = False
        Label15.Visible = False
        If ic4 = 1 Then
            Label10.Visible = True
            Label14.Visible = True
            TextBox3.Visible = True
        End If
    End Sub

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub

    Private Sub SplitContainer3_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer3.Panel2.Paint

    End Sub
End Class
