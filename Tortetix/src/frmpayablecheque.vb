' Provides a Windows Forms screen for entering and browsing the payable cheques of one notebook
' (iNotebook), one record at a time. On load it fills the status, bank, keeping and currency
' lookups in the current language. It then loads either the single cheque named by iID or the
' whole notebook into dt, and shows the last row. The shared fields dt, iCount and BAdd tie
' navigation, add, repeat, edit and save together: Add and repeat set BAdd True and unlock the
' editors, Edit sets it False, and saverecord validates, inserts or updates, reloads dt and locks
' the editors again. Every mode change is followed by EnableDisableControl and EnableToolBar, so
' buttons and editors stay in step.
Imports System.Globalization


Public Class frmpayablecheque

    ''' <summary>
    ''' Rows of the current notebook, or of the single cheque loaded for iID; every navigation step
    ''' and every FillData index reads from this table.
    ''' </summary>
    Dim dt As DataTable = New DataTable
    ''' <summary>
    ''' Zero-based index of the displayed row in dt; the navigation methods undo a step that would
    ''' leave the range 0 to Rows.Count - 1.
    ''' </summary>
    Dim iCount As Integer = 0
    Dim iTotRecord As Integer = 0
    ''' <summary>
    ''' True after Add or repeat and False after Edit; it decides whether saverecord inserts or
    ''' updates and which duplicate check Valid runs.
    ''' </summary>
    Dim BAdd As Boolean

    ''' <summary>
    ''' Notes of the shown cheque, edited through the notes dialog and saved with the record;
    ''' non-empty notes turn btnNotes red.
    ''' </summary>
    Dim sNotes As String
    ''' <summary>
    ''' When True, a successful save sets DialogResult to OK, which closes the form if it was shown
    ''' modally.
    ''' </summary>
    Public bFromTaxDeclTables As Boolean
    ''' <summary>
    ''' Set by the caller before load; a positive value loads only that cheque and also changes how
    ''' btnExit removes the tab page.
    ''' </summary>
    Public iID As Integer
    ''' <summary>
    ''' Notebook whose cheques are listed and numbered; it starts at 1 and changes when a notebook
    ''' is picked through btnCheckExchange.
    ''' </summary>
    Public iNotebook As Integer = 1
    Dim iBankID As Integer
    ''' <summary>
    ''' Two-letter language of the thread culture, saved when txtAmount gains focus so that
    ''' LostFocus can restore the input language.
    ''' </summary>
    Dim currentlang As String
    ''' <summary>
    ''' Sets the thread culture and UI culture from the global language before InitializeComponent,
    ''' so designer resources and formatting use that culture.
    ''' </summary>
    Sub New()

        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Adds WS_EX_COMPOSITED (0x02000000) to the extended window style, which double-buffers the
    ''' painting of the form and its children to reduce flicker.
    ''' </summary>
    Protected Overloads Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Centres Panel1 horizontally and fills the lookups. It then shows either the single cheque
    ''' iID, read-only with only update and search enabled, or the notebook through
    ''' FillRegisterCheque. Any exception is written to the log and not shown to the user.
    ''' </summary>
    Private Sub FrmRegistercheks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Panel1.Location = New Point((Width - Panel1.Width) \ 2, Panel1.Location.Y)
            cmbChequeStatus.ComboBox.Items.Clear()

            Dim dtStatus As DataTable = New DataTable
            ' Status names are added in row order, so a combo index is the value stored as
            ' ChqStatus; FillData and saverecord both rely on this.
            dtStatus = objMain.GetPayableChqStatusList
            For i = 0 To dtStatus.Rows.Count - 1
                cmbChequeStatus.ComboBox.Items.Add(dtStatus.Rows(i)(0))
            Next

            cmbBank.ValueMember = "id"
            ' The display column follows language: ar-JO and en-GB each pick their own column, and
            ' any other value falls back to fr_name.
            If language = "ar-JO" Then
                cmbBank.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBank.DisplayMember = "en_name"
            Else
                cmbBank.DisplayMember = "fr_name"
            End If
            Dim dtcatche As DataTable = New DataTable
            dtcatche = objTools.Getbankcatch(CountryValue, "")
            cmbBank.DataSource = dtcatche
            If cmbBank.Items.Count > 0 Then cmbBank.SelectedIndex = 0

            cmbkeeping.ValueMember = "id"
            If language = "ar-JO" Then
                cmbkeeping.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbkeeping.DisplayMember = "en_name"
            Else
                cmbkeeping.DisplayMember = "fr_name"
            End If
            Dim dtch As DataTable = New DataTable
            dtch = objMain.GetChqKeeping
            cmbkeeping.DataSource = dtch
            If cmbkeeping.Items.Count > 0 Then cmbkeeping.SelectedIndex = 0

            FillCurrencyRec()
            ' Setting index 0 assumes the status list has at least one row; on an empty combo this
            ' throws, and the rest of the load goes to the Catch and the log.
            cmbChequeStatus.SelectedIndex = 0

            If iID > 0 Then
                dt = objMain.GetPayableChequesByID(iID)
                ' iCount points at the last row, which is 0 for a one-row result.
                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
                EnableToolBar(False, False, False, True, True, False, False, False, False, False, False, False, False)
            Else
                FillRegisterCheque()
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Switches the keyboard input language to the first installed one whose two-letter culture
    ''' name contains slan; if none matches, the input language stays as it was.
    ''' </summary>
    Private Sub setLang(ByVal slan As Object)
        For Each l As InputLanguage In InputLanguage.InstalledInputLanguages
            If l.Culture.TwoLetterISOLanguageName.Contains(slan) Then
                InputLanguage.CurrentInputLanguage = l
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Binds cmbcurrency to the currency list with the same language rule as the other lookups; an
    ''' error is logged and leaves the combo unbound.
    ''' </summary>
    Private Sub FillCurrencyRec()
        Try
            cmbcurrency.ValueMember = "id"
            If language = "ar-JO" Then
                cmbcurrency.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbcurrency.DisplayMember = "en_name"
            Else
                cmbcurrency.DisplayMember = "fr_name"
            End If

            Dim dtcrrncy As DataTable = New DataTable
            dtcrrncy = objTools.GetcurrencyRec

            cmbcurrency.DataSource = dtcrrncy
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the current notebook and shows its last row read-only with full navigation. An empty
    ''' notebook clears the form and enables only add, notebook selection and multi-add. Errors
    ''' propagate to the caller.
    ''' </summary>
    Private Sub FillRegisterCheque()
        Try
            dt = New DataTable
            dt = objMain.GetpayableCheques(iNotebook)
            If dt.Rows.Count > 0 Then
                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
                btnsave.Enabled = False
                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True, True)
            Else
                lblid.Text = ""
                lblCounter.Text = ""
                EnableToolBar(False, False, False, False, False, False, True, False, False, True, False, False, True)
                Clear()
                EnableDisableControl(True)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Sets each toolbar button from its own flag; the save flag also drives btnClientName. The
    ''' add, update, repeat, delete and multi-add flags apply only while bDateValidUntil is True and
    ''' iLevel is not 2; otherwise those buttons stay disabled whatever the caller passes.
    ''' </summary>
    Private Sub EnableToolBar(ByVal bSave As Boolean, ByVal bNext As Boolean, ByVal bPreivous As Boolean, ByVal bUpdate As Boolean, ByVal bSearch As Boolean, ByVal bDelete As Boolean, ByVal _bAdd As Boolean, ByVal _last As Boolean, ByVal _first As Boolean, ByVal bCheckExchange As Boolean, ByVal bPrint As Boolean, ByVal bRepeat As Boolean, ByVal bAddMlti As Boolean)

        btnsave.Enabled = bSave
        btnClientName.Enabled = bSave
        btnnextrec.Enabled = bNext
        btnprevious.Enabled = bPreivous
        If (bDateValidUntil = True AndAlso iLevel <> 2) Then
            btnupdate.Enabled = bUpdate
            btnadd.Enabled = _bAdd
            btnrepeat.Enabled = bRepeat
            btndelete.Enabled = bDelete
            TSBAddMulti.Enabled = bAddMlti
        Else
            btnupdate.Enabled = False
            btnadd.Enabled = False
            btnrepeat.Enabled = False
            btndelete.Enabled = False
            TSBAddMulti.Enabled = False
        End If

        btnCheckExchange.Enabled = bCheckExchange
        btnsearch.Enabled = bSearch
        btnfirst.Enabled = _first
        btnlast.Enabled = _last
    End Sub
    ''' <summary>
    ''' Copies row Icount of dt into the editors after Clear resets them, so Icount must be a valid
    ''' row index when dt has rows. Every column except Notes is read without a DBNull check; a null
    ''' there makes the conversion throw to the caller.
    ''' </summary>
    Private Sub FillData(ByVal Icount As Integer)
        Try
            If dt.Rows.Count = 0 Then
                lblid.Text = ""
                lblCounter.Text = ""
            Else
                Clear()
                lblid.Text = dt.Rows.Item(Icount)("id")
                lblCounter.Text = dt.Rows.Item(Icount)("idno")
                ' ChqStatus is used directly as a combo index, matching the order in which Load
                ' added the status rows.
                cmbChequeStatus.SelectedIndex = dt.Rows.Item(Icount)("ChqStatus")
                sNotes = ""
                If Not IsDBNull(dt.Rows.Item(Icount)("Notes")) AndAlso Not String.IsNullOrEmpty(dt.Rows.Item(Icount)("Notes")) Then
                    sNotes = dt.Rows.Item(Icount)("Notes")
                    btnNotes.BackColor = Color.Red
                Else
                    btnNotes.BackColor = SystemColors.ActiveCaption
                End If

                cmbBank.SelectedValue = dt.Rows.Item(Icount)("bankid")
                iBankID = dt.Rows.Item(Icount)("bankid")

                txtChqNo.Text = dt.Rows.Item(Icount)("ChqNo")
                ' Dates are stored as integers and converted back here; saverecord writes them out
                ' as yyyyMMdd text.
                dtpchqdate.Value = objMain.ConvertIntToDate(dt.Rows.Item(Icount)("ChqDate"))
                txtClientName.Text = dt.Rows.Item(Icount)("ClientName")

                txtAmount.Text = dt.Rows.Item(Icount)("Amount")
                cmbcurrency.SelectedValue = dt.Rows.Item(Icount)("currencyid")

                txtDescription.Text = dt.Rows.Item(Icount)("ChqDesc")

                dtpDateIssued.Value = objMain.ConvertIntToDate(dt.Rows.Item(Icount)("DateIssued"))

                ' A ChqCrossing value of 1 checks the box; any other value clears it.
                If dt.Rows.Item(Icount)("ChqCrossing") = 1 Then
                    CkBCrossing.Checked = True
                Else
                    CkBCrossing.Checked = False
                End If
                cmbCrossing.Text = dt.Rows.Item(Icount)("ChqCrossingDesc")

                cmbkeeping.SelectedValue = dt.Rows.Item(Icount)("ChqKeeping")

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' A bEnable value of True means view mode: combos, date pickers and the client box are
    ''' disabled, and text boxes are read-only; False unlocks them. btnClientName follows bEnable
    ''' directly, the opposite sense to the other controls. EnableToolBar also sets that button, so
    ''' whichever of the two runs last decides its state.
    ''' </summary>
    Private Sub EnableDisableControl(ByVal bEnable As Boolean)
        cmbChequeStatus.Enabled = Not bEnable
        cmbBank.Enabled = Not bEnable
        cmbcurrency.Enabled = Not bEnable
        txtAmount.ReadOnly = bEnable
        txtChqNo.ReadOnly = bEnable
        dtpchqdate.Enabled = Not bEnable
        dtpDateIssued.Enabled = Not bEnable
        txtClientName.Enabled = Not bEnable
        btnClientName.Enabled = bEnable
        txtDescription.ReadOnly = bEnable
        cmbCrossing.Enabled = Not bEnable
        CkBCrossing.Enabled = Not bEnable
        cmbkeeping.Enabled = Not bEnable
    End Sub
    ''' <summary>
    ''' Resets the editors to new-entry defaults: the first bank, today's dates, the country's
    ''' currency if one is found, empty text, status 0 and no notes. It also blanks lblid and
    ''' lblCounter, so a caller that needs them must set them afterwards.
    ''' </summary>
    Private Sub Clear()
        Try
            cmbcurrency.SelectedIndex = 0
            If cmbBank.Items.Count > 0 Then cmbBank.SelectedIndex = 0
            cmbcurrency.SelectedIndex = 0
            Dim dtctr As New DataTable
            ' The currency found for CountryValue overrides index 0 when such a row exists.
            dtctr = objTools.GetcurrencybyCountry(CountryValue)
            If dtctr.Rows.Count > 0 Then
                cmbcurrency.SelectedValue = dtctr.Rows(0)("id")
            End If

            txtChqNo.Text = ""

            dtpchqdate.Value = Now.Date
            txtClientName.Text = ""
            txtAmount.Text = ""
            txtDescription.Text = ""
            dtpDateIssued.Text = (Now.Date).ToString("dd/MM/yyyy")

            CkBCrossing.Checked = False
            cmbCrossing.Text = ""
            cmbkeeping.Text = ""
            lblid.Text = ""
            lblCounter.Text = ""
            sNotes = ""
            cmbChequeStatus.SelectedIndex = 0
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' With iID set, the last tab page is removed and one of two cheque tables, chosen by
    ''' payReport, refreshes its grid. Otherwise the selected tab is removed and the last remaining
    ''' tab is selected, or the tab control is hidden when none remain.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If iID > 0 Then
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.TabPages.Count - 1)
            If payReport Then
                _frmReportPayableCheqTable.RefreshDGV()
            Else
                _frmPayableCheqTable.RefreshDGV()
            End If

        Else
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()
            If (frmM.TabControl1.TabPages.Count > 0) Then
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                frmM.TabControl1.Hide()
            End If
        End If
        Me.Close()
    End Sub
    Private Sub btnlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlast.Click
        last1()
    End Sub
    ''' <summary>
    ''' Shows the last row; with an empty dt, iCount becomes -1 and FillData only blanks the labels.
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
    Private Sub btnnextrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnextrec.Click
        Try
            TabNext()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Steps forward one row; at the last row the increment is undone, so iCount stays valid and
    ''' the display does not change.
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
    Private Sub btnprevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprevious.Click
        Try
            Preivous()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Steps back one row; at row 0 the decrement is undone, so iCount never goes below 0.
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
    Private Sub btnfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfirst.Click
        first1()
    End Sub
    ''' <summary>
    ''' Jumps to row 0; FillData tolerates an empty table and only blanks the labels.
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
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Add()
    End Sub
    ''' <summary>
    ''' Licence gate: without an active demo, iDateValidUntil must be positive and iLicType must not
    ''' be 1; in demo mode only the date check applies. Each failure shows a message and leaves the
    ''' form unchanged.
    ''' </summary>
    Private Sub Add()
        If Not bActiveDemo Then
            If iDateValidUntil <= 0 Then
                MsgBox(("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة "))
                Return
            End If
            If iLicType = 1 Then
                MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                Exit Sub
            End If
        Else
            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If
        End If

        ' Clear runs after BAdd is set and before the counter is fetched, because Clear blanks
        ' lblCounter.
        BAdd = True
        Clear()
        EnableDisableControl(False)
        ' Next cheque number for this notebook; saverecord sends it as the record number.
        lblCounter.Text = objMain.GetNextPayableChequesNo(iNotebook)

        ' Only save is enabled while entering, so navigation stays off until the record is saved.
        EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False, False)
        cmbBank.Select()
    End Sub
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Edit()

    End Sub
    ''' <summary>
    ''' Applies the same licence gate as Add, then keeps the shown values and unlocks them. BAdd is
    ''' False, so saving updates the record whose id is in lblid.
    ''' </summary>
    Private Sub Edit()
        Try
            If Not bActiveDemo Then
                If iDateValidUntil <= 0 Then
                    MsgBox(("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة "))
                    Return
                End If
                If iLicType = 1 Then
                    MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                    Exit Sub
                End If
            Else
                If iDateValidUntil <= 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Exit Sub
                End If
            End If
            BAdd = False
            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False, False)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        saverecord()

    End Sub
    ''' <summary>
    ''' Requires a cheque number and a client name, then rejects an existing combination of cheque
    ''' number, bank and client. The check receives 0 when adding and the current id from lblid when
    ''' editing; CInt needs lblid to hold the number that FillData set.
    ''' </summary>
    Private Function Valid() As Boolean

        Try
            If txtChqNo.Text.Trim = String.Empty Then
                MsgBox("يجب ادخال رقم الشيك")
                txtChqNo.Select()
                Return False
            End If

            If txtClientName.Text.Trim = String.Empty Then
                MsgBox("يجب ادخال اسم العميل")
                txtClientName.Select()
                Return False
            End If
            If BAdd Then
                If objMain.CheckpayableCheques(txtChqNo.Text.Trim, cmbBank.SelectedValue, txtClientName.Text.Trim, 0) = True Then
                    MsgBox("رقم الشيك والبنك واسم العميل موجود سابقا")
                    Return False
                End If
            Else
                If objMain.CheckpayableCheques(txtChqNo.Text.Trim, cmbBank.SelectedValue, txtClientName.Text.Trim, CInt(lblid.Text)) = True Then
                    MsgBox("رقم الشيك والبنك واسم العميل موجود سابقا")
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Validates, then inserts or updates according to BAdd and confirms with a message dialog. It
    ''' then reloads dt, locks the editors and restores the full toolbar. An exception is logged and
    ''' skips the re-locking, so the form stays in entry mode.
    ''' </summary>
    Private Sub saverecord()
        Try

            If (Not Valid()) Then
                Return
            End If

            Dim iID As Integer
            If BAdd Then
                ' Dates go out as yyyyMMdd text and status as the combo index. The local iID is
                ' passed next to last, and its value after the call is written to lblid.
                objMain.insertPayableCheque(lblCounter.Text, cmbBank.SelectedValue, cmbBank.Text, txtChqNo.Text.Trim, cmbChequeStatus.SelectedIndex, sNotes, _
               (dtpchqdate.Value.ToString("yyyyMMdd")), txtClientName.Text.Trim, txtAmount.Text.Trim, cmbcurrency.SelectedValue, txtDescription.Text.Trim, _
               (dtpDateIssued.Value.ToString("yyyyMMdd")), CkBCrossing.Checked, cmbCrossing.Text.Trim, cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, iNotebook, iID, 0)
                lblid.Text = iID
                ' This frmM is a local message form that hides the main form's frmM inside the
                ' Using block.
                Using frmM As New frmMessage
                    frmM.cBackColor = Color.Transparent
                    frmM.lblMessage.Text = "تمت العملية بنجاح "
                    frmM.ShowDialog()
                End Using
            Else
                objMain.updatePayableCheque(lblCounter.Text, cmbBank.SelectedValue, cmbBank.Text, txtChqNo.Text.Trim, cmbChequeStatus.SelectedIndex, sNotes, _
                (dtpchqdate.Value.ToString("yyyyMMdd")), txtClientName.Text.Trim, txtAmount.Text.Trim, cmbcurrency.SelectedValue, txtDescription.Text.Trim, _
                (dtpDateIssued.Value.ToString("yyyyMMdd")), CkBCrossing.Checked, cmbCrossing.Text.Trim, cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, iNotebook, lblid.Text, 0)
                Using frmM As New frmMessage
                    frmM.cBackColor = Color.Transparent
                    frmM.lblMessage.Text = "تمت العملية بنجاح "
                    frmM.ShowDialog()
                End Using
            End If

            ' The notebook is reloaded after every save, so browsing includes the saved cheque;
            ' sNotes already holds the saved notes. A new cheque is the last row, so iCount moves
            ' to it.
            dt = objMain.GetpayableCheques(iNotebook)
            If BAdd Then iCount = dt.Rows.Count - 1
            If Not String.IsNullOrEmpty(sNotes) Then
                btnNotes.BackColor = Color.Red
            Else
                btnNotes.BackColor = SystemColors.ActiveCaption
            End If

            EnableDisableControl(True)
            EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True, True)
            ' Calls the main form's fillChequeWaitNo after every successful save.
            frmM.fillChequeWaitNo()
            If bFromTaxDeclTables Then Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Deleting needs iLevel 0 and two confirmations: Yes to the first prompt and then No to the
    ''' second. Only then is the row deleted and the notebook reloaded, which shows its last row.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Try
            If btndelete.Text = "حذف" Then
                If iLevel <> 0 Then
                    MsgBox("هذه العملية خاصة بمدير النظام")
                    Exit Sub
                End If


                If MessageBox.Show("حذف سجل الشيك ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.Yes Then
                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.No Then
                        objMain.deletePayableCheque(CLng(lblid.Text))
                        FillRegisterCheque()
                    End If
                End If
            Else
                ' When the button shows any other caption, the caption is restored and the current
                ' row is shown read-only again.
                btndelete.Text = "حذف"
                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True, True)
                FillData(iCount)
                EnableDisableControl(True)
            End If


        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the culture's two-letter name and switches the keyboard to English while the amount
    ''' is typed; LostFocus switches it back.
    ''' </summary>
    Private Sub txtAmount_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        currentlang = System.Threading.Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName
        setLang("en")

    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        setLang(currentlang)

    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        NumericTextWithDot(sender, e)
    End Sub


    ''' <summary>
    ''' Opens the notes dialog with the current notes and passes btnsave.Enabled, which is True only
    ''' in entry mode. The returned text replaces sNotes and is saved with the record.
    ''' </summary>
    Private Sub btnNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotes.Click
        Try
            Using frmN As New FrmRegNotes
                sNotes = frmN.StartForm(sNotes, btnsave.Enabled)
            End Using

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub



    ''' <summary>
    ''' Lets the user pick a notebook. A non-negative id switches iNotebook and reloads, and later
    ''' adds, searches and multi-adds use that notebook.
    ''' </summary>
    Private Sub btnCheckExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckExchange.Click
        Try
            Using frmC As New frmBookPayable
                Dim iCashCheqID As Integer = frmC.startForm
                If iCashCheqID >= 0 Then
                    iNotebook = iCashCheqID
                    FillRegisterCheque()
                End If
            End Using

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub

    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Search1()
    End Sub
    ''' <summary>
    ''' Opens the search for this notebook and matches a nonzero id against the ID column of dt.
    ''' When found, that row is shown and iCount moves to it; when not found, nothing changes.
    ''' </summary>
    Private Sub Search1()

        Using frmC As New frmPayableChequeSearch
            Dim id As Double = frmC.StartForm(iNotebook)
            If id <> 0 Then
                For i = 0 To dt.Rows.Count - 1
                    If id = dt.Rows(i)("ID") Then
                        iCount = i
                        FillData(iCount)
                        Exit For
                    End If
                Next
            End If
        End Using
    End Sub

    Private Sub btnrepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrepeat.Click
        repeat()
    End Sub
    ''' <summary>
    ''' Works like Add but without Clear, so the shown cheque's values stay as a template for a new
    ''' record with the next number. lblid keeps the source record's id until the save writes the
    ''' new one.
    ''' </summary>
    Private Sub repeat()
        Try
            If Not bActiveDemo Then
                If iDateValidUntil <= 0 Then
                    MsgBox(("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة "))
                    Return
                End If
                If iLicType = 1 Then
                    MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                    Exit Sub
                End If
            Else
                If iDateValidUntil <= 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Exit Sub
                End If
            End If
            BAdd = True
            lblCounter.Text = objMain.GetNextPayableChequesNo(iNotebook)

            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False, False)
            cmbBank.Select()
            ' The copy always starts at status 0, whatever the source cheque's status was.
            cmbChequeStatus.SelectedIndex = 0
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same licence gate, then opens the multi-add dialog preset with the selected
    ''' bank, notebook and currency. The notebook is reloaded only when the dialog returns OK.
    ''' </summary>
    Private Sub TSBAddMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAddMulti.Click
        Try
            If Not bActiveDemo Then
                If iDateValidUntil <= 0 Then
                    MsgBox(("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة "))
                    Return
                End If
                If iLicType = 1 Then
                    MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                    Exit Sub
                End If
            Else
                If iDateValidUntil <= 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Exit Sub
                End If
            End If
            Using frm As New frmMultiAddPayable
                frm.sBankvalue = cmbBank.SelectedValue
                frm.iNotebook = iNotebook
                frm.cmbcurrency = cmbcurrency.SelectedValue

                If frm.ShowDialog() = DialogResult.OK Then
                    FillRegisterCheque()
                End If
            End Using

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + ControlChars.NewLine + ControlChars.NewLine + ex.Message + ex.StackTrace + ControlChars.NewLine + "------------------------------" + ControlChars.NewLine + ControlChars.NewLine)
        End Try
    End Sub

    Private Sub btnClientName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientName.Click
        Search2()
    End Sub
    ''' <summary>
    ''' Opens the client picker and reads the chosen name from name after the call; an empty name
    ''' leaves txtClientName as it was.
    ''' </summary>
    Private Sub Search2()

        Using frmC As New frmClientsSearch
            Dim name As String = ""
            Dim r As Double = frmC.StartForm(name)
            If Not String.IsNullOrEmpty(name) Then
                txtClientName.Text = name
            End If
        End Using

    End Sub



End Class
