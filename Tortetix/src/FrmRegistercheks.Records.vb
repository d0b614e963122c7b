' Drives a cheque-register form that browses, adds, edits and saves cheques and previews them over
' a picture of the chosen bank's cheque. Choosing a bank loads that bank's cheque image and field
' list (dtbankfield), then restacks the entry controls so that only the fields the bank uses are
' shown. Browsing moves iCount through the table dt and shows the row in view mode. Add or Edit
' sets BAdd and unlocks the controls; saverecord validates, then inserts when BAdd is True or
' updates the record in lblid otherwise, then reloads dt.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Partial Public Class FrmRegistercheks
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Passing True puts the form in view mode: text boxes become read-only and pickers, combos and
    ''' check boxes are disabled. Passing False unlocks them for Add or Edit. The cost-center box
    ''' and the notes button are not touched here.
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
    End Sub
    ''' <summary>
    ''' Resets the entry controls for a new cheque. Add passes bCurr False, so the currency is left
    ''' as the user had it. The default True selects the first currency that GetcurrencyByCountry
    ''' returns for CountryValue. Nothing changes when that lookup returns no rows.
    ''' </summary>
    Private Sub Clear(Optional ByVal bCurr As Boolean = True)
        Try
            Dim dt As New DataTable
            dt = objTools.GetcurrencybyCountry(CountryValue)
            If dt.Rows.Count > 0 Then
                If bCurr = True Then
                    cmbcurrency.SelectedValue = dt.Rows(0)("id")
                End If
            End If
            ' The date check box is left checked; saverecord stores "0" as the cheque date when it
            ' is unchecked.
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
            lblissuedDate.Text = Now.Date.ToString("dd/MM/yyyy")
            sNotes = ""
            txtSpotting2.Text = ""
            ' Index 0 is the first status in the list, which saverecord stores as the status
            ' index.
            cmbChequeStatus.SelectedIndex = 0
            txtCostCenter.Text = ""
            ' The Tag holds the cost-center id, and saverecord reads it only when the box has
            ' text, so the Tag and the text are reset together.
            txtCostCenter.Tag = 0
            lblPrinted.Visible = False
            ' When bDontEmptyChqCross is set, the crossing text carries over from one new cheque
            ' to the next.
            If bDontEmptyChqCross = False Then
                txtUnderlinecheck.Text = ""
            End If
        Catch ex As Exception
            ' A bare Throw passes the error to the caller with its original stack trace.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Empties the preview boxes (the controls ending in 2) that are drawn over the cheque image,
    ''' so that values from the previous bank's layout do not stay visible.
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

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' A positive iID means the form was opened from a cheque table. Its tab is taken to be the
        ' last one, and that table (report or pay, chosen by payReport) is refreshed so it shows
        ' any changes.
        If iID > 0 Then
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.TabPages.Count - 1)
            If payReport = True Then
                _frmReportPayCheqTable.RefreshDGV()
            Else
                _frmPayCheqTable.RefreshDGV()
            End If

        Else
            ' Otherwise the selected tab is removed and the last remaining tab is selected. With 3
            ' tabs and index 1 closed, 2 remain and index 1 is selected; when none remain, the tab
            ' control is hidden.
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
            ' A negative or empty value means no real bank is selected, for example while the list
            ' is being bound, so no lookup runs.
            If (cmbBank.ComboBox.SelectedValue < 0 Or IsNothing(cmbBank.ComboBox.SelectedValue)) Then
                Return
            End If
            ' A new cheque's number is filled in with the bank's next number for this notebook; an
            ' edit keeps the number the cheque already has.
            If (BAdd = True) Then
                txtChequeNo.Text = objMain.GetNextChequeNo(cmbBank.ComboBox.SelectedValue, iNotebook)
            End If
            iBBankID = cmbBank.ComboBox.SelectedValue
            txtCurrency2.Visible = False
            ClearLabel()
            ' Loads the bank's cheque image, size and field list into dtbankfield, then lays out
            ' the entry panel.
            FillBankSettings(cmbBank.ComboBox.SelectedValue)
            ' Each of the four amount and spotting preview boxes is shown only if the bank's field
            ' list has a row for it, and that row's properties are applied to the box first.
            If (Not dtbankfield.Rows.Count = 0) Then
                setAllFields()
                Dim dr = dtbankfield.Select("Fieldname='txtCorrectamount'")
                If dr.Length > 0 Then
                    Dim strsql As String = ""
                    SetFieldPrperties(dr(0), strsql)
                    txtCorrectamount2.Visible = True
                Else
                    txtCorrectamount2.Visible = False
                End If
                Dim dr1 = dtbankfield.Select("Fieldname='txtFractionalamount'")
                If dr1.Length > 0 Then
                    Dim strsql As String = ""
                    SetFieldPrperties(dr1(0), strsql)
                    txtFractionalamount2.Visible = True
                Else
                    txtFractionalamount2.Visible = False
                End If
                Dim dr2 = dtbankfield.Select("Fieldname='txtFullamount'")
                If dr2.Length > 0 Then
                    Dim strsql As String = ""
                    SetFieldPrperties(dr2(0), strsql)
                    txtFullamount2.Visible = True
                Else
                    txtFullamount2.Visible = False
                End If
                Dim dr3 = dtbankfield.Select("Fieldname='txtSpotting'")
                If dr3.Length > 0 Then
                    Dim strsql As String = ""
                    SetFieldPrperties(dr3(0), strsql)
                    txtSpotting2.Visible = True
                Else
                    txtSpotting2.Visible = False
                End If
            End If
        Catch ex As Exception
            ' Errors are written to the log and not shown, so a failed bank switch leaves the form
            ' as it was when the error hit.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace + vbCrLf + "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Only the first row of the bank's image table is read: the image bytes, plus a width and
    ''' height that are each divided by 10 before conversion to pixels, so a stored 180 becomes 18
    ''' cm.
    ''' </summary>
    Private Sub FillBankSettings(ByVal iBankID As Integer)
        Try
            dt1 = New DataTable
            dt1 = objTools.Getchequeimage(iBankID)

            ' Image.FromStream needs its stream for as long as the image lives, so the stream is
            ' not closed here.
            Dim stream As New MemoryStream(CType(dt1.Rows(0)("image"), Byte()))
            Dim oldImage As Image = PBCheque.Image
            Dim oldCheque As Image = chequeiamge
            ' Two separate images are decoded from the same bytes, rewinding the stream in
            ' between, so the picture box and chequeiamge never share one object.
            PBCheque.Image = Image.FromStream(stream)
            stream.Position = 0
            chequeiamge = Image.FromStream(stream)
            ' The old images are disposed only after their replacements are in place. The identity
            ' check stops one object from being disposed twice when both fields held the same
            ' image.
            If oldImage IsNot Nothing Then oldImage.Dispose()
            If oldCheque IsNot Nothing AndAlso oldCheque IsNot oldImage Then oldCheque.Dispose()

            PBCheque.Width = CentimeterToPixel(dt1.Rows(0)("width") / 10)
            PBCheque.Height = CentimeterToPixel(dt1.Rows(0)("height") / 10)

            dtbankfield = objTools.Getbankrecfield(iBankID)
            ' Centres the cheque in PanelCheck. With a panel 1000 wide and a cheque 800 wide, Xpos
            ' is 1000/2 - 800/2 = 100. Panel2 takes the cheque's size at that point, and the
            ' picture sits at its top-left.
            Xpos = PanelCheck.Width / 2 - PBCheque.Width / 2
            ypos = PanelCheck.Height / 2 - PBCheque.Height / 2
            Panel2.Size = PBCheque.Size
            Panel2.Location = New Point(Xpos, ypos)
            PBCheque.Location = New Point(0, 0)

            ShowHideRightPanel()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Stacks the entry controls from top to bottom under the date picker, leaving a 16-pixel gap
    ''' after each one. A field the bank does not use is hidden and takes no space, so the fields
    ''' below it move up.
    ''' </summary>
    Private Sub ShowHideRightPanel()
        Try
            ' DataView.Find searches the Sort column, so sorting by Fieldname lets each Find below
            ' return -1 exactly when the bank has no row for that field.
            dtbankfield.DefaultView.Sort = "Fieldname ASC"
            ' If the date box is at Y 40 and 20 high, the next control starts at 40 + 20 + 16 =
            ' 76.
            Dim iNextTop As Integer = txtdate.Location.Y + txtdate.Size.Height + 16
            Dim borinat As Point, posBtnBeneficiaryName As Point, posBtnChooseBeneficiary As Point

            If dtbankfield.DefaultView.Find("txtPlace") = -1 Then
                txtPlace.Visible = False
                txtPlace2.Visible = False
                lblPlace.Visible = False
            Else
                txtPlace.Visible = True
                lblPlace.Visible = True
                txtPlace2.Visible = True
                iNextTop = txtPlace.Location.Y + txtPlace.Size.Height + 16

            End If

            ' Only the Y of each control changes; the X values from the designer are kept.
            borinat = txtBeneficiaryName.Location
            posBtnBeneficiaryName = btnBeneficiaryName.Location
            posBtnChooseBeneficiary = btntpcc.Location
            borinat.Y = iNextTop
            txtBeneficiaryName.Location = borinat
            borinat = lblBeneficiaryName.Location
            ' The beneficiary label sits 12 below the box top. Its two buttons are placed relative
            ' to that label: one 18 above it and one 9 below it.
            borinat.Y = iNextTop + 12
            posBtnBeneficiaryName.Y = borinat.Y - 18
            posBtnChooseBeneficiary.Y = borinat.Y + 9
            lblBeneficiaryName.Location = borinat
            btnBeneficiaryName.Location = posBtnBeneficiaryName
            btntpcc.Location = posBtnChooseBeneficiary

            ' Beneficiary, amount and currency are always shown and positioned, whatever the
            ' bank's field list holds.
            iNextTop = txtBeneficiaryName.Location.Y + txtBeneficiaryName.Size.Height + 16
            borinat = txtAmount.Location
            borinat.Y = iNextTop
            txtAmount.Location = borinat
            borinat = lblAmount.Location
            ' Labels are set 3 pixels below their box tops.
            borinat.Y = iNextTop + 3
            lblAmount.Location = borinat


            iNextTop = txtAmount.Location.Y + txtAmount.Size.Height + 16
            borinat = cmbcurrency.Location
            borinat.Y = iNextTop
            cmbcurrency.Location = borinat
            borinat = lblcurrency.Location
            borinat.Y = iNextTop + 3
            lblcurrency.Location = borinat

            iNextTop = cmbcurrency.Location.Y + cmbcurrency.Size.Height + 16
            ' The statement, signature, due-date and account fields are each shown and stacked
            ' only when the bank lists them; when one is hidden, iNextTop stays as it was.
            If dtbankfield.DefaultView.Find("txtCheckstatement") = -1 Then
                txtCheckstatement.Visible = False
                lblCheckstatement.Visible = False
                txtCheckstatement2.Visible = False
            Else
                txtCheckstatement.Visible = True
                lblCheckstatement.Visible = True
                txtCheckstatement2.Visible = True
                borinat = txtCheckstatement.Location
                borinat.Y = iNextTop
                txtCheckstatement.Location = borinat
                borinat = lblCheckstatement.Location
                borinat.Y = iNextTop + 3
                lblCheckstatement.Location = borinat
                iNextTop = txtCheckstatement.Location.Y + txtCheckstatement.Size.Height + 16
            End If

            If dtbankfield.DefaultView.Find("txtsignaturename") = -1 Then
                txtsignaturename.Visible = False
                txtsignaturename2.Visible = False
                lblsignaturename.Visible = False
            Else
                txtsignaturename.Visible = True
                lblsignaturename.Visible = True
                txtsignaturename2.Visible = True
                borinat = txtsignaturename.Location
                borinat.Y = iNextTop
                txtsignaturename.Location = borinat
                borinat = lblsignaturename.Location
                borinat.Y = iNextTop + 3
                lblsignaturename.Location = borinat
                iNextTop = txtsignaturename.Location.Y + txtsignaturename.Size.Height + 16
            End If

            If dtbankfield.DefaultView.Find("txtduedate") = -1 Then
                txtduedate.Visible = False
                txtduedate2.Visible = False
                lblduedate.Visible = False
            Else
                txtduedate.Visible = True
                lblduedate.Visible = True
                txtduedate2.Visible = True
                borinat = txtduedate.Location
                borinat.Y = iNextTop
                txtduedate.Location = borinat
                borinat = lblduedate.Location
                borinat.Y = iNextTop + 3
                lblduedate.Location = borinat
                iNextTop = txtduedate.Location.Y + txtduedate.Size.Height + 16
            End If

            If dtbankfield.DefaultView.Find("txtAccountNo") = -1 Then
                txtAccountNo.Visible = False
                txtAccountNo2.Visible = False
                lblAccountNo.Visible = False
            Else
                txtAccountNo.Visible = True
                lblAccountNo.Visible = True
                txtAccountNo2.Visible = True
                borinat = txtAccountNo.Location
                borinat.Y = iNextTop
                txtAccountNo.Location = borinat
                borinat = lblAccountNo.Location
                borinat.Y = iNextTop + 3
                lblAccountNo.Location = borinat
                iNextTop = txtAccountNo.Location.Y + txtAccountNo.Size.Height + 16
            End If

            ' The crossing text box is always placed. Its check box and label are set 8 and 5
            ' pixels lower.
            borinat = txtUnderlinecheck.Location
            borinat.Y = iNextTop
            txtUnderlinecheck.Location = borinat



            borinat = CkBUnderline.Location
            borinat.Y = iNextTop + 8
            CkBUnderline.Location = borinat

            Dim posLabel As Point = lblUnderline.Location
            posLabel.Y = iNextTop + 5
            lblUnderline.Location = posLabel

            iNextTop = txtUnderlinecheck.Location.Y + txtUnderlinecheck.Size.Height + 16

            ' ADD NEW TOOL COST CENTER
            borinat = txtCostCenter.Location
            ' The cost-center box and its button share the same top, and the label sits 5 lower.
            borinat.Y = iNextTop
            txtCostCenter.Location = borinat
            borinat = btnCostCenter.Location
            borinat.Y = iNextTop
            btnCostCenter.Location = borinat
            posLabel = lblCostCenter.Location
            posLabel.Y = iNextTop + 5
            lblCostCenter.Location = posLabel

            iNextTop = txtCostCenter.Location.Y + txtCostCenter.Size.Height + 16


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Re-centres the cheque with the same arithmetic as FillBankSettings, since PanelCheck's size
    ''' changes with the form.
    ''' </summary>
    Private Sub FrmRegistercheks_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Xpos = PanelCheck.Width / 2 - PBCheque.Width / 2
        ypos = PanelCheck.Height / 2 - PBCheque.Height / 2
        Panel2.Size = PBCheque.Size
        Panel2.Location = New Point(Xpos, ypos)
        PBCheque.Location = New Point(0, 0)
    End Sub


    Private Sub btnlast_Click(sender As Object, e As EventArgs) Handles btnlast.Click
        last1()
    End Sub
    ''' <summary>
    ''' Shows the last row of dt in view mode. iCount becomes that row's index, so Next and Previous
    ''' continue from there.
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
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace + vbCrLf + "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    ''' <summary>
    ''' Moves one row forward. At the end, the increment is undone so iCount stays on the last row.
    ''' With 5 rows and iCount 4, it becomes 5, fails the test against 5, and returns to 4.
    ''' </summary>
    Private Sub TabNext()
        Try
            iCount += 1
            If (iCount < dt.Rows.Count) Then
                ' iTotRecord is refreshed from dt because saverecord can reload dt with a
                ' different row count.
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
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace + vbCrLf + "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Moves one row back. Going past the first row is undone the same way, so iCount 0 goes to -1
    ''' and then back to 0.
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
    ''' Shows row 0 in view mode and resets iCount so browsing starts from the top.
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

    Private Sub Add()
        ' A non-positive iDateValidUntil blocks adding, with a message only.
        If iDateValidUntil <= 0 Then
            MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
        Else
            ' In demo mode, adding is refused once getMaxCheuqeForDemoVersion returns more than
            ' 100; a result of exactly 100 still lets one more cheque through.
            If (bActiveDemo = True) Then
                If (objMain.getMaxCheuqeForDemoVersion() > 100) Then
                    MsgBox("(عدد الشيكات المسموح اضافتها على النسخة التجريبية (100" & vbCrLf & vbCrLf & "      هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة    ")
                    Return
                End If
            End If

            btnNotes.BackColor = SystemColors.ActiveCaption
            ' BAdd True makes a bank change fetch a fresh cheque number and makes saverecord
            ' insert instead of update.
            BAdd = True
            Clear(False)
            EnableDisableControl(False)
            ' The register counter for the new cheque comes from the notebook's next register
            ' number.
            lblCounter.Text = objMain.GetNextRegisterChequesNo(iNotebook)
            ' Locks the toolbar for editing; saverecord sets it back with the opposite pattern.
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, True, False, False)
            cmbBank.Select()
            ' A bank already selected raises no SelectedIndexChanged, so its next cheque number is
            ' fetched here instead.
            If (cmbBank.ComboBox.SelectedValue > 0) Then
                txtChequeNo.Text = objMain.GetNextChequeNo(cmbBank.ComboBox.SelectedValue, iNotebook)
            End If
            ' sPlace, when set, fills in a default place of issue.
            If Not String.IsNullOrEmpty(sPlace) Then
                txtPlace.Text = sPlace
            End If
        End If
    End Sub

    Private Sub btnupdate_Click(sender As Object, e As EventArgs) Handles btnupdate.Click
        Edit()
    End Sub

    ''' <summary>
    ''' Unlocks the shown record for changes. BAdd False makes saverecord update the record whose id
    ''' is in lblid. It is refused under the same licence check as Add.
    ''' </summary>
    Private Sub Edit()
        Try
            If (iDateValidUntil <= 0) Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Return
            End If

            BAdd = False
            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, True, False, False)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace + vbCrLf + "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        saverecord()
    End Sub
    ''' <summary>
    ''' Returns False after showing a message and focusing the control that failed, so the first
    ''' failing check is the one the user sees.
    ''' </summary>
    Private Function Valid() As Boolean
        Try
            ' When bfieldmandatory is set, each of these fields must be non-blank after trimming,
            ' but only if it is visible, meaning the bank's layout uses it.
            If bfieldmandatory Then
                If txtPlace.Visible Then
                    Dim sTrimmedString As String = Me.txtPlace.Text.Trim
                    If sTrimmedString = String.Empty Then
                        MsgBox("يجب ادخال مكان التحرير")
                        txtPlace.Select()
                        Return False
                    End If
                End If
                If txtBeneficiaryName.Visible Then
                    Dim sTrimmedString As String = Me.txtBeneficiaryName.Text.Trim
                    If sTrimmedString = String.Empty Then
                        MsgBox("يجب ادخال اسم المستفيد")
                        txtBeneficiaryName.Select()
                        Return False
                    End If
                End If
                If txtAmount.Visible Then
                    Dim sTrimmedString As String = Me.txtAmount.Text.Trim
                    If sTrimmedString = String.Empty Then
                        MsgBox("يجب ادخال  مبلغ الشيك")
                        txtAmount.Select()
                        Return False
                    End If
                End If
                If txtCheckstatement.Visible Then
                    Dim sTrimmedString As String = Me.txtCheckstatement.Text.Trim
                    If sTrimmedString = String.Empty Then
                        MsgBox("يجب ادخال بيان الشيك ")
                        txtCheckstatement.Select()
                        Return False
                    End If
                End If
                If txtsignaturename.Visible Then
                    Dim sTrimmedString As String = Me.txtsignaturename.Text.Trim
                    If sTrimmedString = String.Empty Then
                        MsgBox("يجب ادخال اسم موقع الشيك ")
                        txtsignaturename.Select()
                        Return False
                    End If
                End If
            End If
            ' sMaxNodigits caps how many characters the cheque number may have. With "6", a
            ' 7-character number fails.
            If Not String.IsNullOrEmpty(sMaxNodigits) Then
                If txtChequeNo.Text.Length > CInt(sMaxNodigits) Then
                    MsgBox("رقم الشيك اكبر من الحد الاعلى المسموح")
                    txtChequeNo.Select()
                    Return False
                End If
            End If
            ' When editing, the current record's id goes to the duplicate check; when adding, 0 is
            ' passed.
            Dim iIdCheque As Integer = 0
            If BAdd = False Then
                If Not String.IsNullOrEmpty(lblid.Text) Then
                    iIdCheque = CInt(lblid.Text)
                End If
            End If
            ' CLng fails on an empty or non-numeric cheque number. That error is rethrown to
            ' saverecord, which logs it and saves nothing.
            If objMain.CheckChequeNoExist(CInt(cmbBank.ComboBox.SelectedValue), CLng(txtChequeNo.Text), iIdCheque) Then
                ' A number already used with this bank does not block the save: Yes goes on, No
                ' cancels.
                Dim iRes = MsgBox("رقم الشيك المدخل موجود سابقا هل ترغب تكرار رقم الشيك مع رقم البنك", MsgBoxStyle.YesNo)
                If iRes = MsgBoxResult.No Then
                    Return False
                End If

            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Saves the form's cheque after validation, then reloads dt and returns the form to view mode.
    ''' </summary>
    Private Sub saverecord()
        Try
            If Valid() = False Then
                Return
            End If
            ' Errors from saverecordTemplate are ignored on purpose, so the cheque itself is still
            ' saved.
            Try
                saverecordTemplate()
            Catch
            End Try
            Dim iChequeDate As String
            ' The cheque date is stored as yyyyMMdd text, or "0" when the date check box is
            ' cleared.
            If CkBDate.Checked = True Then
                iChequeDate = txtdate.Value.ToString("yyyyMMdd")
            Else
                iChequeDate = "0"
            End If
            Dim cost_center As Integer = 0
            If Not String.IsNullOrEmpty(txtCostCenter.Text) Then
                cost_center = CInt(txtCostCenter.Tag)
            End If
            ' This local iID, not the form field of the same name that btnExit checks, is passed
            ' to the insert call and then shown in lblid.
            Dim iID As Integer = 0
            If BAdd = True Then
                ' The insert also stores the register counter and today's date as the issue date.
                ' The update call below takes neither, and uses lblid's id instead.
                objMain.insertCheque(cmbBank.ComboBox.SelectedValue, iChequeDate, txtPlace.Text.Trim(), txtBeneficiaryName.Text.Trim(), txtAmount.Text.Trim(),
                                            cmbcurrency.SelectedValue, txtCheckstatement.Text.Trim, txtUnderlinecheck.Text.Trim,
                                            txtsignaturename.Text.Trim, txtduedate.Value.ToString("yyyyMMdd"), txtAccountNo.Text.Trim,
                                            cmbChequeStatus.SelectedIndex, CkBUnderline.Checked, txtChequeNo.Text, sNotes,
                                            cmbBank.ComboBox.Text, iNotebook, lblCounter.Text, Date.Now.Date.ToString("yyyyMMdd"), cost_center, iID, 0)
                lblid.Text = iID
                Using tip As New frmMessage
                    tip.cBackColor = Color.Transparent
                    tip.lblMessage.Text = "تمت العملية بنجاح "
                    tip.ShowDialog()
                End Using
            Else
                objMain.updateCheque(cmbBank.ComboBox.SelectedValue, iChequeDate, txtPlace.Text.Trim(), txtBeneficiaryName.Text.Trim(), txtAmount.Text.Trim(),
                                            cmbcurrency.SelectedValue, txtCheckstatement.Text.Trim, txtUnderlinecheck.Text.Trim,
                                            txtsignaturename.Text.Trim, txtduedate.Value.ToString("yyyyMMdd"), txtAccountNo.Text.Trim,
                                            cmbChequeStatus.SelectedIndex, CkBUnderline.Checked, txtChequeNo.Text, sNotes,
                                            cmbBank.ComboBox.Text, iNotebook, cost_center, lblid.Text, 0)
                Using tip As New frmMessage
                    tip.cBackColor = Color.Transparent
                    tip.lblMessage.Text = "تمت العملية بنجاح "
                    tip.ShowDialog()
                End Using
            End If
            ' The table is reloaded so that browsing includes the saved cheque. sNotes already holds
            ' the saved notes (after an Add, row iCount is the cheque viewed before).
            dt = objMain.GetCheques(iNotebook)
            ' The notes button turns red when the saved cheque has notes.
            If Not String.IsNullOrEmpty(sNotes) Then
                btnNotes.BackColor = Color.Red
            Else
                btnNotes.BackColor = SystemColors.ActiveCaption
            End If

            EnableDisableControl(True)
            EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True, True)
            ' Refreshes the main form's waiting-cheque count so it includes this save.
            frmM.fillChequeWaitNo()
            If bFromTaxDeclTables Then
                ' Setting DialogResult closes the form when it was shown as a modal dialog, and
                ' returns OK to the caller.
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            ' Any failure, including a failed insert or update, is logged and not shown; the form
            ' stays in edit mode.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace + vbCrLf + "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


End Class
