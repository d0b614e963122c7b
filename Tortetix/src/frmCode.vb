''' <summary>
''' Displays a code for the user to copy. Callers set sCode before showing the form. Load puts the
''' code in the text box already selected, so Ctrl+C works at once. The Copy button puts the box's
''' current text on the clipboard.
''' </summary>
Public Class frmCode
    ''' <summary>The machine code to show for copying (FrmActivatePay's txtCode).</summary>
    Public sCode As String

    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCode.Text = sCode
        txtCode.SelectAll()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Clipboard.SetText throws on empty text or when the clipboard cannot be opened. The error
        ' is only logged and the form stays open.
        Try
            Clipboard.SetText(txtCode.Text)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
End Class
