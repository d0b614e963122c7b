' Sets up the receivable-cheque form: the constructor sets the thread culture from `language`, and
' the Load handler fills the signature, status, crossing, bank, keeping and currency lists in that
' language. The Load handler also shows the cost-centre controls only for some licences and moves
' the overlay controls onto the cheque picture. It then loads either the single record for `iID`
' or every cheque for `iNotebook`. The loaded rows stay in `dt`, with `iCount` as the current
' index and `iTotRecord` as the row count, for `FillData` to use. `EnableToolBar` decides which
' toolbar actions are available.
Imports System.Data
Imports System.Data.SqlClient
Imports System.String
Imports Microsoft.Office.Interop
Imports System.Drawing.Drawing2D

Partial Public Class frmReceivableCheques
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        ' Both cultures are set before InitializeComponent, so the designer's localized resources
        ' and all date and number formatting follow `language` from the start.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Add by Me "

    ''' <summary>
    ''' Records currently being browsed. It is replaced by GetReceivableChequesByID or
    ''' GetReceivableCheques, and `iCount` indexes into it.
    ''' </summary>
    Dim dt As New DataTable
    Dim iCount As Integer = 0
    Dim iTotRecord As Integer = 0
    ''' <summary>
    ''' Passed to GetReceivableCheques to choose which cheques are listed. It is public so a caller
    ''' can set it before the form loads.
    ''' </summary>
    Public iNotebook As Integer = 1
    Dim dtbankfield As New DataTable
    Dim dt1 As New DataTable
    Dim bDateSeparated As Boolean = False
    Dim hh As Integer = 30
#End Region

