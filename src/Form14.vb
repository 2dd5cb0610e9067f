''' <summary>
''' Form16_Load creates one and uses none of its members.
''' </summary>
Public Class Form14
    Inherits System.Windows.Forms.Form
End Class
