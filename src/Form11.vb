''' <summary>
''' Lets the user pick folders from a drive tree, then walks each checked folder level by level and
''' collects the full paths of PDF files, which it hands to Form10 together with the search
''' keywords. Selecting a tree node loads its child nodes on demand, records the path in
''' CheckedListBox1 and in checkfo at matching indices, and lists the folder's files. Button3 scans
''' each checked folder breadth-first: foname holds the full paths of the current level,
''' CheckSubFolider gathers the next level into foname2, and CheckEBname appends PDF paths to
''' strnam, until a level has no subfolders. The shared counters nofo, nofi and nopdf carry state
''' between these methods, so the scanning code resets them before each pass.
''' </summary>
Public Class Form11
    Public gsInfo As String
    Public strTxt As String
    Dim Sorter As FileSorter
    ''' <summary>
    ''' stra and strb collect folder and file names, each followed by "&amp;". selectfo is the
    ''' folder that every scanning method reads and writes.
    ''' </summary>
    Dim stra As String, strb As String, selectfo As String
    ''' <summary>
    ''' foname and foname2 start at indices 0 to 1000 for folders per level and finame at 0 to 20000
    ''' for files per folder; they grow when a level or a folder holds more.
    ''' </summary>
    Dim foname(1000) As String, foname2(1000) As String, finame(20000) As String, checkfo(1000) As String, fo2(1000) As String
    Dim ebname(20000) As String, ebfo(20000) As String
    ''' <summary>
    ''' nofo counts the entries in foname or foname2, nofi those in finame, and nopdf the PDF paths
    ''' in strnam. icn is the next checkfo slot.
    ''' </summary>
    Dim nofo As Integer, nofi As Integer, noeb As Integer, nopdf As Integer, icn As Integer, folevel As Integer
    Dim EBnam As String
    ''' <summary>
    ''' strnam is filled from index 1, either with the name prefixes found by ListEBname or with the
    ''' PDF paths found by CheckEBname.
    ''' </summary>
    Dim strnam(5000) As String, keyw2() As String
    ''' <summary>
    ''' noi is the last index of keyw2, nokey the keyword count, and nohit the hit count from
    ''' CheckEb.
    ''' </summary>
    Dim noi As Integer, keywindex As Integer, nokey As Integer, nohit As Integer

    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Starting at -1 means the selection of C made in ShowDriveNodes is only counted and not
        ' listed, so checkfo(i) and CheckedListBox1 item i stay aligned from 0.
        icn = -1
        ShowDriveNodes()
        noeb = 0

    End Sub
    Private Sub ShowDriveNodes()

        Dim DriveLetter As String
        Dim myNode As TreeNode
        For Each DriveLetter In IO.Directory.GetLogicalDrives
            ' Trimming turns "C:\" into "C:", and FullPath later joins that text to child names
            ' with "\".
            myNode = New TreeNode(DriveLetter.TrimEnd("\"c, "/"c), 0, 1)
            '"ドライブ文字以外は取り除く
            tvFolders.Nodes.Add(myNode)
            If DriveLetter.Substring(0, 1) = "C" Then
                ' Selecting the node raises AfterSelect, which loads the subfolders of C. Collapse
                ' keeps them folded.
                tvFolders.SelectedNode = myNode
                myNode.Collapse()
            End If


        Next

    End Sub
    ''' <summary>
    ''' Adds one level of child folder nodes; grandchildren come only when a child is selected. Any
    ''' exception, such as a denied folder, ends the loop and keeps the nodes added so far.
    ''' </summary>
    Private Sub AddSubNodes(ByVal ParentNode As TreeNode)

        Dim FolderPath As String
        Dim DirInfo As IO.DirectoryInfo
        Dim SubDirInfo As IO.DirectoryInfo
        Dim myNode As TreeNode

        Try


            FolderPath = ParentNode.FullPath & "\"
            DirInfo = New IO.DirectoryInfo(FolderPath)


            '隠しフォルダも取得する
            For Each SubDirInfo In DirInfo.GetDirectories
                myNode = New TreeNode(SubDirInfo.Name, 0, 1)
                ParentNode.Nodes.Add(myNode)
            Next SubDirInfo
        Catch ex As Exception
            '例外が発生した時の処理
        End Try

    End Sub
    ''' <summary>
    ''' Loads children and lists the folder like tvFolders_AfterSelect_1, but records nothing for
    ''' the search.
    ''' </summary>
    Private Sub tvFolders_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

        If e.Node.GetNodeCount(False) = 0 Then AddSubNodes(e.Node)
        selectfo = e.Node.FullPath
        ListFolderItems(e.Node.FullPath)

    End Sub
    ''' <summary>
    ''' Fills foname with subfolder names and finame with file names of one folder, then runs
    ''' ListEBname on them. The existence check uses selectfo, so callers set it to FolderPath
    ''' first.
    ''' </summary>
    Private Sub ListFolderItems(ByVal FolderPath As String)

        'フォルダのパスを指定
        Dim DirInfo As New IO.DirectoryInfo(FolderPath & "\")
        ' As in AddSubNodes, the trailing "\" makes a drive node "C:" (or the root "" of "/") its root.
        Dim check As String = selectfo & "\"

        '文字列の確認
        If Not IO.Directory.Exists(check) Then
            MessageBox.Show(check & " ドライブは準備ができていません")

        Else

            nofo = 0
            nofi = 0
            stra = ""

            Dim sdirInfo As IO.DirectoryInfo
            '隠しフォルダも取得する
            For Each sdirInfo In DirInfo.GetDirectories
                stra = stra & sdirInfo.Name & "&"
                ' Growth doubles: at nofo = 1001 with UBound 1000, foname becomes indices 0 to
                ' 2002.
                If nofo > UBound(foname) Then ReDim Preserve foname(2 * nofo)
                foname(nofo) = sdirInfo.Name
                nofo = nofo + 1

            Next sdirInfo

            strb = ""
            '隠しフォルダとファイルを取得する

            Dim fileInfo As System.IO.FileInfo
            For Each fileInfo In DirInfo.GetFiles
                strb = strb & fileInfo.Name & "&"
                If nofi > UBound(finame) Then ReDim Preserve finame(2 * nofi)
                finame(nofi) = fileInfo.Name
                nofi = nofi + 1

            Next fileInfo

            ListEBname()

        End If
    End Sub
    ''' <summary>
    ''' Among files whose names contain "_Text.txt", takes the part before the first "_" and picks
    ''' the prefix that the most file names in the folder begin with.
    ''' </summary>
    Private Sub ListEBname()

        Dim i As Integer, j As Integer, k As Integer, n As Integer, ns As Integer, nq As Integer
        Dim str3() As String
        Dim noc(100) As String, check As String
        check = ""
        n = 1
        strnam(n) = ""
        i = nofi - 1

        For j = 0 To i

            k = InStr(finame(j), "_Text.txt")
            If k >= 1 Then
                str3 = Split(finame(j), "_")
                ' Writes the same strnam slots that CheckEBname uses for PDF paths.
                strnam(n) = str3(0)
                noc(n) = 0
                check = str3(0)
                n = n + 1
            End If
        Next j
        n = n - 1

        '同じEB名が有るかの確認
        If n > 1 Then
            ' Example: "A_Text.txt", "A_Index.txt" and "B_Text.txt" give strnam(1) = "A" and
            ' strnam(2) = "B", with counts 2 and 1, so check ends as "A".
            For j = 0 To i
                str3 = Split(finame(j), "_")
                For k = 1 To n
                    If strnam(k) = str3(0) Then
                        noc(k) = noc(k) + 1
                    End If

                Next

            Next

            check = strnam(1)
            nq = noc(1)
            For ns = 1 To n
                ' The strict ">" keeps the earlier prefix on a tie.
                If noc(ns) > nq Then
                    nq = noc(ns)
                    check = strnam(ns)

                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Appends the folder's PDF paths to strnam and always leaves EBnam empty.
    ''' </summary>
    Private Sub CheckEBname()
        Dim checkPDF As String

        EBnam = ""
        Dim ierr As Integer, ierr2 As Integer, ierr3 As Integer, i As Integer

        ierr2 = 0
        ' A folder holding any name that contains "Index.txt" adds no PDFs.
        For i = 0 To nofi - 1
            ierr = InStr(finame(i), "Index.txt")
            If ierr >= 1 Then
                ierr2 = 1
            End If
        Next

        If ierr2 = 0 Then

            For i = 0 To nofi - 1

                ' Only ".PDF" and ".pdf" match, anywhere in the name, so ".Pdf" is passed over.
                ierr = InStr(finame(i), ".PDF")
                ierr3 = InStr(finame(i), ".pdf")

                If ierr >= 1 Or ierr3 >= 1 Then
                    checkPDF = selectfo & "\" & finame(i)
                    ' nopdf accumulates over every scanned folder. strnam is filled from index 1
                    ' and grows past its first 5000 paths.
                    nopdf = nopdf + 1
                    If nopdf > UBound(strnam) Then ReDim Preserve strnam(2 * nopdf)
                    strnam(nopdf) = checkPDF
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Scans one folder of the current level: its subfolders go to foname2 as full paths for the
    ''' next pass, its files go to finame, and CheckEBname then adds its PDFs.
    ''' </summary>
    Private Sub CheckSubFolider()

        ' Counts the backslashes in the path: "C:\A\B" gives 2.
        folevel = selectfo.Length - selectfo.Replace("\", "").Length
        'フォルダのパスを指定
        Dim DirInfo As New IO.DirectoryInfo(selectfo & "\")
        nofi = 0

        Dim sdirInfo As IO.DirectoryInfo
        '隠しフォルダも取得する
        For Each sdirInfo In DirInfo.GetDirectories
            stra = stra & sdirInfo.Name & "&"
            ' The caller resets nofo to 0 before each level, so the children of all sibling
            ' folders are appended one after another. One slot more stays free for the copy back.
            If nofo >= UBound(foname2) Then ReDim Preserve foname2(2 * nofo)
            foname2(nofo) = selectfo & "\" & sdirInfo.Name
            nofo = nofo + 1

        Next sdirInfo
        '隠しフォルダとファイルを取得する

        Dim fileInfo As System.IO.FileInfo
        For Each fileInfo In DirInfo.GetFiles
            strb = strb & fileInfo.Name & "&"
            If nofi > UBound(finame) Then ReDim Preserve finame(2 * nofi)
            finame(nofi) = fileInfo.Name
            nofi = nofi + 1

        Next fileInfo
        CheckEBname()
        If EBnam <> "" Then
            CheckEb()
            ebname(noeb) = EBnam
            ebfo(noeb) = selectfo

        End If

    End Sub
    ''' <summary>
    ''' Reads the _Index, _Text and _Memo files named after EBnam as Shift-JIS, joins them with
    ''' EBnam and drops "&amp;". noh counts how many keywords occur at least once. AND mode adds a
    ''' hit only when every keyword occurs, and OR mode adds one when any keyword does.
    ''' </summary>
    Private Sub CheckEb()
        Dim checkIndex As String, checkMemo As String, checkText As String
        Dim ss As String, i As Integer
        Dim noc As Integer
        Dim noh As Integer

        checkIndex = selectfo & "\" & EBnam & "_Index.txt"

        Dim FileStream As System.IO.StreamReader
        FileStream = New System.IO.StreamReader(checkIndex, System.Text.Encoding.GetEncoding("Shift-JIS"))


        Dim strIndex As String
        strIndex = FileStream.ReadToEnd()    'ファイルを一括読み込み

        FileStream.Close()

        checkText = selectfo & "\" & EBnam & "_Text.txt"
        Dim FileStream2 As System.IO.StreamReader
        FileStream2 = New System.IO.StreamReader(checkText, System.Text.Encoding.GetEncoding("Shift-JIS"))


        Dim strText As String
        strText = FileStream2.ReadToEnd()    'ファイルを一括読み込み

        FileStream2.Close()

        checkMemo = selectfo & "\" & EBnam & "_Memo.txt"
        Dim FileStream3 As System.IO.StreamReader
        FileStream3 = New System.IO.StreamReader(checkMemo, System.Text.Encoding.GetEncoding("Shift-JIS"))


        Dim strMemo As String
        strMemo = FileStream3.ReadToEnd()    'ファイルを一括読み込み

        FileStream3.Close()

        '検索
        Dim str As String

        str = EBnam & strIndex & strText & strMemo
        str = Replace(str, "&", "")

        noh = 0

        ' Runs from 0 to noi, so all nokey keywords are tried.
        For i = 0 To noi

            ss = keyw2(i)

            ' InStrRev only serves as a contains test here; the position found is not used.
            noc = InStrRev(str, ss)
            If noc > 0 Then
                noh = noh + 1

            End If

        Next
        If noh > 0 Then


            If RadioButton1.Checked = True And noh = nokey Then
                nohit = nohit + 1

            End If
            If RadioButton2.Checked = True Then
                nohit = nohit + 1
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each selection after the first is added to CheckedListBox1 and to checkfo at the same index.
    ''' </summary>
    Private Sub tvFolders_AfterSelect_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFolders.AfterSelect

        ' A node that already has children is not scanned again. A folder without subfolders is
        ' scanned on each selection.
        If e.Node.GetNodeCount(False) = 0 Then AddSubNodes(e.Node)
        selectfo = e.Node.FullPath
        If icn >= 0 Then
            CheckedListBox1.Items.Add(selectfo)
            checkfo(icn) = selectfo
        End If
        icn = icn + 1
        ' A folder the account may not read lists nothing.
        Try
            ListFolderItems(e.Node.FullPath)
        Catch ex As UnauthorizedAccessException
        End Try


    End Sub

    ''' <summary>
    ''' Runs the search over the checked folders, then opens Form10 with the PDF paths and the
    ''' keywords packed into gsInfo.
    ''' </summary>
    Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer, j As Integer, k As Integer, nc As Integer, sbs As String
        Dim f10 As Form10
        icn = CheckedListBox1.Items.Count
        k = 0
        nohit = 0

        For i = 0 To icn - 1

            If CheckedListBox1.GetItemChecked(i) Then

                k = k + 1

            End If

        Next i
        ' With nothing checked, the search stops before Form10 opens.
        If k = 0 Then
            MsgBox("検索するフォルダーをチェックしてください")
            Exit Sub

        End If

        '選択されたときの処理

        nopdf = 0
        For i = 0 To icn - 1
            If CheckedListBox1.GetItemChecked(i) Then

                selectfo = checkfo(i)

                '検索キーのチェック
                sbs = TextBox1.Text
                ' A box without a keyword is reported once, and nothing is searched.
                If sbs.Trim(" "c, "　"c, ","c) = "" Then
                    MsgBox("キーワードが入力されていません")
                    Exit Sub

                Else
                    ' Half-width spaces, full-width spaces and commas all separate keywords. For
                    ' example, "history novel" gives noi = 1 and nokey = 2. The empty keywords that
                    ' separators around or in a row leave are dropped.
                    sbs = Replace(sbs, " ", ",")
                    sbs = Replace(sbs, "　", ",")
                    sbs = Replace(sbs, ",,", ",")
                    keyw2 = Split(sbs, ",").Where(Function(kw) kw <> "").ToArray()
                    noi = UBound(keyw2)
                    nokey = noi + 1

                    'フォルダのパスを指定
                    Dim DirInfo As New IO.DirectoryInfo(selectfo & "\")

                    ' nohit restarts for each checked folder.
                    nofo = 0
                    nofi = 0
                    nohit = 0

                    Dim sdirInfo As IO.DirectoryInfo
                    '隠しフォルダも取得する
                    For Each sdirInfo In DirInfo.GetDirectories
                        stra = stra & sdirInfo.Name & "&"
                        If nofo > UBound(foname) Then ReDim Preserve foname(2 * nofo)
                        foname(nofo) = selectfo & "\" & sdirInfo.Name
                        nofo = nofo + 1

                    Next sdirInfo
                    '隠しフォルダとファイルを取得する

                    Dim fileInfo As System.IO.FileInfo
                    For Each fileInfo In DirInfo.GetFiles
                        strb = strb & fileInfo.Name & "&"
                        If nofi > UBound(finame) Then ReDim Preserve finame(2 * nofi)
                        finame(nofi) = fileInfo.Name
                        nofi = nofi + 1

                    Next fileInfo

                    ' The checked folder's own PDFs are taken here; the name filter below applies
                    ' only to folders beneath it.
                    CheckEBname()

' Each pass through this label handles one depth level. nofo is reset before the loop so that
' CheckSubFolider counts the next level into foname2.
DoFourder:
                    If nofo >= 1 Then

                        nc = nofo - 1
                        nofo = 0

                        For j = 0 To nc

                            selectfo = foname(j)

                            ' A case-sensitive match of any of these texts anywhere in the path
                            ' makes k at least 1. For example, "D:\MyWindowsNotes" is skipped
                            ' along with its subtree, because its children never reach foname2.
                            k = InStr(selectfo, "Documents and Settings") + InStr(selectfo, "Program Files") + InStr(selectfo, "Windows") + InStr(selectfo, "Recycle.Bin") + InStr(selectfo, "PerfLogs") + InStr(selectfo, "System Volume Information") + InStr(selectfo, "ProgramData") + InStr(selectfo, "Users")
                            If k < 1 Then
                                ' A subfolder the account may not read is passed over with its subtree.
                                Try
                                    CheckSubFolider()
                                Catch ex As UnauthorizedAccessException
                                End Try


                            End If
                        Next

                        If nofo >= 1 Then

                            ' foname grows to at least the size of foname2 so that the copy stays
                            ' in bounds.
                            If UBound(foname) < UBound(foname2) Then ReDim Preserve foname(UBound(foname2))
                            ' This copies nofo + 1 entries, one past the filled part; the ">="
                            ' growth in CheckSubFolider keeps that slot present.
                            For j = 0 To nofo

                                foname(j) = foname2(j)



                            Next
                        End If
                        ' The walk ends once a level yields no subfolders, because nofo then stays
                        ' 0.
                        GoTo DoFourder
                    End If

                End If
            End If
        Next i
        f10 = New Form10
        ' Example: two PDFs and "history novel" in AND mode give
        ' "11,2,C:\x\a.pdf,C:\x\b.pdf,2,history,novel,and".
        f10.gsInfo = "11," & nopdf
        ' strnam is read from index 1, matching how CheckEBname fills it.
        For i = 1 To nopdf
            f10.gsInfo = f10.gsInfo & "," & strnam(i)
        Next
        f10.gsInfo = f10.gsInfo & "," & nokey
        For i = 0 To nokey - 1
            f10.gsInfo = f10.gsInfo & "," & keyw2(i)
        Next
        If RadioButton1.Checked Then
            f10.gsInfo = f10.gsInfo & "," & "and"
        End If
        If RadioButton2.Checked Then
            f10.gsInfo = f10.gsInfo & "," & "or"
        End If
        f10.Show()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged

    End Sub

End Class
