Imports System.IO
Imports System.Text

''' <summary>
''' Saves the pages clipped in Form2 as a clipping book in the folder of TextBox1, named after the
''' folder's last part, as Form19.Scrapbook adds pages: the page files after the pages already in
''' the book, their origins in NAME_Orig.txt, and their Index, Text and Memo lines. The source
''' lists are read in the encoding Form2 read the book with; the clipping book is written in
''' Shift-JIS, as Form19 writes it.
''' </summary>
Public Class Form9
    Public instr1 As String '書籍名
    Public instr2 As String 'フォルダー名\書籍名
    Public instr3 As String 'ファイルの種類
    Public instr4 As String '切り抜き枚数
    Public instr5 As String '切り抜いた頁番号（カンマ区切り）
    Public instr6 As String '切り抜き元の文字コード

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click '保存
        Dim selectfo2, outnam As String
        Dim wary(), pary(), idx(), txt(), mem() As String
        Dim ix, k, qp, pg As Integer
        selectfo2 = TextBox1.Text
        If Not Directory.Exists(selectfo2) Then Directory.CreateDirectory(selectfo2)
        wary = Split(Replace(selectfo2, "/", "\"), "\")
        outnam = selectfo2 & "\" & wary(UBound(wary))
        ' Pages already in the book keep their numbers; the clipped ones follow them.
        ix = 0
        If File.Exists(outnam & "_Orig.txt") Then
            ix = File.ReadAllLines(outnam & "_Orig.txt", Encoding.GetEncoding("Shift-JIS")).Length
        End If
        idx = File.ReadAllLines(instr2 & "_Index.txt", Encoding.GetEncoding(instr6))
        txt = File.ReadAllLines(instr2 & "_Text.txt", Encoding.GetEncoding(instr6))
        mem = File.ReadAllLines(instr2 & "_Memo.txt", Encoding.GetEncoding(instr6))
        Dim sw0 As New StreamWriter(outnam & "_Orig.txt", True, Encoding.GetEncoding("shift_jis"))
        Dim sw1 As New StreamWriter(outnam & "_Index.txt", True, Encoding.GetEncoding("shift_jis"))
        Dim sw2 As New StreamWriter(outnam & "_Text.txt", True, Encoding.GetEncoding("shift_jis"))
        Dim sw3 As New StreamWriter(outnam & "_Memo.txt", True, Encoding.GetEncoding("shift_jis"))
        k = ix
        pary = Split(instr5, ",")
        For qp = 0 To UBound(pary)
            If pary(qp) <> "" Then
                pg = CInt(pary(qp))
                k = k + 1
                File.Copy(instr2 & "_" & pg & "." & instr3, outnam & "_" & k & "." & instr3, True)
                sw0.WriteLine(instr1 & "_" & pg & "." & instr3)
                sw1.WriteLine(k & "&" & instr1 & "：" & idx(pg - 1))
                sw2.WriteLine(k & "&" & instr1 & "：" & txt(pg - 1))
                sw3.WriteLine(k & "&" & instr1 & "：" & mem(pg - 1))
            End If
        Next
        sw0.Close()
        sw1.Close()
        sw2.Close()
        sw3.Close()
        Label2.Visible = True
        Label2.Text = k - ix & "ページを保存しました。"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click '終了
        Me.Close()
    End Sub
End Class
