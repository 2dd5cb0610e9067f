' Searches and extends a Shift-JIS CSV of variant character groups. Load must run first because it
' sets AfcFolder and AfcFile, which both buttons use, and strAfc is a shared line buffer. Look-up
' collects the other forms from each line that contains the input. Register rewrites the whole
' file, appending the new form to the matching lines or adding it as a new group.
Imports System.IO
Imports System.Text

''' <summary>
''' Looks up and registers variant kanji in afc.csv, in the folder of the setting AfcFolder
''' (C:\ESBN unless set in ESBN.exe.config). Each line is one comma-separated group
''' of variant forms.
''' </summary>
Public Class Form21
    Dim AfcFolder As String
    Dim AfcFile As String
    Dim strAfc As String

    Private Sub Form21_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AfcFolder = My.Settings.AfcFolder
        AfcFile = AfcFolder & "\afc.csv"
        Label1.Visible = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Label1.Visible = True

        ' A missing folder is created and a missing file is reported as having no entries.
        If Directory.Exists(AfcFolder) = True Then
            If File.Exists(AfcFile) = True Then
                Dim N1, N2, N3, N4 As Integer
                Dim rFs As New StreamReader(AfcFile, _
                Encoding.GetEncoding("Shift-JIS"))
                N1 = 0
                Label1.Text = "異字体は　"
                Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular)
                Do Until rFs.EndOfStream = True
                    strAfc = rFs.ReadLine()
                    ' The input only has to occur somewhere in the line, so input B also matches
                    ' the line BB,D, and each matching line adds its fields to the label.
                    N2 = InStrRev(strAfc, TextBox1.Text)
                    If N2 > 0 Then
                        N1 = 1
                        Dim fArray As String() =
                                   Split(strAfc, ",")   '全てのカンマで分割
                        N3 = fArray.Length
                        For N4 = 0 To N3 - 1
                            ' Fields equal to the input are skipped, so for the line A,B,C and
                            ' input B the label gets A and C, each followed by two spaces.
                            If fArray(N4) = TextBox1.Text Then

                            Else
                                Label1.Text = Label1.Text & fArray(N4) & "  "
                            End If
                        Next
                    End If
                Loop
                rFs.Close()
                ' N1 only flags a match here. With no match, the heading is replaced by the
                ' message at 9 point instead of 12.
                If N1 = 0 Then
                    Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular)
                    Label1.Text = "異字体は、登録されていません。"
                End If
            Else
                Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular)
                Label1.Text = "異字体は、登録されていません。"
            End If
        Else
            System.IO.Directory.CreateDirectory(AfcFolder)
            Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular)
            Label1.Text = "異字体は、登録されていません。"
        End If


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim N1, N2, N3 As Integer
        ' Slot 0 stays unused; lstr grows past 3000 lines, with room for the new group.
        Dim lstr(3000) As String
        If File.Exists(AfcFile) = True Then
            Dim rFs As New StreamReader(AfcFile, _
                           Encoding.GetEncoding("Shift-JIS"))
            N1 = 0
            N3 = 0
            Do Until rFs.EndOfStream = True
                strAfc = rFs.ReadLine()
                ' Doubling keeps two free slots ahead of N1. At N1 = 2999 the bound 3000 becomes
                ' 5998, so the group added after the loop always fits.
                If N1 + 2 > UBound(lstr) Then ReDim Preserve lstr(2 * N1)
                N2 = InStrRev(strAfc, TextBox1.Text)
                If N2 > 0 Then
                    N1 = N1 + 1
                    ' Every matching line gets the new form, not just the first. Trailing commas
                    ' are trimmed so no empty field appears: A,B, with new form C becomes A,B,C.
                    strAfc = strAfc.TrimEnd(","c) & "," & TextBox2.Text
                    lstr(N1) = strAfc
                    N3 = 1
                Else
                    N1 = N1 + 1
                    lstr(N1) = strAfc
                End If
            Loop
            rFs.Close()
            ' No line contained the input, so the input and the new form start a new group. An
            ' empty existing file ends up holding just this line.
            If N3 = 0 Then
                N1 = N1 + 1
                lstr(N1) = TextBox1.Text & "," & TextBox2.Text
            End If

            Dim wFs As New System.IO.StreamWriter(AfcFile, _
                           False, Encoding.GetEncoding("shift_jis"))
            For N2 = 1 To N1
                wFs.WriteLine(lstr(N2))
            Next
            wFs.Close()

        Else
            ' AfcFolder is made here too, for a register before any look-up.
            System.IO.Directory.CreateDirectory(AfcFolder)
            Dim wFs As New System.IO.StreamWriter(AfcFile, _
                           False, Encoding.GetEncoding("shift_jis"))
            strAfc = TextBox1.Text & "," & TextBox2.Text
            wFs.WriteLine(strAfc)
            wFs.Close()
        End If

        TextBox1.Text = ""
        TextBox2.Text = ""
        Label1.Text = ""

    End Sub
End Class
