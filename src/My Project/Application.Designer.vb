Namespace My

    ''' <summary>
    ''' The start: the command line chooses the first window. A window opened from it stays open
    ''' when it closes (AfterAllFormsClose).
    ''' </summary>
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Dim f As Form = StartForm(Me.CommandLineArgs)
            If f Is Nothing Then
                MsgBox("ESBN book <folder> <name> [<keywords> [1|2|4]]" & vbCrLf & "ESBN search | merge | rename | variants" & vbCrLf & "ESBN clip <keywords> <folder,book[,folder,book...]> [1|2|4]")
                End
            End If
            Me.MainForm = f
        End Sub

        ''' <summary>
        ''' The form that the arguments name, set up as its callers set it up; Nothing for any other
        ''' arguments.
        ''' </summary>
        Friend Shared Function StartForm(ByVal args As IList(Of String)) As Form
            Dim mode As String = "1"
            If args.Count = 0 Then Return Nothing
            Select Case args(0)
                Case "book"
                    If args.Count < 3 Then Return Nothing
                    Dim keys As String = ""
                    If args.Count > 3 Then keys = args(3)
                    If args.Count > 4 Then mode = args(4)
                    Dim f2 As New Form2
                    f2.gsInfo = args(1) & "," & args(2) & "," & keys & "," & mode & "," & If(keys = "", 1, 2) & ",0"
                    Return f2
                Case "search"
                    Return New Form11
                Case "merge"
                    Return New Form16
                Case "rename"
                    Return New Form18
                Case "variants"
                    Return New Form21
                Case "clip"
                    If args.Count < 3 Then Return Nothing
                    If args.Count > 3 Then mode = args(3)
                    Dim f19 As New Form19
                    f19.instr1 = args(1)
                    f19.instr2 = args(2)
                    f19.instr3 = mode
                    Return f19
            End Select
            Return Nothing
        End Function
    End Class

End Namespace
