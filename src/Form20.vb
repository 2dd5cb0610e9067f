''' <summary>
''' Lists the text, csv and html files in the folder instr2, opens a chosen one, and adds links to
''' an HTML page kept in that folder under a name built from instr1, so both fields must be set
''' before the form loads. Load fills the list and sets the button caption by whether the page
''' exists. Picking a list item sets strlink for the link label, and the add button rewrites the
''' page from its existing links plus the new one, then refills the list.
''' </summary>
Public Class Form20
    Public instr1 As String
    Public instr2 As String
    Private strlink As String
    Private LinkPath As String

    Private Sub Form20_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ListFolderItems2(instr2)
        LinkPath = instr2 & "\" & instr1 & "・外部リンク集.html"
        If System.IO.File.Exists(LinkPath) Then
            Button2.Text = "追加"
        Else
            Button2.Text = "作成"
        End If
    End Sub
    Private Sub ListFolderItems2(ByVal FolderPath As String)
        ' GetFiles throws DirectoryNotFoundException when the folder is missing, so instr2 must
        ' name an existing folder.
        Dim di As New System.IO.DirectoryInfo(FolderPath & "\")

        'ListBoxをクリア
        ListBox1.Items.Clear()
        Dim fi As System.IO.FileInfo
        ' Each test finds its text anywhere in the name, not just as the extension, and the tests
        ' are independent, so a name that matches two tests is added once per test.
        For Each fi In di.GetFiles()
            Dim N4 As Integer
            Dim N1, N2, N3 As Integer
            N4 = InStrRev(fi.Name, "txt")
            If N4 > 0 Then
                N1 = InStrRev(fi.Name, "_Index.txt")
                N2 = InStrRev(fi.Name, "_Text.txt")
                N3 = InStrRev(fi.Name, "_Memo.txt")
                ' So notes.txt is listed but notes_Memo.txt is not.
                If N1 < 1 And N2 < 1 And N3 < 1 Then
                    ListBox1.Items.Add(fi.Name)
                End If
            End If
            N4 = InStrRev(fi.Name, "csv")
            If N4 > 0 Then
                ListBox1.Items.Add(fi.Name)
            End If
            N4 = InStrRev(fi.Name, "html")
            If N4 > 0 Then
                ListBox1.Items.Add(fi.Name)
            End If
        Next fi
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        strlink = instr2 & "\" & ListBox1.Text
        LinkLabel1.Text = ListBox1.Text

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Until a file is chosen in the list there is nothing to open.
        If strlink = "" Then Exit Sub
        ' A file path passed to Process.Start opens in the program associated with its type.
        System.Diagnostics.Process.Start(strlink)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim N1, N2, N3 As Integer
        Dim strHead, strLinks, strBottom As String
        ' Existing links fill slots 1 to N1 and slot 0 stays unused, so up to 2000 links can be
        ' carried over.
        Dim istr(2000) As String
        Dim instr As String

        strHead = "<HTML><HEAD><TITLE>外部リンク集</TITLE>" & vbCrLf
        strHead = strHead & "<style type=text/css></style>" & vbCrLf
        strHead = strHead & "<meta http-equiv=content-type charset=Shift_JIS>" & vbCrLf
        strHead = strHead & "</HEAD>" & vbCrLf
        strHead = strHead & "<body bgColor=#d4d0c8> " & vbCrLf
        strHead = strHead & "<center><font size=4 color=0000ff>外部リンク集</font><br><br><hr width=750><br> " & vbCrLf
        strHead = strHead & "<table border=0  width=750  align=center><tr><td width=250 >" & vbCrLf

        strBottom = "</td></tr></table></center></body></HTML>"

        If System.IO.File.Exists(LinkPath) Then

            Dim rFs As New System.IO.StreamReader(LinkPath, _
                            System.Text.Encoding.GetEncoding("Shift-JIS"))
            strLinks = ""
            N1 = 0

            Do Until rFs.EndOfStream = True
                instr = rFs.ReadLine()
                ' Only lines containing href are kept, and all other markup is rebuilt from
                ' strHead and strBottom. Each link written below ends its own line, so it is found
                ' again on the next add.
                N2 = InStrRev(instr, "href")
                If N2 > 0 Then
                    N1 = N1 + 1
                    istr(N1) = instr
                End If
            Loop
            rFs.Close()

            For N2 = 1 To N1
                ' Every third link closes the row, giving three cells per row. With 4 links, link
                ' 3 ends row one, link 4 opens row two and the new link takes its second cell.
                N3 = N2 Mod 3
                If N3 = 0 Then
                    strLinks = strLinks & istr(N2) & vbCrLf & "</td></tr><tr> <td width=250> " & vbCrLf
                Else
                    strLinks = strLinks & istr(N2) & vbCrLf & "</td><td width=250 >" & vbCrLf
                End If

            Next
            ' Each link gets its own window name. With 4 existing links, the new one targets
            ' dummy5. The address is quoted and the title's markup characters are escaped.
            strLinks = strLinks & "<a href=""" & System.Security.SecurityElement.Escape(TextBox2.Text) & """ target=dummy" & N1 + 1 & ">" & System.Security.SecurityElement.Escape(TextBox1.Text) & "</a><br>"

        Else
            ' A new page starts at dummy0, while an existing page with no href lines leaves N1 at
            ' 0, so its first link gets dummy1.
            strLinks = "<a href=""" & System.Security.SecurityElement.Escape(TextBox2.Text) & """ target=dummy0>" & System.Security.SecurityElement.Escape(TextBox1.Text) & "</a><br>"
        End If

        ' False replaces the whole page. shift_jis and Shift-JIS name the same encoding, which
        ' matches the charset in the meta tag.
        Dim wFs As New System.IO.StreamWriter(LinkPath, False, _
                        System.Text.Encoding.GetEncoding("shift_jis"))
        wFs.WriteLine(strHead)
        wFs.WriteLine(strLinks)
        wFs.WriteLine(strBottom)
        wFs.Close()

        ListFolderItems2(instr2)

        TextBox2.Text = ""
        TextBox1.Text = ""

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
