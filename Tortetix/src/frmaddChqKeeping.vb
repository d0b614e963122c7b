Public Class frmaddChqKeeping
    Public bnew As Boolean
    ''' <summary>
    ''' True edits a payable cheque status (PayableChqStatus); False a keeping place (ChqKeeping).
    ''' </summary>
    Public bChqStatus As Boolean
    Public id As Integer
    ''' <summary>
    ''' Set only when Save stored the names, so startForm tells the caller to refresh its grids.
    ''' </summary>
    Private bOk As Boolean = False

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adds an entry (bnew) or edits entry id in its three languages; True when it was saved.
    ''' </summary>
    Public Function startForm() As Boolean
        Try
            If Not bnew Then
                Dim dt As DataTable
                If bChqStatus Then
                    dt = objMain.GetPayableChqStatusbyid(id)
                Else
                    dt = objMain.GetChqKeepingbyid(id)
                End If
                If dt.Rows.Count > 0 Then
                    txtArName.Text = dt.Rows(0)("ar_name").ToString
                    txtEnName.Text = dt.Rows(0)("en_name").ToString
                    txtFrName.Text = dt.Rows(0)("fr_name").ToString
                End If
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
        Me.ShowDialog()
        Return bOk
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtArName.Text.Trim = "" Then
                MsgBox("يجب ادخال الاسم")
                txtArName.Select()
                Exit Sub
            End If
            If bChqStatus Then
                If bnew Then
                    objMain.AddPayableChqStatus(txtArName.Text.Trim, txtEnName.Text.Trim, txtFrName.Text.Trim)
                Else
                    objMain.UpdPayableChqStatus(txtArName.Text.Trim, txtEnName.Text.Trim, txtFrName.Text.Trim, id)
                End If
            Else
                If bnew Then
                    objMain.AddChqKeeping(txtArName.Text.Trim, txtEnName.Text.Trim, txtFrName.Text.Trim)
                Else
                    objMain.UpdChqKeeping(txtArName.Text.Trim, txtEnName.Text.Trim, txtFrName.Text.Trim, id)
                End If
            End If
            bOk = True
            Me.Close()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
