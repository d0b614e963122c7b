''' <summary>
''' A modal date picker built in the language culture. startForm shows the dialog and returns the
''' first selected day as dd/MM/yyyy. It returns an empty string for any result other than OK.
''' </summary>
Public Class frmCalender

    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>The chosen date as dd/MM/yyyy, or "" when the dialog is cancelled.</summary>
    Public Function startForm() As String
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return MonthCalendar1.SelectionStart.ToString("dd/MM/yyyy")
        End If
        Return ""
    End Function
End Class
