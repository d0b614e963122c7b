''' <summary>
''' frmPaymentCheque for collecting the due received cheques (ReceivableCheques), under its own
''' title.
''' </summary>
Public Class frmExecutionReceivableChq
    Inherits frmPaymentCheque

    ''' <summary>
    ''' The base constructor has already run. This applies the resources for this form's own title,
    ''' label, OK button and column header over the base ones.
    ''' </summary>
    Public Sub New()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmExecutionReceivableChq))
        resources.ApplyResources(Me, "$this")
        resources.ApplyResources(Label1, "Label1")
        resources.ApplyResources(btnOk, "btnOk")
        resources.ApplyResources(BeneficiaryName, "BeneficiaryName")
        ' The client, not the payee, is shown and searched for.
        BeneficiaryName.DataPropertyName = "ClientName"
    End Sub

    ''' <summary>
    ''' Reloads the grid from the receivable cheques, either all of them or filtered by the search
    ''' text depending on RBAll, and then selects the first row.
    ''' </summary>
    Protected Overrides Sub FillDG(Optional ByVal b As Boolean = False)
        Try
            dt = objMain.GetChequesReceivableCheque(RBAll.Checked, txtSearchValue.Text.Trim)
            DGVPayCheq.AutoGenerateColumns = False
            bIsForLoad = False
            DGVPayCheq.DataSource = dt
            If DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                DGVPayCheq.CurrentCell = DGVPayCheq.Rows(0).Cells(0)
                DGVPayCheq.Rows(0).Selected = True
            End If
            ' Callers pass True to skip re-ticking. Otherwise each id kept in arrlist is looked
            ' for in the grid, so ticks made before a search survive the reload.
            If b Then Return

            For i As Integer = 0 To arrlist.Count - 1
                Dim idd = arrlist(i)
                For Each row As DataGridViewRow In DGVPayCheq.Rows
                    ' Only the first row with a matching id is ticked. Ids that are no longer in
                    ' the grid are passed over.
                    If row.Cells("id").Value = idd Then
                        Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                        cell.Value = True
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Updates the status of each ticked cheque, refreshes frmM's due totals and clears the kept
    ''' ids. It then reloads the grid.
    ''' </summary>
    Protected Overrides Sub btnOk_Click(sender As Object, e As EventArgs)
        Try
            For Each row As DataGridViewRow In DGVPayCheq.Rows
                Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                If cell.Value = True Then
                    objMain.UpdateChequesReceivableStatus(CInt(row.Cells("id").Value))
                End If
            Next
            frmM.fillChequeWaitNo()
            arrlist.Clear()
            lblCount.Text = ""

            ' arrlist is empty by now, so the reload ticks no rows.
            FillDG()
            Using fr As New frmMessage
                fr.cBackColor = Color.Transparent
                fr.lblMessage.Text = "تم تنفيذ الشيكات بنجاح "
                fr.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
End Class
