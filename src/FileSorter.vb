''' <summary>
''' The sorter that Form11, Form16, Form18 and Form19 hold a field of. None of them calls a member.
''' </summary>
Public Class FileSorter
End Class
