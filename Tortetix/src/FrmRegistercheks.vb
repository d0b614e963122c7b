' Shows stored cheques one record at a time on a form that also previews the cheque. Loading sets
' the thread culture, then fills the lookups: signatures, crossing texts, banks, currencies and
' statuses. It moves the preview labels onto the cheque picture. It then loads either the single
' cheque `iID` or every cheque of notebook `iNotebook`. The form-level `dt`, `iCount` and
' `iTotRecord` hold the loaded rows, the shown row index and the row count. `FillData` copies one
' row into the controls, and `EnableToolBar` decides which toolbar actions are available for that
' state.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Globalization
Imports System.Management
Imports System.Drawing.Printing


Partial Public Class FrmRegistercheks
    Inherits System.Windows.Forms.Form

    Friend WithEvents TSBPrintMulti As System.Windows.Forms.ToolStripButton
    Friend WithEvents CkBDate As System.Windows.Forms.CheckBox
    Friend WithEvents txtDate1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPrinted As System.Windows.Forms.Label
    Friend WithEvents PanelPrinted As System.Windows.Forms.Panel
    Friend WithEvents PanelBook As System.Windows.Forms.Panel
    Friend WithEvents lblBook As System.Windows.Forms.Label
    Friend WithEvents lblweight As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btntpcc As System.Windows.Forms.Button
    Friend WithEvents btnCostCenter As System.Windows.Forms.Button
    Friend WithEvents txtCostCenter As System.Windows.Forms.TextBox
    Friend WithEvents lblCostCenter As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private BAdd As Boolean
    Public bFromTaxDeclTables As Boolean
    Private Xpos As Integer
    Private ypos As Integer
    Private activeControl2 As Control
    Private DisplacementV_L As Integer
    Private DisplacementH_L As Integer

    Dim sSql As String
    ''' <summary>
    ''' Record set shared by the loaders and `FillData`; every row index passed to `FillData` refers
    ''' to this table.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Index of the row currently shown; the loaders start it at the last row, e.g. 3 rows give 2.
    ''' </summary>
    Dim iCount As Integer = 0
    ''' <summary>
    ''' Number of rows in `dt` when it was loaded.
    ''' </summary>
    Dim iTotRecord As Integer = 0
    ''' <summary>
    ''' When greater than zero, Load shows only the cheques returned for this id instead of a whole
    ''' notebook, so it must be set before the form loads.
    ''' </summary>
    Public iID As Integer
    ''' <summary>
    ''' Notebook number passed to `GetCheques` when `iID` is not positive; it defaults to 1.
    ''' </summary>
    Public iNotebook As Integer = 1
    Dim dtbankfield As New DataTable
    Dim iBankID As Integer
    Dim dt1 As New DataTable
    Dim bDateSeparated As Boolean = False
    ''' <summary>
    ''' Notes text of the shown row, reset to "" by `FillData` when the row has none.
    ''' </summary>
    Dim sNotes As String
    Dim hh As Integer = 30
    Dim printAction As System.Drawing.Printing.PrintAction = System.Drawing.Printing.PrintAction.PrintToFile
    Dim PrintPreviewDialog1 As New PrintPreviewDialog
    Dim line1Start As New Point(0, 0)
    Dim line1End As New Point(0, 0)
    Dim line2Start As New Point(0, 0)
    Dim line2End As New Point(0, 0)

    ''' <summary>
    ''' The culture is switched before `InitializeComponent` so the designer's localized resources
    ''' are looked up for the `language` culture rather than the system one.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Composited painting has Windows draw the form and its children double-buffered,
            ' which cuts flicker when the overlaid preview labels repaint.
            cp.ExStyle = cp.ExStyle Or &H2000000 '&H2000000 WS_EX_COMPOSITED Win2k
            Return cp
        End Get

    End Property

    ''' <summary>
    ''' Any exception is written to the log and not rethrown, so a failure part way leaves the form
    ''' open with whatever had been filled by then.
    ''' </summary>
    Private Sub FrmRegistercheks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Comparing a String with Nothing in VB treats Nothing as "", so both an unset and an
            ' empty signature are skipped.
            If sSign <> Nothing Then
                txtsignaturename.Items.Add(sSign)
            End If
            If sSign2 <> Nothing Then
                txtsignaturename.Items.Add(sSign2)
            End If

            PBCheque.Invalidate()


            ' Builds a day-month-year pattern around the configured separator, e.g. "-" gives
            ' "dd-MM-yyyy".
            txtdate.CustomFormat = "dd" & DateSeparator & "MM" & DateSeparator & "yyyy"

            ' Cost-center controls are hidden only when demo mode is off and `iLicType` is below 3
            ' (e.g. 2); demo mode or any `iLicType` of 3 or more shows them.
            If bActiveDemo Then
                txtCostCenter.Visible = True
                lblCostCenter.Visible = True
                btnCostCenter.Visible = True
            Else
                If iLicType < 3 Then
                    txtCostCenter.Visible = False
                    lblCostCenter.Visible = False
                    btnCostCenter.Visible = False
                Else
                    txtCostCenter.Visible = True
                    lblCostCenter.Visible = True
                    btnCostCenter.Visible = True
                End If
            End If

            ToolTip1.SetToolTip(btntpcc, ResCheque.GetString("tpcc"))


            txtCurrency2.Visible = False
            tslNote.Text = ResCheque.GetString("tslNote")
            ' Under Mono a ToolStripTextBox is only as wide as its text; keep the cheque number and
            ' layout boxes at their designed widths.
            For Each t As ToolStripTextBox In New ToolStripTextBox() {txtChequeNo, txtfontsize, txthorizontaldimension, txtVerticaldimension, txtwidth}
                t.TextBox.MinimumSize = New Size(If(t Is txtChequeNo, 110, 45), 0)
            Next
            ' The order of these four items matters: `FillData` uses the stored ChequeStatus
            ' directly as `SelectedIndex`, so 0 is the pending text, 1 lblPayed, 2 lblMogir and 3
            ' canceled.
            cmbChequeStatus.ComboBox.Items.Clear()
            cmbChequeStatus.ComboBox.Items.Add(ResCheque.GetString("lblpending"))
            cmbChequeStatus.ComboBox.Items.Add(ResCheque.GetString("lblPayed"))
            cmbChequeStatus.ComboBox.Items.Add(ResCheque.GetString("lblMogir"))
            cmbChequeStatus.ComboBox.Items.Add(ResCheque.GetString("lblcanceled"))
            ' The language picks the display column: ar-JO uses ar_name, en-GB uses en_name, and
            ' any other culture uses fr_name; `str` passes the same column name to `GetBank`.
            cmbBank.ComboBox.ValueMember = "id"
            Dim str As String
            If language = "ar-JO" Then
                cmbBank.ComboBox.DisplayMember = "ar_name"
                str = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBank.ComboBox.DisplayMember = "en_name"
                str = "en_name"
            Else
                cmbBank.ComboBox.DisplayMember = "fr_name"
                str = "fr_name"
            End If
            Dim dtCrossing As New DataTable
            dtCrossing = objMain.GetCrossingdefault()
            ' Only the first default row is read, and it can add up to three crossing texts in the
            ' current language, skipping null or empty ones; the list is cleared only when such a
            ' row exists.
            If dtCrossing.Rows.Count > 0 Then
                txtUnderlinecheck.Items.Clear()
                If language = "ar-JO" Then
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val1_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val1_AR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val2_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val2_AR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val3_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val3_AR"))
                    End If
                ElseIf language = "en-GB" Then
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val1_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val1_EN"))
                    End If
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val2_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val2_EN"))
                    End If
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val3_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val3_EN"))
                    End If
                Else
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val1_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val1_FR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val2_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val2_FR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCrossing.Rows(0).Item("Val3_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0).Item("Val3_FR"))
                    End If
                End If


            End If


            Dim dtb As New DataTable
            dtb = objTools.GetBank(CountryValue, str)
            ' Banks are bound before any record is shown so that `FillData` can select the
            ' cheque's bank by `SelectedValue`.
            cmbBank.ComboBox.DataSource = dtb

            If cmbBank.Items.Count > 0 Then
                cmbBank.SelectedIndex = 0
            End If

            ' The preview labels are reparented before `FillData` runs, so they already sit on the
            ' picture when a record is shown.
            transparentLabel()

            ' Currencies are bound here for the same reason as banks: `FillData` selects the
            ' currency by id.
            FillCurrencyRec()

            ' Defaults to the first status; `FillData` overwrites it when a record is loaded.
            cmbChequeStatus.SelectedIndex = 0
            ' Single-cheque mode keeps navigation, update, search, delete, check exchange and
            ' print, but turns off save, add, repeat and add-multi.
            If iID > 0 Then

                dt = objMain.GetChequesByID(iID)
                ' Positions on the last returned row, e.g. 3 rows give `iCount` 2 and `iTotRecord`
                ' 3.
                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
                EnableToolBar(False, True, True, True, True, True, False, True, True, True, True, False, False)
            Else

                ' Notebook mode; an error raised in there is rethrown and ends up in the log
                ' below.
                FillRegisterCheque()
            End If

        Catch ex As Exception
            ' The log entry holds a timestamp, the message, the stack trace and a dashed
            ' separator.
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Makes each preview control a child of `PBCheque`, so its transparent background shows the
    ''' cheque image instead of the form. `BringToFront` keeps it above the picture's other
    ''' children. Every control starts at (10, 10) inside the picture.
    ''' </summary>
    Private Sub transparentLabel()
        'This code for make control cotaines the background image to be transparent
        'Before using this code, you should make the BackColor of the labels = transparent
        'as an example, txtBeneficiaryName2.Backcolor = Color.Transparent
        Try
            PBCheque.Controls.Add(txtBeneficiaryName2)
            txtBeneficiaryName2.Parent = PBCheque
            txtBeneficiaryName2.BackColor = Color.Transparent
            txtBeneficiaryName2.BringToFront()
            txtBeneficiaryName2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtUnderlinecheck2)
            txtUnderlinecheck2.Parent = PBCheque
            txtUnderlinecheck2.BackColor = Color.Transparent
            txtUnderlinecheck2.BringToFront()
            txtUnderlinecheck2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtAccountNo2)
            txtAccountNo2.Parent = PBCheque
            txtAccountNo2.BackColor = Color.Transparent
            txtAccountNo2.BringToFront()
            txtAccountNo2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtduedate2)
            txtduedate2.Parent = PBCheque
            txtduedate2.BackColor = Color.Transparent
            txtduedate2.BringToFront()
            txtduedate2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtsignaturename2)
            txtsignaturename2.Parent = PBCheque
            txtsignaturename2.BackColor = Color.Transparent
            txtsignaturename2.BringToFront()
            txtsignaturename2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtCheckstatement2)
            txtCheckstatement2.Parent = PBCheque
            txtCheckstatement2.BackColor = Color.Transparent
            txtCheckstatement2.BringToFront()
            txtCheckstatement2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtCurrency2)
            txtCurrency2.Parent = PBCheque
            txtCurrency2.BackColor = Color.Transparent
            txtCurrency2.BringToFront()
            txtCurrency2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtPlace2)
            txtPlace2.Parent = PBCheque
            txtPlace2.BackColor = Color.Transparent
            txtPlace2.BringToFront()
            txtPlace2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtdate2)
            txtdate2.Parent = PBCheque
            txtdate2.BackColor = Color.Transparent
            txtdate2.BringToFront()
            txtdate2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtFullamount2)
            txtFullamount2.Parent = PBCheque
            txtFullamount2.BackColor = Color.Transparent
            txtFullamount2.BringToFront()
            txtFullamount2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtCorrectamount2)
            txtCorrectamount2.Parent = PBCheque
            txtCorrectamount2.BackColor = Color.Transparent
            txtCorrectamount2.BringToFront()
            txtCorrectamount2.Location = New System.Drawing.Point(10, 10)

            PBCheque.Controls.Add(txtFractionalamount2)
            txtFractionalamount2.Parent = PBCheque
            txtFractionalamount2.BackColor = Color.Transparent
            txtFractionalamount2.BringToFront()
            txtFractionalamount2.Location = New System.Drawing.Point(10, 10)


            PBCheque.Controls.Add(txtSpotting2)
            txtSpotting2.Parent = PBCheque
            txtSpotting2.BackColor = Color.Transparent
            txtSpotting2.BringToFront()
            txtSpotting2.Location = New System.Drawing.Point(10, 10)


        Catch ex As Exception
            ' Rethrown to Load, which logs it.
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Switches the keyboard to the first installed input language whose two-letter ISO name
    ''' contains `slan`, e.g. "ar" selects an Arabic layout. If nothing matches, the current input
    ''' language is left as it was.
    ''' </summary>
    Private Sub setLang(ByVal slan)

        For Each lang As InputLanguage In InputLanguage.InstalledInputLanguages

            If lang.Culture.TwoLetterISOLanguageName.Contains(slan) Then

                InputLanguage.CurrentInputLanguage = lang

                Return

            End If

        Next

    End Sub


    ''' <summary>
    ''' The display column follows the same language rule as the bank list. Errors are logged here
    ''' and not rethrown, so a failure leaves the currency list unbound while loading goes on.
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

            ' This local `dt` shadows the form's record set, so the currency table never replaces
            ' the loaded cheques.
            Dim dt As New DataTable
            dt = objTools.GetcurrencyRec()
            cmbcurrency.DataSource = dt

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    ''' <summary>
    ''' Loads every cheque of `iNotebook` and shows the last one with the full toolbar except save.
    ''' An empty notebook clears the id and counter labels and resets the fields through
    ''' `Clear(True)`. In that case it leaves only add, check exchange and add-multi enabled.
    ''' </summary>
    Private Sub FillRegisterCheque()
        Try


            dt = New DataTable
            dt = objMain.GetCheques(iNotebook)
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
                Clear(True)
                EnableDisableControl(True)
            End If
        Catch ex As Exception
            ' Rethrown to Load, which logs it.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The thirteen flags are positional and must follow the order in the signature. The save flag
    ''' also drives the note label and the beneficiary and cost-center buttons. Update, add, repeat,
    ''' delete and add-multi follow their flags only while `bDateValidUntil` is true and `iLevel` is
    ''' not 2; otherwise all five are forced off whatever was passed.
    ''' </summary>
    Private Sub EnableToolBar(ByVal bSave As Boolean, ByVal bNext As Boolean, ByVal bPreivous As Boolean, ByVal bUpdate As Boolean, ByVal bSearch As Boolean, ByVal bDelete As Boolean, ByVal _bAdd As Boolean, ByVal _last As Boolean, ByVal _first As Boolean, ByVal bCheckExchange As Boolean, ByVal bPrint As Boolean, ByVal bRepeat As Boolean, ByVal bAddMlti As Boolean)
        btnsave.Enabled = bSave
        tslNote.Visible = bSave
        btnBeneficiaryName.Enabled = bSave
        btnCostCenter.Enabled = bSave
        btnnextrec.Enabled = bNext
        btnprevious.Enabled = bPreivous
        If bDateValidUntil Then
            If Not iLevel = 2 Then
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
        ' One print flag drives both the single and the multi print buttons.
        btnPrint.Enabled = bPrint
        TSBPrintMulti.Enabled = bPrint

    End Sub



    ''' <summary>
    ''' Copies row `iRow` of `dt` into every field, so `iRow` must lie between 0 and `dt.Rows.Count
    ''' - 1`. With an empty table it only blanks the id and counter labels.
    ''' </summary>
    Private Sub FillData(ByVal iRow As Integer)

        Try

            If dt.Rows.Count = 0 Then
                lblid.Text = ""
                lblCounter.Text = ""
            Else


                ' Clearing first means fields that are set only conditionally below, such as the
                ' cost center, start from the state `Clear(True)` gives them, not from the
                ' previous record.
                Clear(True)
                lblid.Text = dt.Rows(iRow).Item("id")
                lblCounter.Text = dt.Rows(iRow).Item("idno")

                ' The bank id goes into the combo, `iBankID` and `iBBankID`, and then loads that
                ' bank's settings through `FillBankSettings`.
                cmbBank.ComboBox.SelectedValue = dt.Rows(iRow).Item("bankid")
                iBankID = dt.Rows(iRow).Item("bankid")
                iBBankID = dt.Rows(iRow).Item("bankid")
                FillBankSettings(iBankID)


                ' A stored CheqDate of 0 marks a cheque with no date: the checkbox is cleared and
                ' the text box replaces the date picker. Any other value is converted and shown in
                ' the picker.
                If CInt(dt.Rows(iRow).Item("CheqDate")) = 0 Then
                    CkBDate.Checked = False

                    txtdate.Visible = False
                    txtDate1.Visible = True
                    txtDate1.BringToFront()

                Else
                    CkBDate.Checked = True
                    txtdate.Visible = True
                    txtDate1.Visible = False
                    txtdate.BringToFront()
                    txtdate.Value = objMain.ConvertIntToDate(dt.Rows(iRow).Item("CheqDate"))
                End If

                lblissuedDate.Text = objMain.ConvertIntToDate(dt.Rows(iRow).Item("issuedate"))

                txtPlace.Text = dt.Rows(iRow).Item("Place")


                txtBeneficiaryName.Text = dt.Rows(iRow).Item("BeneficiaryName")

                ' Zero or negative amounts show as an empty box rather than "0".
                If CDbl(dt.Rows(iRow).Item("Amount")) > 0 Then

                    txtAmount.Text = dt.Rows(iRow).Item("Amount")

                Else
                    txtAmount.Text = ""
                End If
                cmbcurrency.SelectedValue = dt.Rows(iRow).Item("currencyid")
                ' Only the value 1 ticks the underline box; any other value clears it.
                If dt.Rows(iRow).Item("CkBUnderline") = 1 Then
                    CkBUnderline.Checked = True
                Else
                    CkBUnderline.Checked = False
                End If

                txtUnderlinecheck.Text = dt.Rows(iRow).Item("Underlinecheck")
                txtCheckstatement.Text = dt.Rows(iRow).Item("Checkstatement")
                txtsignaturename.Text = dt.Rows(iRow).Item("signaturename")


                txtduedate.Value = objMain.ConvertIntToDate(dt.Rows(iRow).Item("duedate"))
                txtAccountNo.Text = dt.Rows(iRow).Item("AccountNo")
                ' The stored status must be 0 to 3 to match the four items added at load.
                cmbChequeStatus.SelectedIndex = dt.Rows(iRow).Item("ChequeStatus")
                sNotes = ""
                ' `AndAlso` short-circuits, so the empty check runs only on non-DBNull notes.
                ' Non-empty notes turn the notes button red as a visual cue.
                If Not IsDBNull(dt.Rows(iRow).Item("Notes")) AndAlso Not String.IsNullOrEmpty(dt.Rows(iRow).Item("Notes")) Then
                    sNotes = dt.Rows(iRow).Item("Notes")
                    btnNotes.BackColor = System.Drawing.Color.Red
                Else
                    btnNotes.BackColor = System.Drawing.SystemColors.ActiveCaption
                End If
                txtChequeNo.Text = ""
                ' A null cheque number leaves the box empty.
                If Not IsDBNull(dt.Rows(iRow).Item("ChequeNo")) Then
                    txtChequeNo.Text = dt.Rows(iRow).Item("ChequeNo")
                End If
                If Not IsDBNull(dt.Rows(iRow).Item("CostCenter")) Then
                    ' The stored cost-center id is resolved to its name; a null id leaves the box
                    ' as `Clear(True)` set it.
                    txtCostCenter.Text = objMain.GetCostCenterNameByID(dt.Rows(iRow).Item("CostCenter"))

                End If

                ' The printed marker appears only when Printed is non-null and equals 1.
                If Not IsDBNull(dt.Rows(iRow).Item("Printed")) AndAlso dt.Rows(iRow).Item("Printed") = 1 Then
                    PanelPrinted.Visible = True
                    lblPrinted.Visible = True
                Else
                    lblPrinted.Visible = False
                    PanelPrinted.Visible = False
                End If
                ' The notebook marker is hidden by default. It is shown only when `GetBook(0)`
                ' returns more than one row and the cheque has a NotebookNo. The label joins the
                ' resource text, two spaces and the name from the first row returned for that
                ' notebook.
                PanelBook.Visible = False
                Dim dtBook As New DataTable
                dtBook = objMain.GetBook(0)
                If dtBook.Rows.Count > 1 Then
                    If Not IsDBNull(dt.Rows(iRow).Item("NotebookNo")) Then
                        PanelBook.Visible = True
                        lblBook.Text = ResCheque.GetString("lblBook") & "  " & objMain.GetBook(dt.Rows(iRow).Item("NotebookNo")).Rows(0).Item("name")
                    End If
                End If

            End If

        Catch ex As Exception
            ' Rethrown so the caller's handler logs it.
            Throw ex
        End Try

    End Sub


End Class
