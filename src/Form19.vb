' Lets the user pick a folder in a drive tree, searches the per-page Text and Memo lines of the
' books listed in instr2 for the keywords in instr1, and copies the matching page images into a
' scrapbook folder. The tree's AfterSelect handler lists the chosen folder through
' ListFolderItems. That call records whether the folder already holds a _Orig.txt and how many
' lines it has (flag2, od2). Button1_Click builds the hit page list pgn for each book and calls
' Scrapbook, which copies images under new sequential numbers and writes matching _Orig, _Index,
' _Text and _Memo lines. When pages were added to an existing scrapbook, OrderFile2 then re-sorts
' the new entries by book and page and renumbers the lines and files to match. State passes
' between these steps through form fields, so a folder must be selected before Button1 is clicked.
Option Explicit On

Imports System.Text
Imports System.IO
''' <summary>
''' Form fields carry state between the handlers; most are written by one handler and read by a
''' later one.
''' </summary>
Public Class Form19

    ''' <summary>
    ''' Read by Button1_Click: instr1 holds keywords separated by spaces, full-width spaces or
    ''' commas, instr2 a comma list alternating folder path and book name, and instr3 the search
    ''' mode (1 all keywords on a page, 2 any keyword, 4 all keywords within three consecutive
    ''' lines).
    ''' </summary>
    Public instr1 As String
    Public instr2 As String
    Public instr3 As String
    ''' <summary>
    ''' Scrapbook sets instr4 to the hit count of the current book, and it bounds the copy loops
    ''' there.
    ''' </summary>
    Public instr4 As String
    Public instr5 As String

    Public instr7 As String

    Private Sorter As FileSorter

    Dim FullPath As String
    Dim FullPathIndex As String
    Dim FullPathText As String
    Dim FullPathMemo As String
    Dim stra As String
    Dim strb As String
    ''' <summary>
    ''' EBnam is the source book being searched, taken from the book names in instr2.
    ''' </summary>
    Dim EBnam As String
    ''' <summary>
    ''' selectfo ends up as the folder of the book being searched; selectfo2 is the scrapbook folder
    ''' that Scrapbook writes into.
    ''' </summary>
    Dim selectfo As String
    Dim selectfo2 As String
    Dim selectfo3 As String
    ''' <summary>
    ''' The listing methods fill foname and finame from index 0, with their counts in nofo and nofi;
    ''' they hold at most 1001 and 20001 entries.
    ''' </summary>
    Dim foname(1000) As String
    Dim finame(20000) As String
    ''' <summary>
    ''' After ListFolderItems2, Button1_Click reads nofi to refuse a target folder that already has
    ''' files.
    ''' </summary>
    Dim nofo As Integer
    Dim nofi As Integer
    Dim ip As Integer
    ''' <summary>
    ''' flag1 = 1 means a new scrapbook (a named subfolder or an empty folder). flag1 = 0 means
    ''' pages are added to an existing one and must be re-sorted by OrderFile2. flag2 = 1 means the
    ''' listed folder has an _Orig.txt.
    ''' </summary>
    Dim flag1 As Integer
    Dim flag2 As Integer
    Dim flag3 As Integer
    Dim Indexnam As String
    Dim Kaisetunam As String
    Dim Memonam As String
    Dim Indexnam1 As String
    Dim Kaisetunam1 As String
    Dim Memonam1 As String
    Dim Orignam As String
    Dim i As Integer
    Dim j As Integer
    Dim jc1 As Integer
    ''' <summary>
    ''' od2 is the _Orig.txt line count from the last listing; od3 and od4 bound the appended lines
    ''' in OrderFile2, and od42 is how many were added.
    ''' </summary>
    Dim od1 As Integer
    Dim od2 As Integer
    Dim od3 As Integer
    Dim od4 As Integer
    Dim od42 As Integer
    Dim inText As String
    Dim strText(1000000) As String
    Dim strocr As String
    Dim keyw2 As String
    Dim pcc As Integer
    ''' <summary>
    ''' pgn is a 1-based list of hit page numbers for the current book, with the count in nohit;
    ''' filefromname and ftype share its index.
    ''' </summary>
    Dim pgn(10000) As Integer
    Dim nohit As Integer
    ''' <summary>
    ''' Running numbers for the files and lines of a new scrapbook; Button1_Click resets both to 0
    ''' on each click.
    ''' </summary>
    Dim ito As Integer
    Dim jto As Integer
    Dim totalp As Integer
    ''' <summary>
    ''' Name of the scrapbook: the prefix before the first underscore of its _Orig.txt, the last
    ''' folder segment, or the TextBox1 text.
    ''' </summary>
    Dim EBname As String
    Dim Foldername As String
    Dim filefromname(1000) As String
    Dim ftype(1000) As String
    ''' <summary>
    ''' Shows the drive tree and hides the result list and its labels until a folder holding a
    ''' scrapbook is listed.
    ''' </summary>
    Private Sub Form19_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Visible = True
        Label4.Visible = True
        Label6.Visible = True
        Label6.Text = ""
        ShowDriveNodes()
        ListBox1.Items.Clear()
        ListBox1.Visible = False
        Label2.Visible = False
        Label5.Visible = False
        Label7.Visible = False
        flag3 = 0
    End Sub
    ''' <summary>
    ''' Adds one root node per logical drive, with the trailing separator trimmed so FullPath joins
    ''' as C:\folder; 0 and 1 are the image and selected-image indices. Selecting the C drive node
    ''' raises AfterSelect, so its subfolders and files load at start.
    ''' </summary>
    Private Sub ShowDriveNodes()
        Dim strDrive As String
        Dim ParentNode As TreeNode
        Dim DriveNames() As String = System.IO.Directory.GetLogicalDrives()
        For Each strDrive In DriveNames
            ParentNode = New TreeNode(strDrive.TrimEnd("\"c, "/"c), 0, 1)
            tvFolders.Nodes.Add(ParentNode)
            If strDrive.Substring(0, 1) = "C" Then
                tvFolders.SelectedNode = ParentNode
                ParentNode.Collapse()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads only one level of child folders; deeper levels are added when each child is selected.
    ''' Any exception, such as an unreadable folder, leaves the node without children, so selecting
    ''' it again retries the load.
    ''' </summary>
    Private Sub AddSubNodes(ByVal ParentNode As TreeNode)
        Try
            Dim SubFolders As New System.IO.DirectoryInfo(ParentNode.FullPath & "\")
            Dim ChildNode As TreeNode
            For Each SubFolder As System.IO.DirectoryInfo In SubFolders.GetDirectories
                ChildNode = New TreeNode(SubFolder.Name, 0, 1)
                ParentNode.Nodes.Add(ChildNode)
            Next SubFolder
        Catch ex As Exception
            'If there is an exception, do nothing. This will allow us to continue to loop. 
        End Try
    End Sub
    ''' <summary>
    ''' Loads children, shows the path, and lists the folder's files unless the path contains one of
    ''' the system folder names. Each InStr returns 0 when its name is absent, so the sum is below 1
    ''' only when none match. Example: C:\Users\x hits Users, so the list is cleared and a message
    ''' says this folder's file list is not shown.
    ''' </summary>
    Private Sub tvFolders_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFolders.AfterSelect
        Dim i As Integer
        Button1.Visible = True
        Label4.Visible = True
        Label6.Visible = True
        TextBox1.Text = ""
        ' GetNodeCount(False) counts direct children only, so a node that already has children
        ' isn't read twice.
        If e.Node.GetNodeCount(False) = 0 Then
            AddSubNodes(e.Node)
        End If
        Label1.Text = "選択フォルダー名：" & e.Node.FullPath
        Label6.Text = e.Node.FullPath
        selectfo = e.Node.FullPath
        i = InStr(selectfo, "Documents and Settings") + InStr(selectfo, "Program Files") + InStr(selectfo, "Windows") + InStr(selectfo, "Recycle.Bin") + InStr(selectfo, "PerfLogs") + InStr(selectfo, "System Volume Information") + InStr(selectfo, "ProgramData") + InStr(selectfo, "Users")
        If i < 1 Then
            ListFolderItems(e.Node.FullPath)
        Else
            ListBox1.Items.Clear()
            MsgBox("このフォルダのファイル一覧は、表示しません。")
        End If
    End Sub
    ''' <summary>
    ''' Lists the folder's files and checks whether it is a scrapbook. For a file whose name
    ''' contains Orig.txt, the book name is the part before the first underscore, and the lines of
    ''' that book's _Orig.txt are counted into od2 with flag2 set to 1. Example: MyBook_Orig.txt in
    ''' D:\S gives EBname MyBook and counts D:\S\MyBook_Orig.txt. Button1_Click uses flag2 to choose
    ''' between a new scrapbook and adding to one, and od2 to know which Orig lines a save appended.
    ''' </summary>
    Private Sub ListFolderItems(ByVal FolderPath As String)
        Dim oDir As New System.IO.DirectoryInfo(FolderPath & "\")
        Dim oFile As System.IO.FileInfo
        Dim oFiet As System.IO.DirectoryInfo
        Dim instrok As String
        Dim hitpos As Integer

        nofo = 0
        nofi = 0
        Label7.Visible = False
        ' Resetting flag2 and od2 here means a folder without _Orig.txt reports no scrapbook, even
        ' if the folder listed before had one.
        flag2 = 0
        od2 = 0
        stra = ""
        For Each oFiet In oDir.GetDirectories
            stra = stra & oFiet.Name & "&"
            foname(nofo) = oFiet.Name
            nofo = nofo + 1
        Next
        strb = ""
        ListBox1.Items.Clear()
        Dim Seltitle As String
        Seltitle = "Orig.txt"
        ' ListFolderItems2 and OrderFile2 later read Foldername as the scrapbook folder.
        Foldername = FolderPath
        For Each oFile In oDir.GetFiles
            strb = strb & oFile.Name & "&"
            finame(nofi) = oFile.Name
            ListBox1.Items.Add(oFile.Name)
            hitpos = InStr(finame(nofi), Seltitle)
            nofi = nofi + 1
            If hitpos > 0 Then
                Dim Ebary() As String
                Dim Ebary2() As String
                Dim j As Integer
                Ebary = Split(oFile.Name, "_")
                Ebary2 = Split(Ebary(0), "\")
                j = UBound(Ebary2)
                EBname = Ebary2(j)
                od2 = 0
                Orignam = Foldername & "\" & EBname & "_Orig.txt"
                If File.Exists(Orignam) Then
                    Dim StreamReader11 As StreamReader = New StreamReader(Orignam, System.Text.Encoding.GetEncoding("Shift-JIS"))
                    ' Only the count matters; the line text is discarded.
                    Do While (StreamReader11.EndOfStream = False)
                        od2 = od2 + 1
                        instrok = StreamReader11.ReadLine()
                    Loop
                    StreamReader11.Close()
                    Label7.Visible = True
                    Label2.Visible = True
                    ListBox1.Visible = True
                    flag2 = 1
                End If
            End If
        Next
        ' With no Orig lines counted, the file list is emptied, so only scrapbook folders show
        ' their files.
        If od2 = 0 Then
            ListBox1.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Re-lists Foldername, the folder from the last ListFolderItems call rather than its argument,
    ''' and leaves the file count in nofi for Button1_Click. When a file name contains Text.txt,
    ''' EBname takes its prefix before the first underscore and Foldername takes the argument.
    ''' </summary>
    Private Sub ListFolderItems2(ByVal FolderPath As String)
        Dim oDir As New System.IO.DirectoryInfo(Foldername & "\")
        Dim oFile As System.IO.FileInfo
        Dim oFiet As System.IO.DirectoryInfo
        Dim hitpos As Integer

        nofo = 0
        nofi = 0
        Label7.Visible = False
        stra = ""
        For Each oFiet In oDir.GetDirectories
            stra = stra & oFiet.Name & "&"
            foname(nofo) = oFiet.Name
            nofo = nofo + 1
        Next
        strb = ""
        ListBox1.Items.Clear()
        Dim Seltitle As String
        Seltitle = "Text.txt"
        Label2.Visible = True
        ListBox1.Visible = True
        For Each oFile In oDir.GetFiles
            strb = strb & oFile.Name & "&"
            finame(nofi) = oFile.Name
            ListBox1.Items.Add(oFile.Name)
            hitpos = InStr(finame(nofi), Seltitle)
            nofi = nofi + 1
            If hitpos > 0 Then
                Dim Ebary() As String
                Dim Ebary2() As String
                Dim j As Integer
                Ebary = Split(oFile.Name, "_")
                Ebary2 = Split(Ebary(0), "\")
                j = UBound(Ebary2)
                EBname = Ebary2(j)
                Foldername = FolderPath
            End If
        Next
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub SplitContainer5_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer5.Panel1.Paint

    End Sub
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub
    ''' <summary>
    ''' Decides where the pages go, parses the keywords and the book list, and for each book finds
    ''' matching pages, maps each to a .jpg or .pdf file and calls Scrapbook. A non-empty TextBox1
    ''' means a new named subfolder. Otherwise the selected folder is used; if it holds no
    ''' _Orig.txt, it must be empty and becomes a new scrapbook named after its last path segment.
    ''' OrderFile2 runs afterward only when adding to an existing scrapbook (flag1 = 0).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim aa(200) As String
        Dim bb(200) As String
        Dim strx As String
        Dim aryx() As String
        Dim nx As Integer
        Dim ix As Integer
        Dim numx As Integer
        Dim ox As Integer
        Dim pano As Integer
        Dim px As Integer
        Dim filNa As String
        Dim kk As String
        Dim aryp() As String
        Dim aryf() As String
        Dim inText As String
        ' ito and jto number the new files and lines across all books of this click, so they
        ' restart at 0 here.
        ito = 0
        jto = 0
        flag1 = 0
        If TextBox1.Text <> "" Then
            flag1 = 1
        Else
            ' flag2 = 0 means the selected folder has no scrapbook yet; a non-empty folder is
            ' refused with a message to pick a blank folder or use an added one.
            If flag2 = 0 Then
                ListFolderItems2(Foldername)
                If nofi <> 0 Then
                    MsgBox("他のファイルが存在しています。空白のフォルダーを選択するか、追加のフォルダーを利用してください ")
                    Exit Sub
                End If
                ' Example: Foldername D:\Clips\Cats splits to a last element Cats, so EBname is
                ' Cats.
                Dim wary() As String
                Dim cp As Integer
                wary = Split(Foldername, "\")
                cp = UBound(wary)
                EBname = wary(cp)
                flag1 = 1
                flag3 = 1
            End If
        End If
        inText = instr1
        ' Half-width and full-width spaces become commas, and a doubled comma collapses to one.
        ' Example: apple, full-width space, pear, space, fig becomes apple,pear,fig, so numx is 3.
        inText = Replace(inText, " ", ",")
        inText = Replace(inText, "　", ",")
        inText = Replace(inText, ",,", ",")
        ' The empty keywords that separators around or in a row leave are dropped.
        aryx = Split(inText, ",").Where(Function(kw) kw <> "").ToArray()
        ' nx is the last keyword index and numx the keyword count; modes 1 and 4 need zyokencount
        ' to reach numx.
        nx = UBound(aryx)
        numx = nx + 1
        ' instr2 alternates folder and book name, so pano is half its length, and the pairs go
        ' into aa and bb from index 1. Example: D:\A,Bk1,D:\B,Bk2 gives pano 2, with aa(1) D:\A
        ' and bb(1) Bk1.
        aryp = Split(instr2, ",")
        pano = CInt(aryp.Length / 2)
        ox = 0
        For ix = 1 To pano
            aa(ix) = aryp(ox)
            ox = ox + 1
            bb(ix) = aryp(ox)
            ox = ox + 1
        Next
        For ix = 1 To pano
            ' Each book has a _Text.txt and a _Memo.txt read in step, one line per page, so line n
            ' of both belongs to page n.
            FullPathText = aa(ix) & "\" & bb(ix) & "_Text.txt"
            FullPathMemo = aa(ix) & "\" & bb(ix) & "_Memo.txt"

            EBnam = bb(ix)
            selectfo = aa(ix)
            Dim StreamReader1 As StreamReader = New StreamReader(FullPathText, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim StreamReader2 As StreamReader = New StreamReader(FullPathMemo, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim instrok As String
            Dim instrok2 As String
            Dim zyokencount As Integer
            Dim qp As Integer
            pcc = 0
            nohit = 0
            ' Modes other than 4 test each page's Text line joined with its Memo line; pcc counts
            ' the lines and so is the page number.
            If instr3 <> 4 Then
                Do While (StreamReader1.EndOfStream = False)
                    instrok = StreamReader1.ReadLine()
                    instrok2 = StreamReader2.ReadLine()
                    pcc = pcc + 1
                    instrok = instrok + instrok2
                    ' The & is removed before matching; the scrapbook lines written below use it
                    ' as a field separator.
                    instrok = Replace(instrok, "&", "")
                    zyokencount = 0
                    ' zyokencount counts how many distinct keywords occur, not how often; InStrRev
                    ' returns 0 when a keyword is absent.
                    For qp = 0 To nx
                        jc1 = InStrRev(instrok, aryx(qp))
                        If jc1 > 0 Then
                            zyokencount = zyokencount + 1
                        End If
                    Next qp
                    ' Mode 1 records a page only when every keyword is present, and mode 2 records
                    ' it when any one is. Example: with 3 keywords and 2 found, mode 2 records the
                    ' page and mode 1 skips it.
                    If zyokencount > 0 Then
                        If instr3 = 1 And zyokencount = numx Then
                            nohit = nohit + 1
                            pgn(nohit) = pcc
                        End If
                        If instr3 = 2 Then
                            nohit = nohit + 1
                            pgn(nohit) = pcc
                        End If
                    End If
                Loop
                StreamReader1.Close()
                StreamReader2.Close()
            End If
            ' Mode 4 reads only the Text file and slides a three-line window over it. When every
            ' keyword is in the window, each of the three lines holding at least one keyword is
            ' recorded by its 1-based number.
            If instr3 = 4 Then
                Dim yaryo() As String
                Dim xp As Integer
                Dim yp As Integer
                Dim zp As Integer
                Dim numz As Integer
                Dim ii As Integer
                Dim jj As Integer
                strx = ""
                instrok = StreamReader1.ReadToEnd
                StreamReader1.Close()
                StreamReader2.Close()
                ' ii + 2 stops at numz - 1, so the final piece after the last line feed is never
                ' part of a window.
                yaryo = Split(instrok, vbLf)
                numz = yaryo.Length - 1
                For ii = 0 To numz - 3
                    zyokencount = 0
                    For zp = 0 To nx
                        instrok = yaryo(ii) & yaryo(ii + 1) & yaryo(ii + 2)
                        jc1 = InStrRev(instrok, aryx(zp))
                        If jc1 > 0 Then
                            zyokencount = zyokencount + 1
                        End If
                    Next zp
                    If zyokencount = numx Then
                        For xp = 0 To nx
                            jc1 = InStrRev(yaryo(ii), aryx(xp))
                            If jc1 > 0 Then
                                strx = strx & ii + 1 & ","
                                Exit For
                            End If
                        Next xp
                        For yp = 0 To nx
                            jc1 = InStrRev(yaryo(ii + 1), aryx(yp))
                            If jc1 > 0 Then
                                strx = strx & ii + 2 & ","
                                Exit For
                            End If
                        Next yp
                        For zp = 0 To nx
                            jc1 = InStrRev(yaryo(ii + 2), aryx(zp))
                            If jc1 > 0 Then
                                strx = strx & ii + 3 & ","
                                Exit For
                            End If
                        Next zp
                    End If
                    StreamReader1.Close()
                    StreamReader2.Close()
                Next ii
                ' strx ends with a comma, so its last split element is empty and numz = Length - 2
                ' is the last real index. Later copies of a number are set to 0 and skipped.
                ' Example: 2,3,3,4, gives 2,3,0,4, so pgn gets 2, 3 and 4.
                aryf = Split(strx, ",")
                numz = aryf.Length - 2
                For ii = 0 To numz - 1
                    For jj = ii + 1 To numz
                        If aryf(ii) = aryf(jj) Then
                            aryf(jj) = 0
                        End If
                    Next jj
                Next ii
                For ii = 0 To numz
                    If aryf(ii) <> 0 Then
                        nohit = nohit + 1
                        pgn(nohit) = aryf(ii)
                    End If
                Next ii
            End If
            ' Each hit page maps to Book_n.jpg or Book_n.pdf in the book's folder; when both
            ' exist, the .pdf is kept because it is checked second.
            For px = 1 To nohit
                filNa = aa(ix) & "\" & bb(ix) & "_" & pgn(px) & ".jpg"
                kk = aa(ix) & "\" & bb(ix) & "_" & pgn(px) & ".pdf"
                If File.Exists(filNa) Then
                    filefromname(px) = filNa
                    ftype(px) = "jpg"
                End If
                If File.Exists(kk) Then
                    filefromname(px) = kk
                    ftype(px) = "pdf"
                End If
            Next px
            ' Scrapbook runs once per book and reads the pgn, nohit, ftype, filefromname, EBnam
            ' and selectfo values set above.
            Call Scrapbook()
        Next

        Label2.Visible = True
        Label5.Visible = True
        ListBox1.Visible = True
        ' When OrderFile2 runs here, od2 still holds the Orig line count from before this click.
        If flag1 = 0 Then
            OrderFile2(selectfo2)
        End If
        If flag1 = 0 Then
            od42 = od4 - od2
        End If
        ' Re-listing the scrapbook folder updates od2 to the new Orig line count; Label7 reports
        ' it as pages clipped, and Label5 reports od42 as pages added.
        ListFolderItems(selectfo2)
        If flag1 = 1 Then
            Label5.Text = ""
            Label7.Text = od2 & "ページを切り抜きました。"
        End If
        If flag1 = 0 Then
            Label5.Text = od42 & "ページが追加されています。"
            Label7.Text = od2 & "ページを切り抜きました。"
        End If
    End Sub
    ''' <summary>
    ''' Copies the current book's hit pages into the scrapbook folder selectfo2 under that folder's
    ''' name with new numbers, and writes one _Orig.txt line per copied page naming its source as
    ''' Book_page.ext. It also copies each hit page's line from the source _Index, _Text and _Memo
    ''' files, prefixed with the new number and the book name. If the scrapbook's _Index.txt exists,
    ''' all four files are appended to and pages already named in _Orig.txt are skipped; otherwise
    ''' the files are created fresh.
    ''' </summary>
    Private Sub Scrapbook()
        Dim outstrx As String
        Dim outstr As String
        Dim outstrz As String
        ' A TextBox1 name creates that subfolder under the selected folder; CreateDirectory does
        ' nothing when it already exists.
        If TextBox1.Text <> "" Then
            selectfo2 = Label6.Text & "\" & TextBox1.Text
            System.IO.Directory.CreateDirectory(selectfo2)
            EBname = TextBox1.Text
        Else
            selectfo2 = Label6.Text
        End If
        Dim ibc1 As Integer
        Dim nx As Integer
        Dim ix As Integer
        Dim x As Integer
        Dim p1 As Integer
        Dim psx As String
        Dim newfile As String
        Dim fic As Integer
        ' The source book's path without its list suffix; instr2 keeps the list of books.
        Dim fromnam As String
        Dim wary() As String
        ' The scrapbook files are named after the last segment of selectfo2. Example:
        ' D:\Clips\Cats gives D:\Clips\Cats\Cats_Index.txt.
        wary = Split(selectfo2, "\")
        nx = UBound(wary)
        Indexnam1 = selectfo2 & "\" & wary(nx) & "_Index.txt"
        selectfo3 = selectfo2 & "\" & EBnam
        Orignam = selectfo2 & "\" & wary(nx) & "_Orig.txt"
        Indexnam1 = selectfo2 & "\" & wary(nx) & "_Index.txt"
        Kaisetunam1 = selectfo2 & "\" & wary(nx) & "_Text.txt"
        Memonam1 = selectfo2 & "\" & wary(nx) & "_Memo.txt"
        If File.Exists(Indexnam1) Then
            ix = 1
            outstrz = ""
            instr4 = nohit
            fromnam = selectfo & "\" & EBnam
            Dim StreamReader00 As StreamReader = New StreamReader(Orignam, System.Text.Encoding.GetEncoding("Shift-JIS"))
            ' Joins every Orig line into one string for the duplicate test and counts them; ix
            ' ends as the existing line count, and new files are numbered from ix + 1.
            Do While (StreamReader00.EndOfStream = False)
                outstrz = outstrz & StreamReader00.ReadLine()
                ix = ix + 1
            Loop
            ix = ix - 1
            StreamReader00.Close()
            x = ix
            Dim StreamWriter00 As New StreamWriter(Orignam, True, System.Text.Encoding.GetEncoding("shift_jis"))
            For ij As Integer = 0 To instr4 - 1
                newfile = pgn(ij + 1)
                psx = EBnam & "_" & newfile & "." & ftype(ij + 1)
                ' A page already recorded as Book_page.ext in the Orig text is skipped. Example:
                ' with 3 Orig lines and hits 5 and 7, where Bk_5.jpg is already recorded, only
                ' page 7 is copied, as Cats_4.jpg.
                fic = InStrRev(outstrz, psx)
                If fic <= 0 Then
                    x = x + 1
                    outstr = selectfo2 & "\" & wary(nx) & "_" & x & "." & ftype(ij + 1)
                    File.Copy(filefromname(ij + 1), outstr, True)
                    outstrx = EBnam & "_" & pgn(ij + 1) & "." & ftype(ij + 1)
                    StreamWriter00.WriteLine(outstrx)
                End If
            Next ij
            ' Appends to the scrapbook's Index, Text and Memo, while the source book's three files
            ' are read in step, one line per page.
            Dim StreamWriter1 As New StreamWriter(Indexnam1, True, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim StreamWriter2 As New StreamWriter(Kaisetunam1, True, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim StreamWriter3 As New StreamWriter(Memonam1, True, System.Text.Encoding.GetEncoding("shift_jis"))
            ibc1 = 1

            FullPathIndex = fromnam & "_Index.txt"
            FullPathText = fromnam & "_Text.txt"
            FullPathMemo = fromnam & "_Memo.txt"
            Dim StreamReader1 As StreamReader = New StreamReader(FullPathIndex, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim StreamReader2 As StreamReader = New StreamReader(FullPathText, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim StreamReader3 As StreamReader = New StreamReader(FullPathMemo, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim instrok As String
            Dim instrok2 As String
            Dim instrstartpaga As String
            Dim instrendpaga As String
            Dim QQ As Integer
            ' p1 starts at the existing line count, so appended lines continue the numbering in
            ' step with the files copied above.
            p1 = ix
            ' ibc1 is the 1-based line number in the source files, which is the page number
            ' compared with each hit.
            Do While (StreamReader1.EndOfStream = False)
                instrok = StreamReader1.ReadLine()
                instrok2 = StreamReader2.ReadLine()
                instrendpaga = StreamReader3.ReadLine()
                For qp As Integer = 0 To instr4 - 1
                    newfile = pgn(qp + 1)
                    psx = EBnam & "_" & newfile & "." & ftype(qp + 1)
                    fic = InStrRev(outstrz, psx)
                    If fic <= 0 Then
                        QQ = pgn(qp + 1)
                        If ibc1 = QQ Then
                            p1 = p1 + 1
                            ' Lines take the form number&Book：text; OrderFile2 later keeps
                            ' everything from the first & onward.
                            instrstartpaga = p1 & "&" & EBnam & "：" & instrok
                            StreamWriter1.WriteLine(instrstartpaga)
                            instrstartpaga = p1 & "&" & EBnam & "：" & instrok2
                            StreamWriter2.WriteLine(instrstartpaga)
                            instrstartpaga = p1 & "&" & EBnam & "：" & instrendpaga
                            StreamWriter3.WriteLine(instrstartpaga)
                        End If
                    End If
                Next qp
                ibc1 = ibc1 + 1
            Loop
            StreamReader1.Close()
            StreamReader2.Close()
            StreamReader3.Close()
            StreamWriter1.Close()
            StreamWriter2.Close()
            StreamWriter3.Close()
            StreamWriter00.Close()
            totalp = p1
        Else
            ' New scrapbook: all four files are overwritten, files are numbered from ito + 1 and
            ' lines from jto + 1.
            Orignam = selectfo2 & "\" & wary(nx) & "_Orig.txt"
            Dim StreamWriter4 As New StreamWriter(Orignam, False, System.Text.Encoding.GetEncoding("shift_jis"))
            instr4 = nohit
            fromnam = selectfo & "\" & EBnam
            For ij As Integer = 0 To instr4 - 1
                newfile = pgn(ij + 1)
                ito = ito + 1
                outstr = selectfo2 & "\" & wary(nx) & "_" & ito & "." & ftype(ij + 1)
                File.Copy(filefromname(ij + 1), outstr, True)
                outstrx = EBnam & "_" & pgn(ij + 1) & "." & ftype(ij + 1)
                StreamWriter4.WriteLine(outstrx)
            Next ij
            Indexnam1 = selectfo2 & "\" & wary(nx) & "_Index.txt"
            Kaisetunam1 = selectfo2 & "\" & wary(nx) & "_Text.txt"
            Memonam1 = selectfo2 & "\" & wary(nx) & "_Memo.txt"
            Dim StreamWriter1 As New StreamWriter(Indexnam1, False, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim StreamWriter2 As New StreamWriter(Kaisetunam1, False, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim StreamWriter3 As New StreamWriter(Memonam1, False, System.Text.Encoding.GetEncoding("shift_jis"))
            ibc1 = 1

            FullPathIndex = fromnam & "_Index.txt"
            FullPathText = fromnam & "_Text.txt"
            FullPathMemo = fromnam & "_Memo.txt"
            Dim StreamReader1 As StreamReader = New StreamReader(FullPathIndex, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim StreamReader2 As StreamReader = New StreamReader(FullPathText, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim StreamReader3 As StreamReader = New StreamReader(FullPathMemo, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim instrok As String
            Dim instrok2 As String
            Dim instrstartpaga As String
            Dim instrendpaga As String
            Do While (StreamReader1.EndOfStream = False)
                instrok = StreamReader1.ReadLine()
                instrok2 = StreamReader2.ReadLine()
                instrendpaga = StreamReader3.ReadLine()
                ' Each source line is written once for every hit equal to its number.
                For qp As Integer = 0 To nohit - 1
                    newfile = pgn(qp + 1)
                    If ibc1 = newfile Then
                        jto = jto + 1
                        instrstartpaga = jto & "&" & EBnam & "：" & instrok
                        StreamWriter1.WriteLine(instrstartpaga)
                        instrstartpaga = jto & "&" & EBnam & "：" & instrok2
                        StreamWriter2.WriteLine(instrstartpaga)
                        instrstartpaga = jto & "&" & EBnam & "：" & instrendpaga
                        StreamWriter3.WriteLine(instrstartpaga)
                    End If
                Next qp
                ibc1 = ibc1 + 1
            Loop
            StreamReader1.Close()
            StreamReader2.Close()
            StreamReader3.Close()
            StreamWriter1.Close()
            StreamWriter2.Close()
            StreamWriter3.Close()
            StreamWriter4.Close()
        End If
    End Sub
    ''' <summary>
    ''' Re-sorts an existing scrapbook after Scrapbook appended to it: the new _Orig.txt lines are
    ''' moved next to entries of the same book by page number. Then the _Orig, _Index, _Text and
    ''' _Memo files and the page files are rewritten in that order, numbered 1 to od4. foname2s is
    ''' the permutation, where position n holds the original line number of the entry now placed at
    ''' n.
    ''' </summary>
    Private Sub OrderFile2(ByVal FolderPath As String)
        Dim foname0() As String
        Dim foname00() As String
        Dim foname2s(10000) As String
        Dim foname2t(1000) As String
        Dim nihl As Integer
        Dim nihu As Integer
        Dim nihb As Integer
        Dim PITI(10000) As Integer
        Dim OrigLine(10000) As String
        Dim tono As Integer
        Dim tonum1 As Integer
        Dim i As Integer
        Dim k As Integer
        Dim p As Integer
        Dim ss() As String
        Dim s() As String
        Dim t1 As Integer
        Dim t2 As Integer
        Dim tensu As Integer
        Dim ary00() As String
        Dim ary10() As String
        Dim ary20() As String
        Dim ib1 As Integer
        Dim ib2 As Integer
        Dim ib3 As Integer
        Dim oi As Integer
        Dim op As Integer
        Dim instrstartpaga As String
        Dim foname(10000) As String
        Dim kaisetu(10000) As String
        Dim memo(10000) As String
        ' Each Orig line has the form Book_page.ext; foname2t keeps the book and PITI the page.
        ' foname2t(0) is empty, so looking one place before position 1 never matches a book.
        Dim StreamReader11 As StreamReader = New StreamReader(Orignam, System.Text.Encoding.GetEncoding("Shift-JIS"))
        tonum1 = 1
        foname2t(0) = ""
        Do While (StreamReader11.EndOfStream = False)
            OrigLine(tonum1) = StreamReader11.ReadLine()
            ss = Split(OrigLine(tonum1), ".")
            s = Split(ss(0), "_")
            foname2t(tonum1) = s(0)
            ' The page must be the second underscore part before the first period, so a book name
            ' with an underscore or period makes Integer.Parse throw.
            PITI(tonum1) = Integer.Parse(s(1))
            foname2s(tonum1) = tonum1
            tonum1 = tonum1 + 1
        Loop

        tonum1 = tonum1 - 1
        StreamReader11.Close()

        od1 = 1
        od3 = od2 + 1
        od4 = tonum1
        i = 0
        ' Only the lines appended in this save are placed, from od3 = od2 + 1 to od4. od2 still
        ' holds the Orig line count from the last folder listing, taken before the save. foname2s
        ' maps a position to its line in OrigLine. Each new entry goes between two same-book
        ' entries whose pages enclose it, after the last entry of a same-book run with a lower
        ' page, or before the first entry of a run with a higher page. Example: with Orig lines
        ' BookA_3 and BookA_9 and a new BookA_5 (od2 = 2, od4 = 3), the pages at ib2 = 1 give 3 <
        ' 5 < 9, so the order becomes 1,3,2 and BookA_5 is written second.
        For ib1 = od3 To od4
            ' Scans positions 1 to ib1 - 1 of the current order; nihu is the entry at ib2, nihl
            ' the next one and nihb the previous one.
            For ib2 = od1 To ib1 - 1
                nihu = foname2s(ib2)
                nihl = foname2s(ib2 + 1)
                nihb = foname2s(ib2 - 1)
                If foname2t(ib1) = foname2t(nihu) Then
                    If foname2t(nihu) = foname2t(nihl) Then
                        If PITI(ib1) > PITI(nihu) And PITI(ib1) < PITI(nihl) Then
                            ' Shifting positions ib2 + 1 to ib1 - 1 up by one frees ib2 + 1 for
                            ' the new entry.
                            For ib3 = ib1 To ib2 + 2 Step -1
                                foname2s(ib3) = foname2s(ib3 - 1)
                            Next ib3
                            foname2s(ib2 + 1) = ib1
                            Exit For
                        End If
                    End If
                    If foname2t(nihu) <> foname2t(nihl) Then
                        If PITI(ib1) > PITI(nihu) Then
                            ' When the entry is the last line of the file, it stays at the end
                            ' rather than moving after that run.
                            If ib1 = od4 Then
                                Exit For
                            End If
                            For ib3 = ib1 To ib2 + 2 Step -1
                                foname2s(ib3) = foname2s(ib3 - 1)
                            Next ib3
                            foname2s(ib2 + 1) = ib1
                            Exit For
                        End If
                    End If
                    ' At the first entry of a same-book run with a higher page, the new entry is
                    ' placed before it.
                    If foname2t(nihu) <> foname2t(nihb) Then
                        If PITI(ib1) < PITI(nihu) Then
                            For ib3 = ib1 To ib2 + 1 Step -1
                                foname2s(ib3) = foname2s(ib3 - 1)
                            Next ib3
                            foname2s(ib2) = ib1
                        End If
                    End If
                End If
            Next ib2
        Next ib1
        ' Orig is rewritten in the new order, so after the renumbering below its line n names the
        ' source of file n.
        Dim StreamWriter1 As New StreamWriter(Orignam, False, System.Text.Encoding.GetEncoding("shift_jis"))
        For i = 1 To od4
            k = foname2s(i)
            StreamWriter1.WriteLine(OrigLine(k))
        Next i
        StreamWriter1.Close()

        tono = 0


        FullPathIndex = Foldername & "\" & EBname & "_Index.txt"
        FullPathText = Foldername & "\" & EBname & "_Text.txt"
        FullPathMemo = Foldername & "\" & EBname & "_Memo.txt"
        Dim StreamReader1 As StreamReader = New StreamReader(FullPathIndex, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Dim StreamReader2 As StreamReader = New StreamReader(FullPathText, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Dim StreamReader3 As StreamReader = New StreamReader(FullPathMemo, System.Text.Encoding.GetEncoding("Shift-JIS"))
        ' Each scrapbook line's old number, the text before the first &, is dropped and the rest
        ' is kept with its leading &. Example: 7&Bk：text becomes &Bk：text and is written as
        ' 3&Bk：text if it moves to position 3.
        Do While (StreamReader1.EndOfStream = False)
            tono = tono + 1
            foname(tono) = ""
            kaisetu(tono) = ""
            memo(tono) = ""
            ary00 = Split(StreamReader1.ReadLine, "&")
            tensu = UBound(ary00)
            For p = 1 To tensu
                foname(tono) = foname(tono) & "&" & ary00(p)
            Next
            ary10 = Split(StreamReader2.ReadLine, "&")
            t1 = UBound(ary10)
            For p = 1 To t1
                kaisetu(tono) = kaisetu(tono) & "&" & ary10(p)
            Next
            ary20 = Split(StreamReader3.ReadLine, "&")
            t2 = UBound(ary20)
            For p = 1 To t2
                memo(tono) = memo(tono) & "&" & ary20(p)
            Next
        Loop
        StreamReader1.Close()
        StreamReader2.Close()
        StreamReader3.Close()
        Dim StreamWriter2 As New StreamWriter(FullPathIndex, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim StreamWriter3 As New StreamWriter(FullPathText, False, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim StreamWriter4 As New StreamWriter(FullPathMemo, False, System.Text.Encoding.GetEncoding("shift_jis"))
        ' Line oi takes the stored line of original position foname2s(oi).
        For oi = 1 To od4
            ib1 = foname2s(oi)
            instrstartpaga = oi & foname(ib1)
            StreamWriter2.WriteLine(instrstartpaga)
            instrstartpaga = oi & kaisetu(ib1)
            StreamWriter3.WriteLine(instrstartpaga)
            instrstartpaga = oi & memo(ib1)
            StreamWriter4.WriteLine(instrstartpaga)
        Next oi
        StreamWriter2.Close()
        StreamWriter3.Close()
        StreamWriter4.Close()
        ReDim foname0(10000), foname00(10000)

        Dim newfile As String
        Dim mypath As String
        Dim pp1 As String
        Dim nowname As String
        Dim pp2 As String
        Dim pp3 As String
        Dim extnam As String

        ' Each page file is moved first to a temporary tenpofile name and only then to its final
        ' name, so a rename never lands on a file that still has to move. Example: swapping files
        ' 2 and 3 moves Cats_3 to tenpofile_2 and Cats_2 to tenpofile_3 before both get their
        ' final names.
        mypath = "\tenpofile"
        newfile = ""
        Orignam = Foldername & "\" & EBname & "_Orig.txt"
        For op = 1 To od4
            ib1 = foname2s(op)
            ' Page file numbers equal the original Orig line numbers, since Scrapbook numbers each
            ' copied file as it appends its Orig line.
            pp2 = Foldername & "\" & EBname & "_" & ib1 & ".jpg"
            pp3 = Foldername & "\" & EBname & "_" & ib1 & ".pdf"
            If File.Exists(pp2) Then
                newfile = pp2
                ' extnam holds the extension of the file moved; instr3 keeps the search mode. A page
                ' with both a .jpg and a .pdf is taken as the .pdf.
                extnam = "jpg"
            End If
            If File.Exists(pp3) Then
                newfile = pp3
                extnam = "pdf"
            End If
            pp1 = Foldername & mypath & "_" & op & "." & extnam
            nowname = Foldername & "\" & EBname & "_" & op & "." & extnam
            foname0(op) = pp1
            foname00(op) = nowname
            File.Move(newfile, pp1)
        Next op
        For op = 1 To od4
            File.Move(foname0(op), foname00(op))
        Next op

        ' totalp becomes the total page count of the scrapbook.
        totalp = tonum1

    End Sub
    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub
End Class
