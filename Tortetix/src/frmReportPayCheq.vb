''' <summary>
''' Asks for a payee and opens frmReportPayCheqTable with the payee's cheques by status. The
''' payment twin of frmReportPayableCheq.
''' </summary>
Public Class frmReportPayCheq

    ''' <summary>
    ''' The culture is set before InitializeComponent so the form's localized resources load in the
    ''' selected language.
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Try
            Dim dt As New DataTable
            Dim Query As String = ""

            ' A blank or whitespace-only payee stops here. SelectAll lets the user type over the
            ' field.
            If txtPayee.Text.Trim() = String.Empty Then
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "يجب ادخال اسم المستفيد"
                    frm.ShowDialog()
                End Using
                txtPayee.SelectAll()
                Return
            End If

            ' Query starts empty and is later handed to the report form as sSql, so that form gets
            ' whatever value Query holds after this call.
            dt = objMain.GetChequesbyPayee(txtPayee.Text.Trim(), Query)
            If dt.Rows.Count = 0 Then
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "  لا يوجد نتائج للعرض"
                    frm.ShowDialog()
                End Using
                Exit Sub
            End If

            ' Only the first tab with this caption is removed. Exit For also keeps the loop from
            ' reading an index that shifted after RemoveAt. This leaves one report tab instead of
            ' piling up duplicates.
            For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("tpcc") Then
                    frmM.TabControl1.TabPages.RemoveAt(i)
                    Exit For
                End If
            Next

            ' The report form's fields and payReport are all set before it is shown.
            _frmReportPayCheqTable = New frmReportPayCheqTable
            payReport = True
            _frmReportPayCheqTable.sSql = Query
            _frmReportPayCheqTable.sPayeeName = txtPayee.Text.Trim

            Me.Close()
            Me.Hide()

            ' A form must be non-top-level before it can be added as a child control of a TabPage;
            ' otherwise Controls.Add throws.
            _frmReportPayCheqTable.TopLevel = False
            frmM.TabControl1.Show()
            frmM.TabControl1.TabPages.Add(ResCheque.GetString("tpcc"))
            ' The new page is always last, so Count - 1 addresses it here and when it is selected
            ' below.
            frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("tpcc")
            frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmReportPayCheqTable)
            _frmReportPayCheqTable.Dock = DockStyle.Fill
            _frmReportPayCheqTable.Show()
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting the text on load lets typing replace any payee already in the box.
    ''' </summary>
    Private Sub frmReportPayCheq_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtPayee.SelectAll()
    End Sub

    ''' <summary>
    ''' txtPayee is overwritten only when sText is non-empty after StartForm returns, so an empty
    ''' result keeps what was typed.
    ''' </summary>
    Private Sub btnBeneficiaryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeneficiaryName.Click
        Using fSearch As New frmPayessSearch
            Dim sText As String = ""
            fSearch.StartForm(sText)
            If Not String.IsNullOrEmpty(sText) Then
                txtPayee.Text = sText
            End If
        End Using
    End Sub

End Class
