''' <summary>
''' Modal prompt for an e-mail address. StartForm shows the dialog and returns the trimmed text
''' after it closes. The button closes the form only when the box is non-empty, while leaving the
''' box only warns on a bad pattern, so a non-matching address can still be returned.
''' </summary>
Public Class frmEmail
    Public Function StartForm() As String
        ' ShowDialog blocks until the form closes, so the return reads the final text; closing
        ' from the title bar returns whatever is there, even empty.
        Me.ShowDialog()
        Return txtManualPath.Text.Trim
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' The text is not trimmed here, so a box of only spaces closes the form and StartForm
            ' returns an empty string.
            If (String.IsNullOrEmpty(txtManualPath.Text)) Then
                MsgBox("يجب ادخال الايميل المعتمد")
            Else
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtManualPath_Leave(sender As Object, e As EventArgs) Handles txtManualPath.Leave
        Try


            Dim emailPattern As String = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"

            If System.Text.RegularExpressions.Regex.IsMatch(txtManualPath.Text.Trim(), emailPattern) Then
            Else
                MsgBox("عنوان البريد الالكتروني غير صحيح يرجى ادخال الايميل المعتمد بالشكل الصحيح ")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtManualPath.Select()
    End Sub
End Class
