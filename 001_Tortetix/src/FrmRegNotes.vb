Public Class FrmRegNotes
    Inherits Form
    Public Function StartForm(ByVal sNotes As String, ByVal bEditable As Boolean) As String
        Return sNotes
    End Function
End Class