#End Region
    ''' <summary>
    ''' ORs one extra extended-style bit into the base window parameters, so the flag is present
    ''' every time the form's window is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim myCp As CreateParams = MyBase.CreateParams
            myCp.ExStyle = myCp.ExStyle Or &H2000000
            Return myCp
        End Get
    End Property

    Private Sub FrmRegistercheks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Each configured signature name becomes a choice only when it is non-empty. With none
            ' set, the list keeps only its designer items.
            If String.IsNullOrEmpty(sSignReceivable) = False Then
                txtsignaturename.Items.Add(sSignReceivable)
            End If
            If String.IsNullOrEmpty(sSign2Receivable) = False Then
                txtsignaturename.Items.Add(sSign2Receivable)
            End If
            PBCheque.Invalidate()

            ' The date picker's pattern uses the configured separator, e.g. "/" gives
            ' "dd/MM/yyyy".
            txtdate.CustomFormat = "dd" & DateSeparatorReceivable & "MM" & DateSeparatorReceivable & "yyyy"
            ' Cost-centre input is offered in demo mode or when the licence type is 3 or higher,
            ' otherwise hidden.
            If bActiveDemo = True OrElse iLicType >= 3 Then
                txtCostCenter.Visible = True
                lblCostCenter.Visible = True
                btnCostCenter.Visible = True

            Else
                txtCostCenter.Visible = False
                lblCostCenter.Visible = False
                btnCostCenter.Visible = False

            End If
            ToolTip1.SetToolTip(btntpcc, ResCheque.GetString("tpcc"))
            txtCurrency2.Visible = False

            tslNote.Text = ResCheque.GetString("tslNote")
            ' Under Mono a ToolStripTextBox is only as wide as its text; keep the cheque number and
            ' layout boxes at their designed widths.
            For Each t As ToolStripTextBox In New ToolStripTextBox() {txtChequeNo, txtfontsize, txthorizontaldimension, txtVerticaldimension, txtwidth}
                ' The cheque number box gets a 120-pixel minimum width and the layout boxes 45. A
                ' height of 0 sets no minimum height.
                t.TextBox.MinimumSize = New Size(If(t Is txtChequeNo, 120, 45), 0)
            Next

            cmbChequeStatus.ComboBox.Items.Clear()
            ' Status entries are added in this order, so index 0 is the pending status selected
            ' later in Load.
            cmbChequeStatus.ComboBox.Items.Add(ResCheque.GetString("lblpending"))
            cmbChequeStatus.ComboBox.Items.Add(ResCheque.GetString("lblPayed"))
            cmbChequeStatus.ComboBox.Items.Add(ResCheque.GetString("lblMogir"))
            cmbChequeStatus.ComboBox.Items.Add(ResCheque.GetString("lblcanceled"))

            '*****Fill Bank Information******************
            cmbBank.ComboBox.ValueMember = "id"
            Dim sBankValue As String
            ' ar-JO and en-GB pick their own name columns. Every other language falls back to the
            ' French column.
            If language = "ar-JO" Then
                cmbBank.ComboBox.DisplayMember = "ar_name"
                sBankValue = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBank.ComboBox.DisplayMember = "en_name"
                sBankValue = "en_name"
            Else
                cmbBank.ComboBox.DisplayMember = "fr_name"
                sBankValue = "fr_name"
            End If
            Dim dtCrossing As New DataTable
            dtCrossing = objMain.GetReceivableCrossingdefault
            ' Only the first row of the crossing defaults is read. The list is cleared only when
            ' that row exists, so an empty result leaves the designer's items in place. Each of
            ' the three values for the current language is added only if non-empty.
            If dtCrossing.Rows.Count > 0 Then
                txtUnderlinecheck.Items.Clear()

                If language = "ar-JO" Then
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val1_AR")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val1_AR"))
                    End If
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val2_AR")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val2_AR"))
                    End If
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val3_AR")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val3_AR"))
                    End If

                ElseIf language = "en-GB" Then
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val1_EN")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val1_EN"))
                    End If
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val2_EN")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val2_EN"))
                    End If
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val3_EN")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val3_EN"))
                    End If
                Else
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val1_FR")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val1_FR"))
                    End If
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val2_FR")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val2_FR"))
                    End If
                    If String.IsNullOrEmpty(dtCrossing.Rows(0)("Val3_FR")) = False Then
                        txtUnderlinecheck.Items.Add(dtCrossing.Rows(0)("Val3_FR"))
                    End If
                End If
            End If

            Dim dtbank As New DataTable
            ' The display column chosen above is also passed to GetBank, so the returned table
            ' carries the column the combo displays.
            dtbank = objTools.GetBank(CountryValue, sBankValue)
            cmbBank.ComboBox.DataSource = dtbank
            ' The first bank is preselected only when the list has items, since index 0 is invalid
            ' on an empty list.
            If cmbBank.Items.Count > 0 Then
                cmbBank.SelectedIndex = 0
            End If

            cmbkeeping.ValueMember = "id"
            If language = "ar-JO" Then
                cmbkeeping.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbkeeping.DisplayMember = "en_name"
            Else
                cmbkeeping.DisplayMember = "fr_name"

            End If
            Dim dtkeeping As New DataTable : dtkeeping = objMain.GetChqKeeping()
            cmbkeeping.DataSource = dtkeeping
            If cmbkeeping.Items.Count > 0 Then
                cmbkeeping.SelectedIndex = 0
            End If
            ' Overlays are moved onto the cheque picture before the currency list is filled and a
            ' record is shown.
            transparentLabel()
            FillCurrencyRec()
            cmbChequeStatus.SelectedIndex = 0
            ' A positive `iID` loads just that cheque. It shows the last row (e.g. 1 row gives
            ' iCount 0) and disables add, repeat and multi-add while keeping navigation.
            If iID > 0 Then
                dt = objMain.GetReceivableChequesByID(iID)
                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
                EnableToolBar(False, True, True, True, True, True, False, True, True, True, True, False, False)
            Else
                FillRegisterCheque()
            End If
        Catch ex As Exception
            ' Every failure during loading ends here and is only logged with a timestamp, message
            ' and stack trace, so the form may open partly populated.
            WriteToLog(DateTime.Now.ToString + vbCr & vbLf & vbCr & vbLf & ex.Message & ex.StackTrace & vbCr & vbLf & "------------------------------" & vbCr & vbLf & vbCr & vbLf)
        End Try
    End Sub
    ''' <summary>
    ''' Each overlay control is added to PBCheque's controls and given a transparent background, so
    ''' the picture box paints behind it. Each is brought to front and placed at (10,10), all at the
    ''' same starting point. Exceptions are rethrown to the Load handler.
    ''' </summary>
    Private Sub transparentLabel()
        Try
            ''label
            PBCheque.Controls.Add(txtBeneficiaryName2)
            txtBeneficiaryName2.Parent = PBCheque
            txtBeneficiaryName2.BackColor = Color.Transparent
            txtBeneficiaryName2.BringToFront()
            txtBeneficiaryName2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtUnderlinecheck2)
            txtUnderlinecheck2.Parent = PBCheque
            txtUnderlinecheck2.BackColor = Color.Transparent
            txtUnderlinecheck2.BringToFront()
            txtUnderlinecheck2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtAccountNo2)
            txtAccountNo2.Parent = PBCheque
            txtAccountNo2.BackColor = Color.Transparent
            txtAccountNo2.BringToFront()
            txtAccountNo2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtduedate2)
            txtduedate2.Parent = PBCheque
            txtduedate2.BackColor = Color.Transparent
            txtduedate2.BringToFront()
            txtduedate2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtsignaturename2)
            txtsignaturename2.Parent = PBCheque
            txtsignaturename2.BackColor = Color.Transparent
            txtsignaturename2.BringToFront()
            txtsignaturename2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtCheckstatement2)
            txtCheckstatement2.Parent = PBCheque
            txtCheckstatement2.BackColor = Color.Transparent
            txtCheckstatement2.BringToFront()
            txtCheckstatement2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtCurrency2)
            txtCurrency2.Parent = PBCheque
            txtCurrency2.BackColor = Color.Transparent
            txtCurrency2.BringToFront()
            txtCurrency2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtPlace2)
            txtPlace2.Parent = PBCheque
            txtPlace2.BackColor = Color.Transparent
            txtPlace2.BringToFront()
            txtPlace2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtdate2)
            txtdate2.Parent = PBCheque
            txtdate2.BackColor = Color.Transparent
            txtdate2.BringToFront()
            txtdate2.Location = New Point(10, 10)


            PBCheque.Controls.Add(txtFullamount2)
            txtFullamount2.Parent = PBCheque
            txtFullamount2.BackColor = Color.Transparent
            txtFullamount2.BringToFront()
            txtFullamount2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtCorrectamount2)
            txtCorrectamount2.Parent = PBCheque
            txtCorrectamount2.BackColor = Color.Transparent
            txtCorrectamount2.BringToFront()
            txtCorrectamount2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtFractionalamount2)
            txtFractionalamount2.Parent = PBCheque
            txtFractionalamount2.BackColor = Color.Transparent
            txtFractionalamount2.BringToFront()
            txtFractionalamount2.Location = New Point(10, 10)

            PBCheque.Controls.Add(txtSpotting2)
            txtSpotting2.Parent = PBCheque
            txtSpotting2.BackColor = Color.Transparent
            txtSpotting2.BringToFront()
            txtSpotting2.Location = New Point(10, 10)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Switches the keyboard input language to the first installed one whose two-letter ISO name
    ''' contains `slan`. If none matches, the current one is kept.
    ''' </summary>
    Private Sub setLang(ByVal slan)
        For Each i As InputLanguage In InputLanguage.InstalledInputLanguages

            If i.Culture.TwoLetterISOLanguageName.Contains(slan) Then
                InputLanguage.CurrentInputLanguage = i
                Exit For
            End If

        Next
    End Sub
    ''' <summary>
    ''' Binds the currency combo to GetcurrencyRec with the same language-based display column rule
    ''' as the bank list. A failure is logged here and loading goes on.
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
            Dim dt As New DataTable : dt = objTools.GetcurrencyRec
            cmbcurrency.DataSource = dt

        Catch ex As Exception

            WriteToLog(DateTime.Now.ToString + vbCr & vbLf & vbCr & vbLf & ex.Message & ex.StackTrace & vbCr & vbLf & "------------------------------" & vbCr & vbLf & vbCr & vbLf)


        End Try
    End Sub
    ''' <summary>
    ''' Loads the cheques for `iNotebook` into the shared table. With rows, the last one is shown (5
    ''' rows gives iCount 4, iTotRecord 5) and all toolbar actions except save are enabled. With
    ''' none, the id and counter labels are blanked, the fields are cleared, and only add, check
    ''' exchange and multi-add remain enabled. Exceptions are rethrown to the caller.
    ''' </summary>
    Private Sub FillRegisterCheque()
        Try
            dt = New DataTable

            dt = objMain.GetReceivableCheques(iNotebook)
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
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Takes thirteen positional flags, so the argument order at each call must match this
    ''' signature. The save flag also shows the note label and enables the beneficiary and
    ''' cost-centre pickers.
    ''' </summary>
    Private Sub EnableToolBar(ByVal bSave As Boolean, ByVal bNext As Boolean, ByVal bPreivous As Boolean, ByVal bUpdate As Boolean, ByVal bSearch As Boolean, ByVal bDelete As Boolean, ByVal _bAdd As Boolean, ByVal _last As Boolean, ByVal _first As Boolean, ByVal bCheckExchange As Boolean, ByVal bPrint As Boolean, ByVal bRepeat As Boolean, ByVal bAddMlti As Boolean)
        btnsave.Enabled = bSave
        tslNote.Visible = bSave
        btnBeneficiaryName.Enabled = bSave
        btnCostCenter.Enabled = bSave
        btnnextrec.Enabled = bNext
        btnprevious.Enabled = bPreivous
        ' The update, add, repeat, delete and multi-add flags are honoured only while
        ' bDateValidUntil is true and iLevel is not 2. Otherwise those buttons are forced off
        ' whatever the caller passes.
        If bDateValidUntil = True AndAlso iLevel <> 2 Then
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
        ' One print flag drives both the single and the multi-print buttons.
        btnPrint.Enabled = bPrint
        TSBPrintMulti.Enabled = bPrint

    End Sub
    Dim iOrderOfPrint As Integer
    ''' <summary>
    ''' The print action starts as PrintToFile. The four line points start at the origin (0,0).
    ''' </summary>
    Dim printAction As Printing.PrintAction = Printing.PrintAction.PrintToFile
    Dim PrintPreviewDialog1 As New PrintPreviewDialog
    Dim line1Start As New Point(0, 0)
    Dim line1End As New Point(0, 0)
    Dim line2Start As New Point(0, 0)
    Dim line2End As New Point(0, 0)

End Class
