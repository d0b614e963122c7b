Imports GemBox.Spreadsheet
''' <summary>
''' Reads names (column A) and numbers (column B) from the first sheet of an Excel file into a grid.
''' frmImportClients and frmImportCostCenter are this form with their own texts and columns.
''' </summary>
Public Class frmImportPayees
    Dim bCancel As Boolean = True

    ''' <summary>
    ''' Shows the form modally. Returns the grid of rows read (columns "Name" and "PayeeID"), or
    ''' Nothing when the form was closed without importing.
    ''' </summary>
    Public Function sStartForm() As DataGridView
        Try
            Me.ShowDialog()
            If bCancel = True Then
                Return Nothing
            End If
            Return DGVSales
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
            Return Nothing
        End Try
    End Function

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        bCancel = False
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Try
            Using dialog As New OpenFileDialog()
                dialog.Title = "Select your Excel file"
                dialog.Filter = "Microsoft Excel|*.xl*"
                If dialog.ShowDialog = DialogResult.OK Then
                    txtFilePath.Text = dialog.FileName
                    DGVSales.Rows.Clear()
                    SpreadsheetInfo.SetLicense("FREE-LIMITED-KEY")
                    Dim ws As ExcelWorksheet = ExcelFile.Load(dialog.FileName).Worksheets(0)
                    ' As in the cheque imports, sheet row 0 is data and reading stops at the first
                    ' row whose first cell is empty. The callers trim both cells as text.
                    For r As Integer = 0 To ws.Rows.Count - 1
                        Dim row As ExcelRow = ws.Rows(r)
                        If IsNothing(row.Cells(0).Value) Then
                            Exit For
                        End If
                        DGVSales.Rows.Add(row.Cells(0).Value.ToString, If(row.Cells(1).Value, "").ToString)
                    Next
                    btnOk.Enabled = DGVSales.Rows.Count > 0
                End If
            End Using
        Catch ex As Exception
            If ex.Message.ToLower.Contains("free version is limited to 150 rows and 5 sheets") Then
                MsgBox(" الحد الأقصى لعدد الأسطر المستورده هو 150")
            Else
                WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
            End If
        End Try
    End Sub
End Class
