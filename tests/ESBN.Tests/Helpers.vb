<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Books and folders made for a test, and the user's answers to the message boxes a job shows.
''' </summary>
Friend Module Helpers

    ''' <summary>A new empty folder under the temporary folder; no "_" in its path, as the merge window needs.</summary>
    Function NewFolder() As String
        Dim f As String = Path.Combine(Path.GetTempPath(), "esbn" & Guid.NewGuid().ToString("N").Substring(0, 12))
        Directory.CreateDirectory(f)
        Return f
    End Function

    ''' <summary>
    ''' Writes a numbered book: a page file NAME_n.ext for each page and the three lists, one
    ''' "n&amp;field&amp;" line a page ("n&amp;" for an empty one), in the given encoding.
    ''' </summary>
    Sub WriteBook(folder As String, name As String, ext As String, enc As String, index As String(), text As String(), memo As String())
        Dim e As Encoding = Encoding.GetEncoding(enc)
        For i As Integer = 1 To index.Length
            If ext = "jpg" Then
                Using b As New Drawing.Bitmap(8 * i, 4 * name.Length)
                    b.Save(Path.Combine(folder, name & "_" & i & ".jpg"), Drawing.Imaging.ImageFormat.Jpeg)
                End Using
            Else
                File.WriteAllText(Path.Combine(folder, name & "_" & i & "." & ext), "page " & i)
            End If
        Next
        For Each list In {("Index", index), ("Text", text), ("Memo", memo)}
            File.WriteAllLines(Path.Combine(folder, name & "_" & list.Item1 & ".txt"), list.Item2.Select(Function(s, i) (i + 1) & "&" & If(s = "", "", s & "&")), e)
        Next
    End Sub

    Function Lines(file As String, Optional enc As String = "shift_jis") As String()
        Return IO.File.ReadAllLines(file, Encoding.GetEncoding(enc))
    End Function

    ''' <summary>
    ''' Runs the action, answering each message box it shows with the given result; returns how
    ''' many it showed.
    ''' </summary>
    Function Answer(result As DialogResult, action As Action) As Integer
        Dim n As Integer = 0
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.DialogResult = DialogResult.None Then
                                       f.DialogResult = result
                                       n += 1
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return n
    End Function

    ''' <summary>Form2 as the start's book command creates it, shown.</summary>
    Function OpenBook(ParamArray args As String()) As Form2
        Dim f As Form2 = CType(Global.ESBN.My.MyApplication.StartForm({"book"}.Concat(args).ToList()), Form2)
        f.Show()
        Return f
    End Function

    ''' <summary>The open window of the given type that was opened last.</summary>
    Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Selects each folder of the path in turn in the tree, from its root, as a user clicks down to it.</summary>
    Sub SelectFolder(tree As TreeView, folder As String)
        Dim node As TreeNode = tree.Nodes(0)
        tree.SelectedNode = node
        For Each part As String In folder.Trim("/"c).Split("/"c)
            node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
            tree.SelectedNode = node
        Next
    End Sub
End Module
