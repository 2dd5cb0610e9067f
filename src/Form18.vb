' A folder tool form. The user picks a folder in the drive tree. In list mode (RadioButton1) the
' folder's subfolders are collected and written to a Shift-JIS CSV file. In rename (RadioButton2)
' or restore (RadioButton3) mode, a CSV of old and new names is read, checked against the folder's
' subfolders and then applied with Directory.Move. Selecting a tree node fills ListBox1 through
' ListFolderItems, clicking a ListBox1 entry loads and checks a rename file, and Button1 carries
' out the action the radio buttons select. The arrays namout1 and namout2 and the row count ic
' carry the checked plan from the list click to Button1_Click. A leading "ん" marks names that
' failed the check, and the two DrawItem handlers paint those entries red with the marker hidden.
Imports System.IO

Public Class Form18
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
    Private namto As String
    Private namfrom As String
    Private typeto As String
    Private typefrom As String
    Private selectfo As String
    ''' <summary>
    ''' Folder the current operation works on. It holds the last tree selection until a rename file
    ''' is opened, when it is replaced by Label6.Text.
    ''' </summary>
    Private selectfo2, selectfo3 As String
    ''' <summary>
    ''' Starts with 1001 entries (indexes 0 to 1000) and grows for a folder with more subfolders.
    ''' </summary>
    Dim foname(1000) As String
    ''' <summary>
    ''' File names seen in the listed folder. The index only advances on names containing "csv", so
    ''' any other name is overwritten by the next file.
    ''' </summary>
    Dim finame(20000) As String
    Dim fromfile(1000) As String
    ''' <summary>
    ''' nofo counts the foname entries of the current listing and restarts at 0 on each listing.
    ''' nofi is never reset in this file, so it keeps growing across folder selections.
    ''' </summary>
    Private nofo, nofi As Integer
    Private ip As Integer
    Private ic3 As Integer
    Private Indexnam As String
    Private Kaisetunam As String
    Private Memonam As String
    Private Indexnam1 As String
    Private Kaisetunam1 As String
    Private Memonam1 As String
    Private Orignam As String
    Private boxtype As Integer
    Private foto As String
    Private fofrom As String

    Private noto As Integer
    Private nofrom As Integer
    Private info As String
    Private outfo As String

    ''' <summary>
    ''' namin and namout keep the full paths of columns 0 and 1 of each rename row. Each of these
    ''' four arrays holds at most 10001 rows (indexes 0 to 10000).
    ''' </summary>
    Dim namin(10000) As String
    Dim namout(10000) As String
    ''' <summary>
    ''' namout1 holds the name a folder has now and namout2 the name it gets. Restore mode fills
    ''' them swapped, so the same Move loop turns new names back into old ones.
    ''' </summary>
    Dim namout1(10000) As String
    Dim namout2(10000) As String

    ''' <summary>
    ''' Number of rows in the last loaded rename file. It bounds the Move loop in Button1_Click.
    ''' </summary>
    Private ic As Integer
    Private i As Integer
    Private j As Integer
    ''' <summary>
    ''' Counts rename targets that already exist as subfolders.
    ''' </summary>
    Private jc1 As Integer


    ''' <summary>
    ''' Most result controls start hidden and are shown as the mode and the selections progress.
    ''' Whichever radio button starts checked decides whether the list labels or the file list are
    ''' shown first.
    ''' </summary>
    Private Sub Form18_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Button1.Visible = False
        Label2.Visible = False

        Label3.Visible = False
        Label4.Visible = False
        Label14.Visible = False
        Label15.Visible = False
        Label5.Visible = False
        Label6.Visible = False
        Label9.Visible = False
        Label10.Visible = False
        Label11.Visible = False
        Label12.Visible = False
        Label13.Visible = False
        ListBox1.Visible = False
        ListBox2.Visible = False
        TextBox3.Visible = False
        RadioButton5.Visible = False

        ShowDriveNodes()

        If RadioButton1.Checked = True Then
            Label13.Visible = True
            Label15.Visible = True
        End If
        If RadioButton2.Checked = True Then
            ListBox1.Visible = True
            RadioButton4.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Adds each logical drive as a root node with its trailing separator trimmed, so "C:\" becomes
    ''' "C:". This lets AddSubNodes append a single "\" to a node's FullPath. The drive whose letter
    ''' is C is made the selected node and collapsed.
    ''' </summary>
    Private Sub ShowDriveNodes()
        Dim d As String
        Dim n As TreeNode
        ' 論理ドライブのリストをルートノードとして追加
        For Each d In System.IO.Directory.GetLogicalDrives
            n = New TreeNode(d.TrimEnd("\"c, "/"c), 0, 1)
            tvFolders.Nodes.Add(n)

            If d.Substring(0, 1) = "C" Then
                tvFolders.SelectedNode = n
                n.Collapse()
            End If


        Next
        ListBox1.Items.Clear()

    End Sub
    ''' <summary>
    ''' Lists the drives in ListBox1 instead of the tree, with every backslash removed, so "D:\"
    ''' becomes "D:". The items are TreeNode objects, not strings.
    ''' </summary>
    Private Sub ShowDriveNodes2()
        Dim d As String
        Dim n As TreeNode

        For Each d In System.IO.Directory.GetLogicalDrives
            n = New TreeNode(d.Replace("\", ""), 0, 1)
            ListBox1.Items.Add(n)
        Next
    End Sub

    ''' <summary>
    ''' Adds one child node for each subfolder of the given node. Any failure, such as a denied or
    ''' not-ready drive, is swallowed and leaves the node without children, so the scan runs again
    ''' the next time the node is selected.
    ''' </summary>
    Private Sub AddSubNodes(ByVal ParentNode As TreeNode)
        Dim di As System.IO.DirectoryInfo
        Dim n As TreeNode

        Try
            ' ParentNode の FullPath を使ってDirectoryInfoを作成
            di = New System.IO.DirectoryInfo(ParentNode.FullPath & "\")


            ' サブディレクトリをスキャンして処理
            For Each d As System.IO.DirectoryInfo In di.GetDirectories
                n = New TreeNode(d.Name, 0, 1)

                ' 作成したノードを ParentNode に追加
                ParentNode.Nodes.Add(n)
            Next
        Catch ex As Exception
            ' エラーが発生してもいまは何もしない
        End Try

    End Sub

    ''' <summary>
    ''' Runs on each tree selection. It adjusts the visible controls for the mode, loads child nodes
    ''' on the first visit, records the path in selectfo, and lists the folder's contents unless the
    ''' path looks like a system folder.
    ''' </summary>
    Private Sub tvFolders_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFolders.AfterSelect

        If RadioButton1.Checked = True Then
            ListBox1.Visible = True
            Label6.Visible = False
            Label2.Visible = True
            Label14.Visible = True
            RadioButton5.Visible = True
        End If

        If RadioButton2.Checked = True Then
            Label3.Visible = False
            Label4.Visible = False
            Label9.Visible = False
            Button1.Visible = False
            ListBox2.Visible = False
            Label2.Visible = True
            Label2.Text = "フォルダー名の変更を指示するファイルを選択："

            Button1.Location = New Point(387, 47)

        End If

        boxtype = 1

        ' ここで呼び出されているノードは、子ノードを持っていない新規ノード
        If e.Node.GetNodeCount(False) = 0 Then
            ' サブノードを追加します
            AddSubNodes(e.Node)
        End If

        Label1.Text = "選択フォルダー名：" & e.Node.FullPath

        selectfo = e.Node.FullPath

        Dim sq As Integer
        ' Each InStr gives the 1-based position of a match, or 0, so the sum is 0 only when none
        ' of these names occurs. For example, "C:\Users\x" gives 4 from "Users", and the listing
        ' is skipped. This is a substring test, so "D:\MyWindowsBooks" is skipped too.
        sq = InStr(selectfo, "Documents and Settings") + InStr(selectfo, "Program Files") + InStr(selectfo, "Windows") + InStr(selectfo, "Recycle.Bin") + InStr(selectfo, "PerfLogs") + InStr(selectfo, "System Volume Information") + InStr(selectfo, "ProgramData") + InStr(selectfo, "Users")

        If sq < 1 Then
            ' A folder that cannot be read, such as an empty drive, is reported.
            Try
                ListFolderItems(e.Node.FullPath)
            Catch ex As Exception When TypeOf ex Is IOException Or TypeOf ex Is UnauthorizedAccessException
                MsgBox(ex.Message)
            End Try
        End If
        ' In list mode the chosen folder also goes to Label13 when choosing the source folder, or
        ' to Label10 when choosing the output folder.
        If RadioButton1.Checked = True Then
            If RadioButton4.Checked = True Then
                Label13.Text = e.Node.FullPath

            End If
            If RadioButton5.Checked = True Then
                Label10.Text = e.Node.FullPath

            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills ListBox1 from the folder. In list mode it shows the subfolders; in rename and restore
    ''' modes it shows the CSV file names, and Label6 keeps the folder they come from.
    ''' </summary>
    Private Sub ListFolderItems(ByVal FolderPath As String)
        Dim sq As DirectoryInfo
        sq = New System.IO.DirectoryInfo(FolderPath & "\")

        Dim sa As FileInfo

        nofo = 0
        ' This local ic hides the class field, so listing files leaves the rename row count
        ' untouched.
        Dim ic As Integer


        If RadioButton1.Checked = True Then

            If RadioButton4.Checked = True Then

                ListBox1.Items.Clear()
                Label2.Text = "電子書籍フォルダーの一覧表"
                Dim namq As DirectoryInfo

                For Each namq In sq.GetDirectories
                    ' The entry keeps the parent path and the subfolder name joined by a comma,
                    ' such as "D:\books,Vol1", and later becomes one line of the list file.
                    stra = FolderPath & "," & namq.Name
                    ListBox1.Items.Add(namq.Name)
                    ' When the next index passes the upper bound, the array is doubled. At nofo =
                    ' 1001 the bound becomes 2002, and the first 1001 entries are kept.
                    If nofo > UBound(foname) Then ReDim Preserve foname(2 * nofo)
                    foname(nofo) = stra
                    nofo = nofo + 1
                Next

            End If

            If RadioButton5.Checked = True Then
                Label10.Text = FolderPath
            End If

        End If
        If RadioButton2.Checked = True Or RadioButton3.Checked = True Then
            ' The rename check and the moves in Button1_Click both work inside this folder, read
            ' back from Label6.
            Label6.Text = FolderPath
            ListBox1.Items.Clear()
            For Each sa In sq.GetFiles
                ' Each file name is appended followed by "&", and strb is not reset here.
                strb = strb & sa.Name & "&"
                finame(nofi) = sa.Name
                ' InStrRev returns 0 only when "csv" occurs nowhere in the name. So any name
                ' containing it is listed, not only names ending in ".csv".
                ic = InStrRev(sa.Name, "csv")
                If ic > 0 Then
                    ListBox1.Items.Add(sa.Name)
                    nofi = nofi + 1
                End If
            Next

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub SplitContainer5_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer5.Panel1.Paint

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

    ''' <summary>
    ''' Carries out the mode's action. In list mode it writes the collected subfolder entries to a
    ''' CSV file; in rename or restore mode it moves each folder from namout1 to namout2 inside
    ''' Label6's folder.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ica, icb1 As Integer


        If RadioButton1.Checked = True Then


            ' An empty name is refused before the path is built, so no file named just ".csv" is
            ' written.
            If TextBox3.Text = "" Then
                MsgBox("出力用のファイル名を入力してください。" & "　")


            Else

                ' For example, Label10 "D:\out" and TextBox3 "list" give "D:\out\list.csv".
                outfo = Label10.Text & "" & "\" & TextBox3.Text & ".csv"
                Dim ftb1 As Integer

                ftb1 = ListBox1.Items.Count
                Dim str1 As String
                str1 = ""

                ' Writes one line for each ListBox1 item, taken from foname at the same index,
                ' since ListFolderItems filled both together. SetSelected raises ListBox1's
                ' SelectedIndexChanged, whose handler in this mode hides ListBox1, Label10 and
                ' Label11.
                For ica = 0 To ftb1 - 1
                    ListBox1.SetSelected(ica, True)
                    str1 = str1 & foname(ica) + vbCrLf

                Next

                Dim tx3 As StreamWriter
                ' Append is False, so an existing file of that name is overwritten. Each entry
                ' already ends with CRLF and WriteLine adds one more, so the file ends with an
                ' empty line, which the rename reader passes over.
                tx3 = New StreamWriter(outfo, False, System.Text.Encoding.GetEncoding("shift_jis"))
                tx3.WriteLine(str1)
                tx3.Close()


                ListBox2.Items.Clear()

                Button1.Visible = False

                Label12.Visible = True

                Label12.Text = "処理が終了しました。"

                Label2.Visible = False

            End If

        End If

        If RadioButton2.Checked = True Or RadioButton3.Checked = True Then


            Dim nfolder As String
            Dim nfolder2 As String

            ' Each row moves Label6\namout1 to Label6\namout2, for example "D:\books\A" to
            ' "D:\books\B". Rows are applied in file order.
            For ica = 0 To ic - 1

                nfolder = Label6.Text & "" & "\" & namout1(ica)
                nfolder2 = Label6.Text & "" & "\" & namout2(ica)
                ' A failing Move stops the loop, puts back the moves already done and reports it. A
                ' row whose new name is another row's old name never gets here, because that name
                ' already exists and the check rejects the file.
                Try
                    System.IO.Directory.Move(nfolder, nfolder2)
                Catch ex As Exception When TypeOf ex Is IOException Or TypeOf ex Is UnauthorizedAccessException
                    ' Only rows before the failing one have moved. The undo starts at ica - 1 and
                    ' walks back to 0, so the moves are reversed in the opposite order.
                    For icb1 = ica - 1 To 0 Step -1
                        System.IO.Directory.Move(Label6.Text & "\" & namout2(icb1), Label6.Text & "\" & namout1(icb1))
                    Next
                    MsgBox(ex.Message & vbCrLf & "フォルダー名を元に戻しました。")
                    Exit Sub
                End Try
            Next
            Button1.Visible = False

            Label12.Visible = True

            Label10.Visible = False
            If RadioButton2.Checked = True Then
                Label12.Text = "変更が終了しました。"
            End If
            If RadioButton3.Checked = True Then
                Label12.Text = "復元が終了しました。"
            End If
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Hides the rename comparison controls. CheckedChanged also runs when the button becomes
    ''' unchecked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ListBox2.Visible = False

        Label3.Visible = False
        Label4.Visible = False
        Label9.Visible = False


    End Sub

    ''' <summary>
    ''' Resets the form for rename mode. It hides the list-mode output controls, sets Button1's
    ''' caption for the later confirm step, and empties ListBox1, so a folder must be selected again
    ''' to list its CSV files.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

        TextBox3.Visible = False
        Button1.Visible = False
        Button1.Text = "変更"
        Label12.Visible = False
        Label11.Visible = False
        Label10.Visible = False
        Label5.Visible = False
        Label11.Text = ""
        Label2.Text = "ファイルの選択"


        ListBox2.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label9.Visible = False
        Button1.Location = New Point(387, 47)
        ListBox1.Items.Clear()

    End Sub

    ''' <summary>
    ''' Same reset as rename mode, with Button1 captioned for restoring.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TextBox3.Visible = False
        Button1.Visible = False
        Button1.Text = "復元"
        Label12.Visible = False
        Label11.Visible = False
        Label10.Visible = False
        Label5.Visible = False
        Label11.Text = ""
        Label2.Text = "ファイルの選択"


        ListBox2.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label9.Visible = False
        Button1.Location = New Point(387, 47)
        ListBox1.Items.Clear()
    End Sub

    Private Sub SplitContainer3_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer3.Panel2.Paint

    End Sub

    ''' <summary>
    ''' Shows the output-file controls and pre-fills Label10 with the last selected folder. A later
    ''' tree selection replaces that value.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        TextBox3.Visible = True
        Button1.Visible = True
        Button1.Text = "作成"
        Label11.Visible = True
        Label10.Visible = True
        Label10.Text = selectfo
        Label5.Visible = True
        Label11.Text = ".csv"
        Label5.Text = "出力のファイル名"
        Button1.Location = New Point(313, 113)

    End Sub

    ''' <summary>
    ''' Loads the rename file clicked in ListBox1 and checks it against the folder's subfolders
    ''' before Button1 is offered. Rename and restore differ only in which CSV column is treated as
    ''' the current name.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Label10.Visible = False
        Label11.Visible = False
        RadioButton4.Visible = False

        Dim a, c As Integer
        Dim ffol As String
        ffol = ""
        Dim ke As Integer
        Dim namnew As String
        namnew = ""

        ' The list is hidden first and shown again only in rename and restore modes, so in list
        ' mode a selection hides it.
        ListBox1.Visible = False

        If RadioButton2.Checked = True Then
            ListBox1.Visible = True
            With ListBox1
                If (.SelectedIndex <> -1) Then

                    ffol = Label6.Text & "" & "\" & ListBox1.SelectedItem
                    ' The names are checked in the folder that lists the file, where they are renamed.
                    selectfo = Label6.Text

                End If

            End With

            ' With nothing selected, ffol stays empty, so this test fails and the
            ' not-a-rename-file message is shown.
            a = InStr(ffol, ".csv")
            If a > 0 Then
                Dim txv As StreamReader
                txv = New StreamReader(ffol, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' ic restarts at 0 for each loaded file, so rows from an earlier file are not
                ' counted.
                ic = 0
                Label2.Visible = True
                Label9.Visible = True
                Label2.Text = "改名前のフォルダー名"
                Label9.Text = "改名後のフォルダー名"
                ListBox1.Items.Clear()
                ListBox1.Visible = True
                Do Until txv.EndOfStream
                    Dim ff1 As String
                    ff1 = txv.ReadLine()
                    Dim stb() As String
                    ' Column 0 is the current name. Columns 1 to 3 are rejoined with "&", so
                    ' "A,B,C" renames A to "B&C". Rows with more than four fields keep namnew from
                    ' the previous row; a blank or one-field row, such as the list's last, is passed
                    ' over.
                    stb = Split(ff1, ",")
                    ke = stb.Length
                    If ke < 2 Then Continue Do
                    If ke = 2 Then
                        namnew = stb(1)

                    End If
                    If ke = 3 Then
                        namnew = stb(1) + "&" + stb(2)

                    End If
                    If ke = 4 Then
                        namnew = stb(1) + "&" + stb(2) + "&" + stb(3)
                    End If

                    ListBox1.Items.Add(namnew)
                    ' Each row is stored at index ic, so the order of rows in the file is the
                    ' order of the later moves.
                    namin(ic) = selectfo + "\" + stb(0)
                    namout(ic) = selectfo + "\" + stb(1)
                    namout1(ic) = stb(0)
                    namout2(ic) = namnew
                    ic = ic + 1

                Loop

                txv.Close()

                ListBox2.Visible = True

                Dim fo As DirectoryInfo


                fo = New System.IO.DirectoryInfo(selectfo & "\")

                jc1 = 0
                Dim fc As Integer
                fc = 0
                ' The existence check comes after the rows are read but before the scan. A missing
                ' folder ends the handler before the button step.
                If System.IO.Directory.Exists(selectfo) Then
                Else
                    MessageBox.Show("フォルダ" & selectfo & "は存在しません。")
                    Return
                End If

                Dim namq As DirectoryInfo


                ' Every subfolder is compared with every row. A match with a target name adds a
                ' leading "ん" and counts in jc1; a match with a current name adds the marker and
                ' counts in fc. A marked name cannot match again, so each row counts at most once
                ' and fc never exceeds ic.
                For Each namq In fo.GetDirectories

                    For i = 0 To ic - 1
                        If namq.Name = namout2(i) Then
                            namout2(i) = "ん" & namout2(i)
                            jc1 = jc1 + 1
                        End If
                        If namq.Name = namout1(i) Then
                            namout1(i) = "ん" & namout1(i)
                            fc = fc + 1
                        End If
                    Next


                Next

                ListBox2.Items.Clear()
                ListBox1.Items.Clear()
                ' The marker on current names is then inverted so that it flags the missing ones:
                ' found names lose it and names never found gain it. Example: subfolders A and X
                ' with rows "A,B" and "C,X" leave ListBox1 showing A and a red C, and ListBox2
                ' showing B and a red X, with fc = 1 and jc1 = 1.
                For i = 0 To ic - 1
                    Dim str As String
                    str = namout1(i).Substring(0, 1)
                    If str = "ん" Then
                        namout1(i) = namout1(i).Substring(1)
                    Else
                        namout1(i) = "ん" & namout1(i)
                    End If
                Next
                For i = 0 To ic - 1
                    ListBox1.Items.Add(namout1(i))
                    ListBox2.Items.Add(namout2(i))
                Next


                ' Any missing source (fc below ic) or existing target blocks the change: the
                ' counts are reported and Button1 is not shown. In the example above, c = 2 - 1 =
                ' 1 missing name and jc1 = 1 existing name.
                If jc1 > 0 Or fc <> ic Then

                    If fc <> ic Then
                        c = ic - fc
                        Label3.Visible = True


                        MsgBox("改名用のファイルが" & c & "個存在していません。")

                        MsgBox("改名用のデータを再検討してください。")
                    End If

                    If jc1 > 0 Then


                        Label4.Visible = True
                        MsgBox("改名後のファイルが既に" & jc1 & "個存在しています。")

                        MsgBox("改名用のデータを再検討してください。")

                    End If
                Else

                    ' When every row passes, no name carries a marker, so Button1_Click moves
                    ' plain names. SetBounds fixes the size at 75 by 23, and the Location that
                    ' follows replaces its position.
                    Button1.SetBounds(450, 108, 75, 23)
                    Button1.Visible = True
                    Button1.Text = "変更"

                    Button1.Location = New Point(387, 47)

                End If


            Else

                MsgBox("選択したファイルは、改名用のファイルではありません。改名用のcsvファイルをクリックしてください。")

            End If

        End If


        ' Restore reads the same file format, but treats the rejoined columns 1 to 3 as the
        ' current name and column 0 as the target. This lets a rename file undo its own changes.
        If RadioButton3.Checked = True Then
            ListBox1.Visible = True

            With ListBox1
                If (.SelectedIndex <> -1) Then

                    ffol = Label6.Text & "" & "\" & ListBox1.SelectedItem
                    ' The names are checked in the folder that lists the file, where they are renamed.
                    selectfo = Label6.Text

                End If

            End With

            a = InStr(ffol, ".csv")
            If a > 0 Then
                Dim txv As StreamReader
                txv = New StreamReader(ffol, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ic = 0
                Label2.Visible = True
                Label9.Visible = True
                Label2.Text = "改名前のフォルダー名"
                Label9.Text = "改名後のフォルダー名"
                ListBox1.Items.Clear()
                Do Until txv.EndOfStream
                    Dim ff1 As String
                    ff1 = txv.ReadLine()
                    Dim stb() As String
                    stb = Split(ff1, ",")
                    ke = stb.Length
                    If ke < 2 Then Continue Do
                    If ke = 2 Then
                        namnew = stb(1)

                    End If
                    If ke = 3 Then
                        namnew = stb(1) + "&" + stb(2)

                    End If
                    If ke = 4 Then
                        namnew = stb(1) + "&" + stb(2) + "&" + stb(3)
                    End If
                    ListBox1.Items.Add(namnew)
                    namin(ic) = selectfo + "\" + stb(0)
                    namout(ic) = selectfo + "\" + stb(1)

                    ' Swapped compared with rename mode. For example, row "A,B,C" moves "B&C" back
                    ' to "A".
                    namout2(ic) = stb(0)
                    namout1(ic) = namnew

                    ic = ic + 1

                Loop

                txv.Close()
                ListBox2.Visible = True

                Dim fo As DirectoryInfo


                fo = New System.IO.DirectoryInfo(selectfo & "\")

                jc1 = 0
                Dim fc As Integer
                fc = 0
                If System.IO.Directory.Exists(selectfo) Then
                Else
                    MessageBox.Show("フォルダ" & selectfo & "は存在しません。")
                    Return
                End If

                Dim namq As DirectoryInfo

                ' Same check and marker logic as in rename mode, with the roles already swapped in
                ' the arrays.
                For Each namq In fo.GetDirectories

                    For i = 0 To ic - 1
                        If namq.Name = namout2(i) Then
                            namout2(i) = "ん" & namout2(i)
                            jc1 = jc1 + 1
                        End If
                        If namq.Name = namout1(i) Then
                            namout1(i) = "ん" & namout1(i)
                            fc = fc + 1
                        End If
                    Next


                Next

                ListBox2.Items.Clear()
                ListBox1.Items.Clear()
                For i = 0 To ic - 1
                    Dim str As String
                    str = namout1(i).Substring(0, 1)
                    If str = "ん" Then
                        namout1(i) = namout1(i).Substring(1)
                    Else
                        namout1(i) = "ん" & namout1(i)
                    End If
                Next
                For i = 0 To ic - 1
                    ListBox1.Items.Add(namout1(i))
                    ListBox2.Items.Add(namout2(i))
                Next
                If jc1 > 0 Or fc <> ic Then

                    If fc <> ic Then
                        c = ic - fc
                        Label3.Visible = True


                        MsgBox("改名用のファイルが" & c & "個存在していません。")

                        MsgBox("改名用のデータを再検討してください。")
                    End If

                    If jc1 > 0 Then

                        Label4.Visible = True
                        MsgBox("改名後のファイルが既に" & jc1 & "個存在しています。")

                        MsgBox("改名用のデータを再検討してください。")


                    End If
                Else

                    Button1.SetBounds(450, 108, 75, 23)
                    Button1.Visible = True
                    Button1.Text = "復元"

                    Button1.Location = New Point(387, 47)

                End If

            Else
                MsgBox("選択したファイルは、改名用のファイルではありません。改名用のcsvファイルをクリックしてください。")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Paints each ListBox1 entry itself. Text starting with "ん" is drawn in red without that first
    ''' character; other text uses the item's normal colour. Index -1 means there is no item to
    ''' draw.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        If e.Index = -1 Then
            Exit Sub
        End If

        e.DrawBackground()

        Dim mybrush As Brush
        Dim str As String
        Dim namq As String
        namq = ListBox1.GetItemText(ListBox1.Items(e.Index))
        str = namq.Substring(0, 1)
        If str = "ん" Then
            mybrush = System.Drawing.Brushes.Red
            namq = namq.Substring(1)
        Else
            mybrush = New System.Drawing.SolidBrush(e.ForeColor)
        End If

        e.Graphics.DrawString( _
            namq, _
            e.Font, _
            mybrush, _
            New RectangleF(e.Bounds.X, e.Bounds.Y, _
            e.Bounds.Width, e.Bounds.Height))
        ' Only the brush created here is disposed. Brushes.Red is a shared system brush and is
        ' left alone.
        If str <> "ん" Then mybrush.Dispose()

        e.DrawFocusRectangle()
    End Sub


    ''' <summary>
    ''' Same painting rule as ListBox1, so target names that already exist show in red in the second
    ''' list.
    ''' </summary>
    Private Sub ListBox2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox2.DrawItem

        If e.Index = -1 Then
            Exit Sub
        End If

        e.DrawBackground()

        Dim mybrush As Brush
        Dim str As String
        Dim namq As String
        namq = ListBox2.GetItemText(ListBox2.Items(e.Index))
        str = namq.Substring(0, 1)
        If str = "ん" Then
            mybrush = System.Drawing.Brushes.Red
            namq = namq.Substring(1)
        Else
            mybrush = New System.Drawing.SolidBrush(e.ForeColor)
        End If

        e.Graphics.DrawString( _
            namq, _
            e.Font, _
            mybrush, _
            New RectangleF(e.Bounds.X, e.Bounds.Y, _
            e.Bounds.Width, e.Bounds.Height))
        If str <> "ん" Then mybrush.Dispose()

        e.DrawFocusRectangle()
    End Sub

End Class
