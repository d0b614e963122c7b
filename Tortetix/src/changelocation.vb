Public Class changelocation

    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Edits the horizontal and vertical shift of the crossing lines. Returns {H, V} after OK, or an
    ''' empty list when cancelled.
    ''' </summary>
    Public Function StartForm(ByVal dispH As Integer, ByVal dispV As Integer) As ArrayList
        Dim dis As New ArrayList
        nudH.Value = dispH
        nudV.Value = dispV
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            dis.Add(CInt(nudH.Value))
            dis.Add(CInt(nudV.Value))
        End If
        Return dis
    End Function
End Class
