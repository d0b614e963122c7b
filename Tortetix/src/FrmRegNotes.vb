Public Class FrmRegNotes

    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows the notes; they can be changed only when bEditable. Returns the edited notes after OK,
    ''' otherwise the notes as they came.
    ''' </summary>
    Public Function StartForm(ByVal sNotes As String, ByVal bEditable As Boolean) As String
        txtNotes.Text = sNotes
        txtNotes.ReadOnly = Not bEditable
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso bEditable Then
            Return txtNotes.Text
        End If
        Return sNotes
    End Function
End Class
