Imports UglyToad.PdfPig

''' <summary>
''' Lists the PDFs of a Form11 search that have a page holding the keywords, and opens the chosen
''' one in Form12 beside the text of its pages.
''' </summary>
Public Class Form10
    ''' <summary>
    ''' Set before the form loads, as "11,PDF count,path...,keyword count,keyword...,and|or".
    ''' </summary>
    Public gsInfo As String
    Private keyw2() As String  'キーワード配列
    Private andor As String
    ''' <summary>
    ''' The page texts of each PDF in ListBox1, in the same order.
    ''' </summary>
    Private pdfpages As New List(Of String())

    Private Sub Form10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Spct(), pt() As String
        Dim nopdf, nokey, i, j, ngyo, nx As Integer
        Spct = Split(gsInfo, ",")
        nopdf = CInt(Spct(1))
        nokey = CInt(Spct(nopdf + 2))
        ReDim keyw2(nokey - 1)
        For i = 0 To nokey - 1
            keyw2(i) = Spct(nopdf + 3 + i)
        Next
        andor = Spct(nopdf + 3 + nokey)
        For i = 1 To nopdf
            pt = PdfText(Spct(i + 1))
            If pt IsNot Nothing Then
                ' "and" needs one page holding every keyword; "or" any page holding one.
                For ngyo = 1 To UBound(pt)
                    nx = 0
                    For j = 0 To nokey - 1
                        If InStr(pt(ngyo), keyw2(j)) > 0 Then nx = nx + 1
                    Next
                    If nx = nokey Or (andor = "or" And nx > 0) Then
                        ListBox1.Items.Add(Spct(i + 1))
                        pdfpages.Add(pt)
                        Exit For
                    End If
                Next
            End If
        Next
        If ListBox1.Items.Count = 0 Then
            Label1.Text = "キーワードを含むPDFファイルは見つかりませんでした。"
        Else
            Label1.Text = ListBox1.Items.Count & "件のPDFファイルが見つかりました。"
        End If
    End Sub

    ''' <summary>
    ''' The text of each page, from index 1; Nothing when the file cannot be opened.
    ''' </summary>
    Private Function PdfText(ByVal path As String) As String()
        Dim pt() As String
        Dim i As Integer
        Try
            Using doc As PdfDocument = PdfDocument.Open(path)
                ReDim pt(doc.NumberOfPages)
                For i = 1 To doc.NumberOfPages
                    pt(i) = doc.GetPage(i).Text
                Next
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
        Return pt
    End Function

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim pt() As String
        Dim i As Integer
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        pt = pdfpages(ListBox1.SelectedIndex)
        Dim f12 As New Form12
        For i = 1 To UBound(pt)
            f12.TextText(i) = pt(i)
        Next
        f12.gsInfo = UBound(pt) & "," & ListBox1.Text & "," & Join(keyw2, " ") & "," & andor
        f12.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click '閉じる
        Me.Close()
    End Sub
End Class
