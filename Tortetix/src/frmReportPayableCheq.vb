' Asks for a payee name and opens a cheque report for that client as a tab in the main form's
' TabControl1. The name can be typed or picked through frmClientsSearch. On OK, the shared flag
' bOldFormReceipt chooses between the payable and the receivable query on objMain. When rows come
' back, the query text and the name go to a new report form, which is embedded in a fresh tab that
' replaces an earlier tab of the same title and is then selected.
Imports System.Data.SQLite
Imports System.Windows.Forms

Public Class frmReportPayableCheq

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the name, runs the query, then builds and shows the report tab; each early return
    ''' leaves this dialog open so the user can try again.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Try
            Dim dt As New DataTable
            Dim Query As String

            ' A blank or whitespace-only name stops here, and SelectAll selects the current text
            ' so that typing replaces it.
            If txtPayee.Text.Trim() = String.Empty Then
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "يجب ادخال اسم العميل"
                    frm.ShowDialog()
                End Using
                txtPayee.SelectAll()
                Return
            End If

            ' bOldFormReceipt is shared state set elsewhere; True runs the payable-cheque lookup
            ' and False the receivable one.
            If bOldFormReceipt Then
                ' Query is passed along with the trimmed name and is afterwards assigned to sSql
                ' on the report form.
                dt = objMain.GetChequesbyClient(txtPayee.Text.Trim(), Query)
                ' An empty result shows a notice and returns before any tab is touched, so an
                ' existing report tab is kept.
                If dt.Rows.Count = 0 Then
                    Using frm As New frmMessage
                        frm.cBackColor = Color.Transparent
                        frm.lblMessage.Text = "  لا يوجد نتائج للعرض"
                        frm.ShowDialog()
                    End Using
                    Exit Sub
                End If


                ' Removes only the first tab whose caption matches the resource title, so running
                ' the report again replaces its tab instead of adding a duplicate; Exit For ends
                ' the loop right after the removal, before any shifted index is read.
                For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                    If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("ReportPayableCheqTable") Then
                        frmM.TabControl1.TabPages.RemoveAt(i)
                        Exit For
                    End If
                Next

                _frmReportPayableCheqTable = New frmReportPayableCheqTable
                payReport = True
                _frmReportPayableCheqTable.sSql = Query
                _frmReportPayableCheqTable.sPayeeName = txtPayee.Text.Trim

                Me.Close()
                Me.Hide()

                ' A form must have TopLevel set to False before it can be added to another
                ' control's Controls collection, because WinForms rejects a top-level form there.
                _frmReportPayableCheqTable.TopLevel = False
                frmM.TabControl1.Show()
                ' Both branches add the page at the end, so index Count - 1 addresses the new
                ' page; for example, with 3 tabs open, the report lands at index 3.
                If frmM.TabControl1.TabPages.Count = 0 Then
                    frmM.TabControl1.TabPages.Add(ResCheque.GetString("ReportPayableCheqTable"))
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ReportPayableCheqTable")
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmReportPayableCheqTable)
                Else
                    frmM.TabControl1.TabPages.Add(ResCheque.GetString("ReportPayableCheqTable"))
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ReportPayableCheqTable")
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmReportPayableCheqTable)
                End If


                ' Fill makes the embedded form resize with its tab page, and selecting the last
                ' index brings the new tab to the front.
                _frmReportPayableCheqTable.Dock = DockStyle.Fill
                _frmReportPayableCheqTable.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                dt = objMain.GetReceivableChequesbyClient(txtPayee.Text.Trim(), Query)
                If dt.Rows.Count = 0 Then
                    Using frm As New frmMessage
                        frm.cBackColor = Color.Transparent
                        frm.lblMessage.Text = "  لا يوجد نتائج للعرض"
                        frm.ShowDialog()
                    End Using
                    Exit Sub
                End If


                ' The receivable report uses the same tab title, so this also replaces a tab left
                ' by the payable report, and the reverse.
                For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                    If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("ReportPayableCheqTable") Then
                        frmM.TabControl1.TabPages.RemoveAt(i)
                        Exit For
                    End If
                Next

                _frmReportReceivableCheqTable = New frmReportReceivableCheqTable
                payReport = True
                _frmReportReceivableCheqTable.sSql = Query
                _frmReportReceivableCheqTable.sPayeeName = txtPayee.Text.Trim

                Me.Close()
                Me.Hide()
                _frmReportReceivableCheqTable.TopLevel = False
                frmM.TabControl1.Show()
                If frmM.TabControl1.TabPages.Count = 0 Then
                    frmM.TabControl1.TabPages.Add(ResCheque.GetString("ReportPayableCheqTable"))
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ReportPayableCheqTable")
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmReportReceivableCheqTable)
                Else
                    frmM.TabControl1.TabPages.Add(ResCheque.GetString("ReportPayableCheqTable"))
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ReportPayableCheqTable")
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmReportReceivableCheqTable)
                End If


                _frmReportReceivableCheqTable.Dock = DockStyle.Fill
                _frmReportReceivableCheqTable.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If

        Catch ex As Exception
            ' Errors are logged after the failure notice, and the dialog stays open.
            WriteToLog(DateTime.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Selects any preset payee text when the dialog loads.
    ''' </summary>
    Private Sub frmSpecificTaxDeclSearch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            txtPayee.SelectAll()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnBeneficiaryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeneficiaryName.Click
        Search2()
    End Sub

    ''' <summary>
    ''' PayeeName is passed to StartForm, and only a non-empty value replaces txtPayee; otherwise
    ''' the typed text stays.
    ''' </summary>
    Private Sub Search2()
        Using frmSearchClients As New frmClientsSearch
            Dim PayeeName = ""
            Dim iID As Double = frmSearchClients.StartForm(PayeeName)

            If Not String.IsNullOrEmpty(PayeeName) Then
                txtPayee.Text = PayeeName
            End If
        End Using

    End Sub

End Class
