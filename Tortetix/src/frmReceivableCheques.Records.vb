' Loads receivable cheque records from the DataTable dt into the form's controls, lays out the
' entry fields to match the fields each bank defines, and handles record navigation and the switch
' between viewing and editing. Navigation keeps the current row index in iCount, and every move
' goes through FillData followed by EnableDisableControl(True), which locks the fields. Choosing a
' bank calls FillBankSettings, which loads the cheque image and the bank's field list into
' dtbankfield and then calls ShowHideRightPanel, so dtbankfield must be set before the layout
' runs. Add and Edit unlock the fields and set BAdd, which decides whether a bank change fetches a
' new cheque number.
Imports System.Data.SQLite
Imports System.IO


Partial Public Class frmReceivableCheques
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Copies row Icount of dt into the controls. Icount must be a valid row index unless dt is
    ''' empty; in that case only the id and counter labels are blanked and nothing else changes.
    ''' Errors are rethrown to the caller.
    ''' </summary>
    Private Sub FillData(ByVal Icount As Integer)
        Try

            If dt.Rows.Count = 0 Then
                lblid.Text = ""
                lblCounter.Text = ""
                Exit Sub
            End If
            ' Resets every control first, so a nullable column that is DBNull below (ChequeNo,
            ' CostCenter, ClientName) leaves its control blank instead of showing the previous
            ' record's value.
            Clear()
            lblid.Text = dt.Rows(Icount).Item("id")
            lblCounter.Text = dt.Rows(Icount).Item("idno")

            cmbBank.ComboBox.SelectedValue = dt.Rows(Icount).Item("bankid")
            ' Both bank id fields take the row's bank. The image and layout are then loaded
            ' explicitly for it, without relying on the combo's change event.
            iBankID = dt.Rows(Icount).Item("bankid")
            iBBankID = dt.Rows(Icount).Item("bankid")
            FillBankSettings(iBankID)
            ' A stored CheqDate of 0 marks a cheque with no date: the box is unchecked and
            ' txtDate1 is shown in place of the date picker txtdate.
            If CInt(dt.Rows(Icount).Item("CheqDate")) = 0 Then
                CkBDate.Checked = False
                txtdate.Visible = False
                txtDate1.Visible = True
                txtDate1.BringToFront()

            Else
                CkBDate.Checked = True

                txtdate.Visible = True
                txtDate1.Visible = False
                txtdate.BringToFront()
                txtdate.Value = objMain.ConvertIntToDate(dt.Rows(Icount).Item("CheqDate"))

            End If

            lblissuedDate.Text = objMain.ConvertIntToDate(dt.Rows(Icount).Item("issuedate"))
            txtPlace.Text = dt.Rows(Icount).Item("Place")
            txtBeneficiaryName.Text = dt.Rows(Icount).Item("BeneficiaryName")
            ' A zero or negative amount is shown as an empty box rather than as 0.
            If CDbl(dt.Rows(Icount).Item("Amount")) > 0 Then
                txtAmount.Text = dt.Rows(Icount).Item("Amount")
            Else
                txtAmount.Text = ""
            End If

            cmbcurrency.SelectedValue = dt.Rows(Icount).Item("currencyid")
            ' The column holds 1 for checked; any other value unchecks the box.
            If (dt.Rows(Icount).Item("CkBUnderline") = 1) Then
                CkBUnderline.Checked = True
            Else
                CkBUnderline.Checked = False
            End If

            txtUnderlinecheck.Text = dt.Rows(Icount).Item("Underlinecheck")
            txtCheckstatement.Text = dt.Rows(Icount).Item("Checkstatement")
            txtsignaturename.Text = dt.Rows(Icount).Item("signaturename")
            txtduedate.Value = objMain.ConvertIntToDate(dt.Rows(Icount).Item("duedate"))

            txtAccountNo.Text = dt.Rows(Icount).Item("AccountNo")

            ' ChequeStatus is used directly as the list position, so its stored values must match
            ' the order of the items in cmbChequeStatus.
            cmbChequeStatus.SelectedIndex = dt.Rows(Icount).Item("ChequeStatus")


            sNotes = ""


            ' The notes text is kept in sNotes. btnNotes turns red when the record has notes and
            ' DarkKhaki when it has none or they are empty.
            If Not IsDBNull(dt.Rows(Icount).Item("Notes")) AndAlso Not String.IsNullOrEmpty(dt.Rows(Icount).Item("Notes")) Then
                sNotes = dt.Rows(Icount).Item("Notes")
                btnNotes.BackColor = Color.Red

            Else
                btnNotes.BackColor = Color.DarkKhaki
            End If
            txtChequeNo.Text = ""
            If Not IsDBNull(dt.Rows(Icount).Item("ChequeNo")) Then
                txtChequeNo.Text = dt.Rows(Icount).Item("ChequeNo")
            End If

            If Not IsDBNull(dt.Rows(Icount).Item("CostCenter")) Then
                ' The stored cost center id is shown as a name, looked up through
                ' GetCostCenterNameByID.
                txtCostCenter.Text = objMain.GetCostCenterNameByID(dt.Rows(Icount).Item("CostCenter"))
            End If

            cmbkeeping.SelectedValue = dt.Rows(Icount).Item("ChqKeeping")

            If Not IsDBNull(dt.Rows(Icount).Item("ClientName")) Then
                txtClientName.Text = dt.Rows(Icount).Item("ClientName")
            End If

            ' Only a Printed value of 1 shows the printed panel and label; DBNull or any other
            ' value hides both.
            If (Not IsDBNull(dt.Rows(Icount).Item("Printed")) AndAlso dt.Rows(Icount).Item("Printed") = 1) Then
                PanelPrinted.Visible = True
                lblPrinted.Visible = True
            Else
                lblPrinted.Visible = False
                PanelPrinted.Visible = False
            End If
            PanelBook.Visible = False
            Dim dtc As New DataTable
            dtc = objMain.GetReceivableBook(0)
            ' The book label appears only when GetReceivableBook(0) returns more than one row and
            ' the record has a NotebookNo. Its text is the resource string followed by the name in
            ' the first row returned for that notebook.
            If dtc.Rows.Count > 1 Then
                If Not IsDBNull(dt.Rows(Icount).Item("NotebookNo")) Then
                    PanelBook.Visible = True
                    lblBook.Text = ResCheque.GetString("lblBook") & "  " & objMain.GetReceivableBook(dt.Rows(Icount).Item("NotebookNo")).Rows(0).Item("name")

                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' True makes the fields read-only or disabled, and False opens them for input; navigation
    ''' passes True, while Add and Edit pass False. Text boxes use ReadOnly while pickers, combos
    ''' and check boxes use Enabled, which is why half the lines invert the value.
    ''' </summary>
    Private Sub EnableDisableControl(ByVal bEnable As Boolean)

        txtAmount.ReadOnly = bEnable
        txtBeneficiaryName.ReadOnly = bEnable
        txtdate.Enabled = Not bEnable
        txtDate1.Enabled = Not bEnable
        txtChequeNo.Enabled = Not bEnable
        cmbcurrency.Enabled = Not bEnable
        cmbBank.Enabled = Not bEnable
        cmbChequeStatus.Enabled = Not bEnable

        txtPlace.ReadOnly = bEnable
        txtCheckstatement.ReadOnly = bEnable
        CkBUnderline.Enabled = Not bEnable
        CkBDate.Enabled = Not bEnable
        txtUnderlinecheck.Enabled = Not bEnable
        txtsignaturename.Enabled = Not bEnable
        txtAccountNo.ReadOnly = bEnable
        txtduedate.Enabled = Not bEnable
        txtClientName.ReadOnly = bEnable

        cmbkeeping.Enabled = Not bEnable

    End Sub
    ''' <summary>
    ''' Resets the entry fields to blank values or today's date. With bCurr True (the default), the
    ''' currency is set to the first currency returned for CountryValue; Add passes False so the
    ''' currency already chosen stays. The cross-line text is kept when bDontEmptyChqCrossReceivable
    ''' is set.
    ''' </summary>
    Private Sub Clear(Optional ByVal bCurr As Boolean = True)
        Try
            Dim dt1 As New DataTable
            dt1 = objTools.GetcurrencybyCountry(CountryValue)
            If (dt1.Rows.Count > 0) Then
                If bCurr Then
                    cmbcurrency.SelectedValue = dt1.Rows(0).Item("id")
                End If
            End If

            CkBDate.Checked = True
            txtdate.Value = Now.Date
            txtPlace.Text = ""
            txtBeneficiaryName.Text = ""
            txtAmount.Text = ""
            txtCheckstatement.Text = ""
            txtsignaturename.Text = ""
            ' Under Mono the box keeps its item selected when its text is emptied, and picking
            ' that item again would then change nothing.
            txtsignaturename.SelectedIndex = -1
            lblid.Text = ""
            lblCounter.Text = ""
            txtduedate.Value = Now.Date
            txtAccountNo.Text = ""
            txtChequeNo.Text = ""
            ' The issue date label is filled with today's date formatted as dd/MM/yyyy, which
            ' FillData later replaces with the stored issue date.
            lblissuedDate.Text = Now.Date.ToString("dd/MM/yyyy")
            sNotes = ""
            txtSpotting2.Text = ""
            cmbChequeStatus.SelectedIndex = 0
            cmbkeeping.SelectedIndex = 0
            txtClientName.Text = ""
            txtCostCenter.Text = ""
            ' Tag is reset to 0 together with the displayed cost center name.
            txtCostCenter.Tag = 0
            lblPrinted.Visible = False
            If Not bDontEmptyChqCrossReceivable Then
                txtUnderlinecheck.Text = ""
            End If
        Catch ex As Exception

            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Empties the second set of text boxes, whose visibility follows the bank's field list, so
    ''' values laid out for the previous bank do not stay on screen.
    ''' </summary>
    Private Sub ClearLabel()
        Try
            txtBeneficiaryName2.Text = ""
            txtdate2.Text = ""
            txtPlace2.Text = ""
            txtCurrency2.Text = ""
            txtCheckstatement2.Text = ""
            txtsignaturename2.Text = ""
            txtduedate2.Text = ""
            txtAccountNo2.Text = ""
            txtUnderlinecheck2.Text = ""
            txtFullamount2.Text = ""
            txtCorrectamount2.Text = ""
            txtFractionalamount2.Text = ""
            txtSpotting2.Text = ""


        Catch ex As Exception

            Throw
        End Try

    End Sub

    ''' <summary>
    ''' With iID above 0, the last tab page is removed and one of three table forms is refreshed,
    ''' chosen first by payReport and then by bOldFormReceipt. The form closes in every case.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        If iID > 0 Then
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.TabPages.Count - 1)
            If payReport Then


                If bOldFormReceipt Then
                    _frmReportPayCheqTable.RefreshDGV()
                Else
                    _frmReportReceivableCheqTable.RefreshDGV()

                End If
            Else

                _frmReceivableCheqTable.RefreshDGV()
            End If
        Else
            ' Otherwise the selected tab is removed and the last remaining tab is selected; with
            ' three pages left, index 2 is selected. When no pages remain, the tab control is
            ' hidden.
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()
            If frmM.TabControl1.TabPages.Count > 0 Then
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                frmM.TabControl1.Hide()
            End If


        End If


        Me.Close()
    End Sub

    Private Sub cmbBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBank.SelectedIndexChanged
        Try
            ' A negative or empty bank selection is ignored.
            If cmbBank.ComboBox.SelectedValue < 0 Or IsNothing(cmbBank.ComboBox.SelectedValue) Then Return
            ' A bank change fetches the next cheque number for that bank and iNotebook only in add
            ' mode; while editing, the stored number is kept.
            If BAdd Then
                txtChequeNo.Text = objMain.GetNextReceivableChequeNo(cmbBank.ComboBox.SelectedValue, iNotebook)
            End If
            iBBankID = cmbBank.ComboBox.SelectedValue
            txtCurrency2.Visible = False
            ClearLabel()
            FillBankSettings(cmbBank.ComboBox.SelectedValue)
            ' When the bank has no field definitions, setAllFields and the overlay set-up are
            ' skipped, leaving the boxes that ClearLabel blanked.
            If dtbankfield.Rows.Count = 0 Then Exit Sub

            setAllFields()
            ' Each of these four fields is set up from its first matching dtbankfield row through
            ' SetFieldPrperties, and its overlay box is shown. A bank without that field gets the
            ' box hidden.
            Dim f1() As DataRow = dtbankfield.Select("Fieldname='txtCorrectamount'")
            If f1.Length > 0 Then
                SetFieldPrperties(f1(0), "")
                txtCorrectamount2.Visible = True
            Else
                txtCorrectamount2.Visible = False
            End If
            Dim f2() As DataRow = dtbankfield.Select("Fieldname='txtFractionalamount'")


            If f2.Length > 0 Then
                SetFieldPrperties(f2(0), "")
                txtFractionalamount2.Visible = True
            Else
                txtFractionalamount2.Visible = False
            End If


            Dim f3() As DataRow = dtbankfield.Select("Fieldname='txtFullamount'")
            If f3.Length > 0 Then
                SetFieldPrperties(f3(0), "")
                txtFullamount2.Visible = True
            Else
                txtFullamount2.Visible = False
            End If


            Dim f4() As DataRow = dtbankfield.Select("Fieldname='txtSpotting'")
            If f4.Length > 0 Then
                SetFieldPrperties(f4(0), "")
                txtSpotting2.Visible = True
            Else
                txtSpotting2.Visible = False
            End If

        Catch ex As Exception
            ' Failures are written to the log and not rethrown, so a failed bank change leaves the
            ' form open.
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Expects Getchequeimage to return at least one row holding the image bytes, width and height
    ''' for the bank; the row access throws otherwise, and the error goes to the caller.
    ''' </summary>
    Private Sub FillBankSettings(ByVal iBankID As Integer)

        Try
            dt1 = New DataTable
            dt1 = objTools.Getchequeimage(iBankID)
            Dim m_Stream As New MemoryStream(CType(dt1.Rows(0).Item("image"), Byte()))
            Dim oldImage As Image = PBCheque.Image
            Dim oldCheque As Image = chequeiamge
            PBCheque.Image = Image.FromStream(m_Stream)
            ' The stream is rewound and decoded a second time, so PBCheque and chequeiamge each
            ' hold a separate Image object and disposing one cannot affect the other.
            m_Stream.Position = 0
            chequeiamge = Image.FromStream(m_Stream)
            ' The previous images are disposed only after the new ones are in place. oldCheque is
            ' skipped when it is the same object as oldImage, so nothing is disposed twice.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            If oldCheque IsNot Nothing AndAlso oldCheque IsNot oldImage Then oldCheque.Dispose()
            ' The stored size is divided by 10 before conversion, so a stored width of 175 is
            ' passed to CentimeterToPixel as 17.5.
            PBCheque.Width = CentimeterToPixel(dt1.Rows(0).Item("width") / 10)
            PBCheque.Height = CentimeterToPixel(dt1.Rows(0).Item("height") / 10)
            ' dtbankfield must be loaded here before ShowHideRightPanel runs below, since that
            ' method reads it.
            dtbankfield = objTools.Getbankrecfield(iBankID)

            ' Centers Panel2 inside PanelCheck. A 900 pixel wide panel and a 600 pixel wide cheque
            ' give Xpos (900/2) − (600/2) = 150.
            Xpos = (PanelCheck.Width / 2) - (PBCheque.Width / 2)
            ypos = (PanelCheck.Height / 2) - (PBCheque.Height / 2)
            Panel2.Size = PBCheque.Size
            Panel2.Location = New Point(Xpos, ypos)
            PBCheque.Location = New Point(0, 0)
            ShowHideRightPanel()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Stacks the entry rows from top to bottom using a running Y value m: each visible row is
    ''' placed at m, then m moves past the row's height plus a 13 pixel gap. Optional rows missing
    ''' from dtbankfield are hidden and do not advance m, so later rows move up. Beneficiary,
    ''' client, amount, currency, cross line, cost center and keeping are placed in every case.
    ''' </summary>
    Private Sub ShowHideRightPanel()

        Try
            ' DataView.Find searches on the sort key, so the lookups below by field name need this
            ' sort on Fieldname.
            dtbankfield.DefaultView.Sort = "Fieldname ASC"
            Dim m As Integer
            Dim newPoint As Point
            ' Starts below the date picker: for a picker at Y 40 with height 20, m is 40 + 20 + 13
            ' = 73.
            m = txtdate.Location.Y + txtdate.Size.Height + 13

            If dtbankfield.DefaultView.Find("txtPlace") = -1 Then
                txtPlace.Visible = False
                txtPlace2.Visible = False
                lblPlace.Visible = False
            Else
                txtPlace.Visible = True

                lblPlace.Visible = True
                txtPlace2.Visible = True
                ' The place box itself is not moved; the next row starts below wherever it already
                ' sits.
                m = txtPlace.Location.Y + txtPlace.Size.Height + 13
            End If

            Dim newPoint2 As Point
            newPoint = Me.txtBeneficiaryName.Location
            newPoint2 = Me.btnBeneficiaryName.Location
            newPoint.Y = m
            Me.txtBeneficiaryName.Location = newPoint

            newPoint = Me.lblBeneficiaryName.Location
            ' Labels and buttons get small offsets from m so they line up with the box beside
            ' them.
            newPoint.Y = m + 8
            newPoint2.Y = m + 2
            Me.lblBeneficiaryName.Location = newPoint
            Me.btnBeneficiaryName.Location = newPoint2
            m = txtBeneficiaryName.Location.Y + txtBeneficiaryName.Size.Height + 13

            newPoint = Me.txtClientName.Location
            newPoint2 = Me.btnClientName.Location
            Dim newPoint3 As Point = Me.btntpcc.Location
            newPoint.Y = m
            Me.txtClientName.Location = newPoint
            newPoint = Me.lblClientName.Location

            newPoint.Y = m + 6
            ' Both buttons sit 4 pixels above the label, which puts them at m plus 2.
            newPoint2.Y = newPoint.Y - 4
            newPoint3.Y = newPoint.Y - 4
            Me.lblClientName.Location = newPoint
            Me.btnClientName.Location = newPoint2
            Me.btntpcc.Location = newPoint3

            m = txtClientName.Location.Y + txtClientName.Size.Height + 13
            newPoint = Me.txtAmount.Location
            newPoint.Y = m

            Me.txtAmount.Location = newPoint

            newPoint = lblAmount.Location
            newPoint.Y = m + 3
            Me.lblAmount.Location = newPoint

            m = txtAmount.Location.Y + txtAmount.Size.Height + 13
            newPoint = cmbcurrency.Location
            newPoint.Y = m

            Me.cmbcurrency.Location = newPoint

            newPoint = lblcurrency.Location
            newPoint.Y = m + 3
            Me.lblcurrency.Location = newPoint

            m = cmbcurrency.Location.Y + cmbcurrency.Size.Height + 13


            ' Check statement, signature name, due date and account number follow the same rule,
            ' and each one that is shown is also moved to m.
            If dtbankfield.DefaultView.Find("txtCheckstatement") = -1 Then
                txtCheckstatement.Visible = False
                lblCheckstatement.Visible = False
                txtCheckstatement2.Visible = False
            Else
                txtCheckstatement.Visible = True
                lblCheckstatement.Visible = True
                txtCheckstatement2.Visible = True
                newPoint = Me.txtCheckstatement.Location
                newPoint.Y = m
                Me.txtCheckstatement.Location = newPoint
                newPoint = Me.lblCheckstatement.Location
                newPoint.Y = m + 3
                Me.lblCheckstatement.Location = newPoint

                m = txtCheckstatement.Location.Y + txtCheckstatement.Size.Height + 13
            End If

            If dtbankfield.DefaultView.Find("txtsignaturename") = -1 Then
                txtsignaturename.Visible = False
                txtsignaturename2.Visible = False
                lblsignaturename.Visible = False
            Else
                txtsignaturename.Visible = True
                lblsignaturename.Visible = True
                txtsignaturename2.Visible = True

                newPoint = Me.txtsignaturename.Location
                newPoint.Y = m
                Me.txtsignaturename.Location = newPoint
                newPoint = Me.lblsignaturename.Location
                newPoint.Y = m + 3
                Me.lblsignaturename.Location = newPoint

                m = txtsignaturename.Location.Y + txtsignaturename.Size.Height + 13
            End If


            If dtbankfield.DefaultView.Find("txtduedate") = -1 Then
                txtduedate.Visible = False
                txtduedate2.Visible = False
                lblduedate.Visible = False
            Else
                txtduedate.Visible = True
                lblduedate.Visible = True
                txtduedate2.Visible = True

                newPoint = Me.txtduedate.Location
                newPoint.Y = m
                Me.txtduedate.Location = newPoint

                newPoint = Me.lblduedate.Location
                newPoint.Y = m + 3
                Me.lblduedate.Location = newPoint

                m = txtduedate.Location.Y + txtduedate.Size.Height + 13
            End If

            If dtbankfield.DefaultView.Find("txtAccountNo") = -1 Then
                txtAccountNo.Visible = False
                txtAccountNo2.Visible = False
                lblAccountNo.Visible = False
            Else
                txtAccountNo.Visible = True
                lblAccountNo.Visible = True
                txtAccountNo2.Visible = True

                newPoint = Me.txtAccountNo.Location
                newPoint.Y = m
                Me.txtAccountNo.Location = newPoint
                newPoint = Me.lblAccountNo.Location
                newPoint.Y = m + 3
                Me.lblAccountNo.Location = newPoint
                m = txtAccountNo.Location.Y + txtAccountNo.Size.Height + 13
            End If


            newPoint = Me.txtUnderlinecheck.Location
            newPoint.Y = m
            Me.txtUnderlinecheck.Location = newPoint


            newPoint = Me.CkBUnderline.Location
            newPoint.Y = m + 8
            Me.CkBUnderline.Location = newPoint


            newPoint2 = Me.lblUnderline.Location
            newPoint2.Y = m + 5
            Me.lblUnderline.Location = newPoint2

            m = txtUnderlinecheck.Location.Y + txtUnderlinecheck.Size.Height + 13
            newPoint = Me.txtCostCenter.Location
            newPoint.Y = m

            Me.txtCostCenter.Location = newPoint

            newPoint = btnCostCenter.Location
            newPoint.Y = m
            Me.btnCostCenter.Location = newPoint


            newPoint2 = Me.lblCostCenter.Location
            newPoint2.Y = m + 5
            Me.lblCostCenter.Location = newPoint2


            m = txtCostCenter.Location.Y + txtCostCenter.Size.Height + 13
            newPoint = Me.cmbkeeping.Location
            newPoint.Y = m

            Me.cmbkeeping.Location = newPoint
            newPoint.Y = m

            newPoint2 = Me.lblkeeping.Location
            newPoint2.Y = m + 5
            Me.lblkeeping.Location = newPoint2
            m = cmbkeeping.Location.Y + cmbkeeping.Size.Height + 13

        Catch ex As Exception
            Throw ex
        End Try


    End Sub


    ''' <summary>
    ''' Re-centers the cheque holder with the same arithmetic as FillBankSettings, so the cheque
    ''' stays in the middle of PanelCheck when the form is resized.
    ''' </summary>
    Private Sub FrmRegistercheks_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        Xpos = (PanelCheck.Width / 2) - (PBCheque.Width / 2)
        ypos = (PanelCheck.Height / 2) - (PBCheque.Height / 2)
        Panel2.Size = PBCheque.Size
        Panel2.Location = New Point(Xpos, ypos)
        PBCheque.Location = New Point(0, 0)

    End Sub

    Private Sub btnlast_Click(sender As Object, e As EventArgs) Handles btnlast.Click
        last1()
    End Sub
    ''' <summary>
    ''' Moves to the last row. On an empty table iCount becomes -1, and FillData only blanks the
    ''' labels.
    ''' </summary>
    Private Sub last1()
        Try
            iCount = dt.Rows.Count - 1

            FillData(iCount)
            EnableDisableControl(True)
        Catch ex As Exception

            Throw ex
        End Try
    End Sub

    Private Sub btnnextrec_Click(sender As Object, e As EventArgs) Handles btnnextrec.Click
        Try
            TabNext()

        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Advances one row. Past the end the increment is undone, so iCount stays on the last row and
    ''' the form is left as it is.
    ''' </summary>
    Private Sub TabNext()
        Try
            iCount += 1

            If iCount < dt.Rows.Count Then
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
            Else

                iCount -= 1

            End If

        Catch ex As Exception

            Throw
        End Try


    End Sub

    Private Sub btnprevious_Click(sender As Object, e As EventArgs) Handles btnprevious.Click
        Try
            Preivous()

        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Steps back one row. Before the first row the decrement is undone, so iCount stays at 0.
    ''' </summary>
    Private Sub Preivous()
        Try

            iCount -= 1

            If iCount >= 0 Then
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
            Else
                iCount += 1
            End If

        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    Private Sub btnfirst_Click(sender As Object, e As EventArgs) Handles btnfirst.Click
        first1()
    End Sub
    ''' <summary>
    ''' With an empty table, FillData(0) returns after blanking the labels, so index 0 does not
    ''' fail.
    ''' </summary>
    Private Sub first1()
        Try
            iCount = 0

            FillData(0)
            EnableDisableControl(True)
        Catch ex As Exception

            Throw ex
        End Try


    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        Add()
    End Sub
    ''' <summary>
    ''' Shows a message and stops when iDateValidUntil is 0 or less, or when bActiveDemo is set and
    ''' getMaxReceivableCheuqeForDemoVersion returns more than 100.
    ''' </summary>
    Private Sub Add()
        If iDateValidUntil <= 0 Then
            MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
            Return
        End If
        If bActiveDemo Then


            If objMain.getMaxReceivableCheuqeForDemoVersion() > 100 Then
                MsgBox("(عدد الشيكات المسموح اضافتها على النسخة التجريبية (100" & vbCrLf & vbCrLf & "      هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة    ")
                Exit Sub
            End If


        End If

        btnNotes.BackColor = Color.DarkKhaki
        BAdd = True
        ' Clear(False) keeps the current currency and bank selection. If the bank combo already
        ' holds a bank, its change event will not fire, so the cheque number is fetched directly
        ' below, and only for a positive bank id.
        Clear(False)
        EnableDisableControl(False)
        ' lblCounter receives the next record number for iNotebook.
        lblCounter.Text = objMain.GetNextReceivableChequesNo(iNotebook)
        EnableToolBar(True, False, False, False, False, False, False, False, False, False, True, False, False)
        cmbBank.Select()
        If cmbBank.ComboBox.SelectedValue > 0 Then
            txtChequeNo.Text = objMain.GetNextReceivableChequeNo(cmbBank.ComboBox.SelectedValue, iNotebook)

        End If
        ' When sPlaceReceivable is set, it prefills the place for the new cheque.
        If Not String.IsNullOrEmpty(sPlaceReceivable) Then
            txtPlace.Text = sPlaceReceivable

        End If

    End Sub

    Private Sub btnupdate_Click(sender As Object, e As EventArgs) Handles btnupdate.Click
        Edit()
    End Sub
    ''' <summary>
    ''' Applies the same iDateValidUntil check as Add. Clearing BAdd keeps the stored cheque number
    ''' if the bank is changed during the edit. Failures are logged and not rethrown.
    ''' </summary>
    Private Sub Edit()
        Try
            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Return
            End If
            BAdd = False
            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, True, False, False)
        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        saverecord()
    End Sub
End Class
