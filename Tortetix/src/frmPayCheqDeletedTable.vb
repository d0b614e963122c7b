''' <summary>
''' frmReceivableCheqDeletedTable for the soft-deleted payment cheques (frmMain sets dt before
''' Show), under its own title: their own screen font, print and restore.
''' </summary>
Public Class frmPayCheqDeletedTable
    Inherits frmReceivableCheqDeletedTable

    ''' <summary>
    ''' The base constructor has already built the grid and controls, so these calls only overlay
    ''' this class's resources for the form title, Label1 and the ClientName column header.
    ''' </summary>
    Public Sub New()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmPayCheqDeletedTable))
        resources.ApplyResources(Me, "$this")
        resources.ApplyResources(Label1, "Label1")
        resources.ApplyResources(ClientName, "ClientName")
        ' A payment cheque names its payee, not a client.
        ClientName.DataPropertyName = "BeneficiaryName"
    End Sub

    ''' <summary>
    ''' Parses the stored screen font as "name;size" or "name,size": "Name, 11pt" gives arr(1) = "
    ''' 11pt", which becomes 11 once "pt" is removed. If that fails, the font converter reads the
    ''' whole string; if that also fails, the dialog opens on its current font. Only the stored
    ''' value is updated, and the open grid's font is not changed by this method.
    ''' </summary>
    Protected Overrides Sub TSBFont_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim dtFont As DataTable = objMain.GetPayCheqTableFont()
            Dim arr() As String
            Dim sfont As String = dtFont.Rows(0)("screenFont")
            If sfont.Contains(";") Then
                arr = sfont.Split(";")
            Else
                arr = sfont.Split(",")
            End If
            Try
                FontDialogScreen.Font = New Font(arr(0), CSng(arr(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    FontDialogScreen.Font = CType(ConvertFont.ConvertFromString(dtFont.Rows(0)("screenFont")), Font)
                Catch
                End Try
            End Try
            If FontDialogScreen.ShowDialog = Windows.Forms.DialogResult.OK Then
                objMain.UpdatePayCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' The printer's own font and title for the payment cheques (bPayable stays False).
    ''' </summary>
    Protected Overrides Sub PrintTable()
        ' The printer receives the same grid object, so row heights are refit and the grid is
        ' redrawn once the printer's dialog closes.
        Try
            Using printer As New frmDeletedPayPrinter
                printer.DGVPayCheq = DGVPayCheq
                printer.sSource = "DeletedPay"
                printer.ShowDialog()
            End Using
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Acts on the row of the first selected cell and does nothing without a selection. After a
    ''' Yes, the cheque is restored by ID, the deleted list is fetched again and rebound, and the
    ''' main form's waiting-cheque count is refreshed.
    ''' </summary>
    Protected Overrides Sub RestoreCheque()
        If DGVPayCheq.SelectedCells.Count > 0 Then
            Dim row As DataGridViewRow = DGVPayCheq.Rows(DGVPayCheq.SelectedCells(0).RowIndex)
            If MessageBox.Show("هل انت متأكد من الغاء حذف الشيك رقم " & row.Cells("ChequeNo").Value, "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                objMain.RestoreCheque(row.Cells("ID").Value)
                dt = objMain.GetChequesDeleted()
                FillDG()
                frmM.fillChequeWaitNo()
            End If
        End If
    End Sub
End Class
