Imports System.Drawing.Printing

''' <summary>
''' The payment cheque table and what hangs off it: table with totals, table
''' print, execution, deleted cheques, payee report, settings, payees and cost centres, counters.
''' </summary>
Public Class PaymentTableTests

    ''' <summary>
    ''' Inserts one payment cheque through objMain.insertCheque and returns the id that the call
    ''' writes into its last argument. The cheque date is passed twice, as cheque date and as a
    ''' later date, in yyyyMMdd integer form. Every cheque gets the issue date 20260101 and a
    ''' register number taken from GetNextRegisterChequesNo(1) at each call.
    ''' </summary>
    Private Function AddCheque(ByVal no As String, ByVal payee As String, ByVal amount As String, ByVal currency As String, ByVal chqDate As Date) As Long
        Dim id As Long
        ' Turning the yyyyMMdd text into an integer gives the date form the other calls in these
        ' tests use; for example, #2/3/2026# becomes 20260203.
        Dim d As Integer = CInt(chqDate.ToString("yyyyMMdd"))
        objMain.insertCheque("1", d, "عمان", payee, amount, currency, "", "", "سامي", d, "", "0", False, no, "", "البنك العربي", 1, objMain.GetNextRegisterChequesNo(1), 20260101, 0, id)
        Return id
    End Function

    ''' <summary>
    ''' Each test starts from a fresh database and resets the globals that another test may have
    ''' changed. The main form is built last, after language, the flags and the level are set.
    ''' </summary>
    Private Sub Start(Optional ByVal lang As String = "ar-JO")
        FreshDatabase()
        language = lang
        bThousandcommaTable = False
        bDateValidUntil = True
        iLevel = 0
        frmM = New frmMain
    End Sub

    ''' <summary>
    ''' Keeps the rows whose text in column col starts with the total label and writes each one as
    ''' "label=amount", with the amount taken from the next column through CDbl. For example, 150.5
    ''' + 49.5 is written as "...=200", with no decimals.
    ''' </summary>
    Private Function TotalRows(ByVal dt As DataTable, ByVal col As Integer) As List(Of String)
        Return dt.Rows.Cast(Of DataRow)().Where(Function(r) Convert.ToString(r(col)).StartsWith("المجموع")).Select(Function(r) CStr(r(col)) & "=" & CDbl(r(col + 1))).ToList()
    End Function

    <Fact>
    Public Sub TheSearchOpensTheTableWithTheFoundChequesAndATotalPerCurrency()
        Start()
        AddCheque("1", "Ahmad", "150.5", "1", #1/10/2026#)
        AddCheque("2", "Ahmad", "49.5", "1", #1/20/2026#)
        AddCheque("3", "Ahmad", "300", "2", #2/1/2026#)
        AddCheque("4", "Sami", "10", "1", #2/2/2026#)
        ' AddCheque gives every cheque the issue date 20260101. This direct update moves the fifth
        ' cheque back to 20251201, so only the issue-date filter can leave it out.
        objMain.GetDataTable("update RegisterCheques set issuedate=20251201 where id=" & AddCheque("5", "Ahmad", "1000", "1", #2/3/2026#))
        Dim s As New frmPayCheqTableSearch
        s.Show()
        s.txtPayee.Text = "Ahmad"
        ' A cheque issued before the narrowed issue-date range is left out of the rows and the totals.
        s.DTPIssuedDateStart.Value = #1/1/2026#
        s.btnOK.PerformClick()
        Dim dt As DataTable = _frmPayCheqTable.dt
        ' The expected count is the three found cheques, one further row and the two per-currency
        ' total rows checked below.
        Assert.Equal(3 + 1 + 2, dt.Rows.Count)
        ' In the table, the total labels sit in column 3 and their amounts in column 4.
        Dim totals = TotalRows(dt, 3)
        Assert.Equal(2, totals.Count)
        ' In currency 1, 150.5 + 49.5 = 200. The cheque of 10 is for another payee, and the cheque
        ' of 1000 is outside the issue range.
        Assert.Contains("المجموع " & objMain.GetCurrencyDesc(1) & "=200", totals)
        Assert.Contains("المجموع " & objMain.GetCurrencyDesc(2) & "=300", totals)
        ' The search opens the table as the selected tab of the main form. payReport stays False
        ' because this is the table, not the payee report.
        Assert.Equal(ResCheque.GetString("PayCheqTable"), frmM.TabControl1.SelectedTab.Text)
        Assert.False(payReport)
        _frmPayCheqTable.Close()
    End Sub

    <Fact>
    Public Sub TheTablePrintsOnOnePageWithoutAnError()
        Start()
        AddCheque("1", "Ahmad", "150.5", "1", #1/10/2026#)
        Dim sSql As String = ""
        Dim t As New frmPayCheqTable
        t.dt = objMain.GetChequesbyValue(-1, "", 20260101, 20261231, "", sSql, 0, 0, "", 0, "", 0, 0, "")
        t.Show()
        Dim p As New frmPayPrinter
        p.DGVPayCheq = t.DGVPayCheq
        p.sSource = "Pay"
        p.Show()
        ' A PreviewPrintController renders the pages to images instead of a printer, so the page
        ' count can be read back after Print.
        Dim preview As New PreviewPrintController
        p.PrintDocument1.PrintController = preview
        p.PrintDocument1.Print()
        Dim pages = preview.GetPreviewPageInfo()
        Assert.Equal(1, pages.Length)
        ' The test relies on ErrorLog.txt under Module1.FilePath not existing after printing to
        ' show that nothing was logged.
        Assert.False(File.Exists(Path.Combine(Module1.FilePath, "ErrorLog.txt")))
        t.Close()
    End Sub

    <Fact>
    Public Sub ExecutingATickedDueChequeMarksItPaidAndTakesItOffTheCounters()
        Start()
        ' One cheque was due yesterday and the other falls due in ten days.
        Dim due As Long = AddCheque("1", "Ahmad", "100", "1", Now.Date.AddDays(-1))
        AddCheque("2", "Ahmad", "50", "1", Now.Date.AddDays(10))
        Dim f As New frmPaymentCheque
        f.Show()
        ' The list opens showing only the cheque that is already due; RBAll widens it to both
        ' cheques.
        Assert.Equal(1, f.DGVPayCheq.Rows.Count)
        f.RBAll.Checked = True
        Assert.Equal(2, f.DGVPayCheq.Rows.Count)
        Dim dueRow As Integer = f.DGVPayCheq.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(r.Cells("id").Value) = due).Index
        ' OnCellClick is protected, so reflection raises a click on column 0 of the due row, as a
        ' user ticking its box would.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DGVPayCheq, {New DataGridViewCellEventArgs(0, dueRow)})
        Assert.Equal("1", f.lblCount.Text)
        ' The timer from CloseMessagesSoon runs only around the execute click and is stopped right
        ' after it.
        Dim t = CloseMessagesSoon()
        f.btnOk.PerformClick()
        t.Stop()
        Dim row As DataRow = objMain.GetDataTable("select ChequeStatus, implementeddate from RegisterCheques where id=" & due).Rows(0)
        ' Status 1 and today's yyyyMMdd in implementeddate are what mark the cheque as paid.
        Assert.Equal(1, CInt(row(0)))
        Assert.Equal(Now.ToString("yyyyMMdd"), CStr(row(1)))
        ' With RBAll still checked, only the unpaid cheque due in ten days is left, and the tick
        ' count is cleared.
        Assert.Equal(1, f.DGVPayCheq.Rows.Count)
        Assert.Equal("", f.lblCount.Text)
        ' The 30-day counter on the main form now holds only the cheque of 50.
        Assert.Equal("50", frmM.lbl30Days.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheExecutionListShowsItsDueChequesTextWhenItFirstOpens()
        Start()
        AddCheque("1", "Ahmad", "100", "1", Now.Date.AddDays(-1))
        Dim f As New frmPaymentCheque
        f.Show()
        ' Mono draws no text in a row lower than a line of its font and padding.
        Dim style As DataGridViewCellStyle = f.DGVPayCheq.Rows(0).Cells(0).InheritedStyle
        ' The row must be at least one text line of its inherited font plus its vertical padding
        ' in height; 1000 is only a loose upper limit for InRange.
        Assert.InRange(f.DGVPayCheq.Rows(0).Height, TextRenderer.MeasureText("Ag", style.Font).Height + style.Padding.Vertical, 1000)
        f.Close()
    End Sub

    <Fact>
    Public Sub AChequeNumberTypedWithAThousandsCommaIsFound()
        Start()
        AddCheque("1000", "Ahmad", "100", "1", Now.Date.AddDays(-1))
        ' Cheque number 1000 is stored without separators. Both lookups must still find it when it
        ' is typed as "1,000".
        Assert.Equal(1, objMain.GetChequesPaymentCheque(True, "1,000").Rows.Count)
        Assert.Equal(1, objMain.GetChequesPaymentDaily("", "1,000", -1).Rows.Count)
    End Sub

    <Fact>
    Public Sub ADeletedChequeIsListedApartAndComesBackWhenRestored()
        Start()
        ' Both cheques fall due tomorrow, so both count toward the waiting sum two days ahead.
        Dim id As Long = AddCheque("1", "Ahmad", "100", "1", Now.Date.AddDays(1))
        AddCheque("2", "Sami", "50", "1", Now.Date.AddDays(1))
        objMain.deleteCheque(id, "admin")
        Dim f As New frmPayCheqDeletedTable
        f.dt = objMain.GetChequesDeleted()
        f.Show()
        Assert.Equal(1, f.DGVPayCheq.Rows.Count)
        ' The deleted list shows who deleted the cheque, as given in deleteCheque's second
        ' argument.
        Assert.Equal("admin", f.DGVPayCheq.Rows(0).Cells("deletedby").Value)
        ' With the deleted cheque left out, only 50 is waiting; after RestoreCheque the sum is 100
        ' + 50 = 150.
        Assert.Equal(50, objMain.getSumChequeWaitNo(CInt(Now.Date.AddDays(2).ToString("yyyyMMdd"))))
        objMain.RestoreCheque(id)
        Assert.Equal(0, objMain.GetChequesDeleted().Rows.Count)
        Assert.Equal(150, objMain.getSumChequeWaitNo(CInt(Now.Date.AddDays(2).ToString("yyyyMMdd"))))
        f.Close()
    End Sub

    <Fact>
    Public Sub ThePayeeReportOpensWithThePayeesChequesByStatusAndTheirTotals()
        Start()
        AddCheque("1", "Ahmad", "100", "1", #1/10/2026#)
        AddCheque("2", "Ahmad", "50", "2", #1/11/2026#)
        ' Marking cheque 3 as paid gives the payee two pending cheques in two currencies and one
        ' paid cheque.
        objMain.UpdateChequesPaymentStatus(AddCheque("3", "Ahmad", "30", "1", #1/12/2026#))
        AddCheque("4", "Sami", "70", "1", #1/13/2026#)
        objMain.deleteCheque(AddCheque("5", "Omar", "20", "1", #1/14/2026#), "admin")
        ' A payee whose only cheque is deleted has nothing to report.
        Assert.Equal(0, objMain.GetChequesbyPayee("Omar", "").Rows.Count)
        Dim r As New frmReportPayCheq
        r.Show()
        r.txtPayee.Text = "Ahmad"
        r.btnOK.PerformClick()
        ' The report path sets payReport to True and passes the typed payee to the report form.
        Assert.True(payReport)
        Assert.Equal("Ahmad", _frmReportPayCheqTable.sPayeeName)
        Assert.Equal(ResCheque.GetString("tpcc"), frmM.TabControl1.SelectedTab.Text)
        ' The report shown on its own, as its tab shows it.
        Dim rep As New frmReportPayCheqTable
        rep.sPayeeName = "Ahmad"
        rep.Show()
        ' The pending grid holds 2 cheques, 1 further row and 2 currency totals. The paid grid
        ' holds 1 cheque, 1 further row and 1 total, and its totals sit in column 2, not column 3.
        Assert.Equal(2 + 1 + 2, rep.DGVCheqPending.Rows.Count)
        Assert.Equal(1 + 1 + 1, rep.DGVCheqPayed.Rows.Count)
        Assert.Equal({"المجموع " & objMain.GetCurrencyDesc(1) & "=30"}, TotalRows(CType(rep.DGVCheqPayed.DataSource, DataTable), 2).ToArray())
        Assert.Equal(1, rep.DGVCheqCanceled.Rows.Count)
        rep.Close()
    End Sub

    <Fact>
    Public Sub ChequeSettingsAreSavedAndTheWordsSymbolIsLoadedAgainAtStart()
        Start()
        Dim f As New frmPaySettings
        f.Show()
        ' These four boxes are saved together when OK is clicked, and the saved row is read back
        ' below.
        f.txtsymboltafqeet.Text = "#"
        f.CkBHideCurrency.Checked = True
        f.txtPlace.Text = "Amman"
        f.txtMaxNodigits.Text = "6"
        f.btnOk.PerformClick()
        Dim row As DataRow = objMain.GetPaymentSettings().Rows(0)
        Assert.Equal("#", row("Symboltafqeet"))
        Assert.Equal(1, CInt(row("HideCurrency")))
        Assert.Equal("Amman", row("Place"))
        ' Saving also updates the global bHideCurrency, not only the database row.
        Assert.True(bHideCurrency)
        ' The globals are cleared before the main form's private fillPaymentSettings is called,
        ' which proves that it reloads them from the saved settings.
        Symboltafqeet = "" : sMaxNodigits = ""
        GetType(frmMain).GetMethod("fillPaymentSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmM, Nothing)
        Assert.Equal("#", Symboltafqeet)
        Assert.Equal("6", sMaxNodigits)
        ' sMaxNodigits is a global, so it is cleared again before another test can see it.
        sMaxNodigits = ""
    End Sub

    <Fact>
    Public Sub TableSettingsSaveTheSevenFlagsAndTheTableShowsTheChosenColumns()
        Start()
        Dim f As New frmPaymentTableSettings
        f.Show()
        f.CkBShowSignCheqTable.Checked = True
        f.CkBShowNameCostCenter.Checked = True
        f.CkBShowCodeCostCenter.Checked = False
        f.CkBShowCurrency.Checked = True
        f.btnOk.PerformClick()
        Dim row As DataRow = objMain.GetPaymentSettings().Rows(0)
        ' The seven flags are read in this fixed column order. The thousand comma stays 0 from
        ' Start, and the boxes not touched here are saved as 0.
        Assert.Equal({0, 1, 1, 0, 0, 0, 1}, {"ThousandcommaTable", "ShowSignCheqTable", "ShowNameCostCenter", "ShowCodeCostCenter", "ShowIssuancedate", "ShowExecutiondate", "ShowCurrency"}.Select(Function(c) CInt(row(c))).ToArray())
        Assert.True(bShowSignCheqTable AndAlso bShowNameCostCenter AndAlso bShowCurrency AndAlso Not bShowCodeCostCenter)
        Dim t As New frmPayCheqTable
        t.Show()
        ' Each flag maps to a grid column: signature to signaturename, cost-centre name to Name,
        ' cost-centre code to CostCenterID, and the issue date to Issuancedate.
        Assert.True(t.DGVPayCheq.Columns("signaturename").Visible)
        Assert.True(t.DGVPayCheq.Columns("Name").Visible)
        Assert.False(t.DGVPayCheq.Columns("CostCenterID").Visible)
        Assert.False(t.DGVPayCheq.Columns("Issuancedate").Visible)
        t.Close()
    End Sub

    <Fact>
    Public Sub ThousandCommasInTheTableKeepTheIssueAndExecutionDates()
        Start()
        ' The cheque is marked paid so that it gets today as its implemented date.
        objMain.UpdateChequesPaymentStatus(AddCheque("1", "Ahmad", "1500", "1", #1/10/2026#))
        bThousandcommaTable = True
        Dim sSql As String = ""
        Dim row As DataRow = objMain.GetChequesbyValue(-1, "", 20260101, 20261231, "", sSql, 0, 0, "", 0, "", 0, 0, "").Rows(0)
        ' With the flag on, the amount 1500 comes back as the text "1,500". The integer dates
        ' 20260101 and today still come back as yyyy/MM/dd text, not as grouped numbers.
        Assert.Equal("1,500", row("Amount"))
        Assert.Equal("2026/01/01", row("issuedate"))
        Assert.Equal(Now.ToString("yyyy/MM/dd"), row("implementeddate"))
        ' The global is reset so that later tests read ungrouped amounts.
        bThousandcommaTable = False
    End Sub

    <Fact>
    Public Sub PayeesAndCostCentresAreAddedAndEditedAndPayeesClearedAll()
        Start()
        ' The timer closes any notice that the saves below show, and it is stopped before the
        ' asserts.
        Dim t = CloseMessagesSoon()
        Dim p As New FrmPayees
        p.Show()
        p.btnadd.PerformClick()
        p.txtPayeeName.Text = "Ahmad"
        p.txtPayeeID.Text = "77"
        p.btnsave.PerformClick()
        ' Update and then save edits the payee that was just added, replacing its name.
        p.btnupdate.PerformClick()
        p.txtPayeeName.Text = "Ahmad Mahmoud"
        p.btnsave.PerformClick()
        Dim c As New FrmCostCenter
        c.Show()
        c.btnadd.PerformClick()
        c.txtCostCenterName.Text = "Head office"
        c.txtCostCenterID.Text = "100"
        c.btnsave.PerformClick()
        t.Stop()
        ' Skip(1) leaves out the first column; the remaining values are the name and the number,
        ' joined for a single comparison.
        Assert.Equal("Ahmad Mahmoud|77", String.Join("|", objMain.GetPayees().Rows(0).ItemArray.Skip(1)))
        Assert.Equal("Head office|100", String.Join("|", objMain.GetCostCenter().Rows(0).ItemArray.Skip(1)))
        ' deleteallPayees clears the whole payee list, not only the payee added here.
        objMain.deleteallPayees()
        Assert.Equal(0, objMain.GetPayees().Rows.Count)
        p.Close()
        c.Close()
    End Sub

    <Fact>
    Public Sub TheDueCountersFollowDeletionRestoreAndExecution()
        Start()
        ' The first cheque falls due tomorrow; the second falls due in 20 days, in another
        ' currency.
        Dim soon As Long = AddCheque("1", "Ahmad", "100", "1", Now.Date.AddDays(1))
        AddCheque("2", "Ahmad", "50", "2", Now.Date.AddDays(20))
        frmM.fillChequeWaitNo()
        ' fillChequeWaitNo recomputes the counters. The 100 falls within 3 and within 7 days, and
        ' 30 days holds 100 + 50 = 150, added across currencies.
        Assert.Equal({"100", "100", "150"}, {frmM.lbl3Days.Text, frmM.lbl7Days.Text, frmM.lbl30Days.Text})
        objMain.deleteCheque(soon, "admin")
        frmM.fillChequeWaitNo()
        ' After the deletion, only the cheque of 50 is left, in the 30-day counter.
        Assert.Equal({"0", "50"}, {frmM.lbl3Days.Text, frmM.lbl30Days.Text})
        objMain.RestoreCheque(soon)
        ' Restoring alone would bring the 100 back. Marking it paid straight after keeps it off
        ' the counters, so the values match the deleted state.
        objMain.UpdateChequesPaymentStatus(soon)
        frmM.fillChequeWaitNo()
        Assert.Equal({"0", "50"}, {frmM.lbl3Days.Text, frmM.lbl30Days.Text})
    End Sub
    <Fact>
    Public Sub AChequeOpenedFromTheTableGoesBackToTheTableWhateverReportWasOpenedBefore()
        Start()
        AddCheque("1", "Ahmad", "100", "1", #1/10/2026#)
        Dim sSql As String = ""
        Dim t As New frmPayCheqTable
        t.dt = objMain.GetChequesbyValue(-1, "", 20260101, 20261231, "", sSql, 0, 0, "", 0, "", 0, 0, "")
        ' The table keeps the query text that GetChequesbyValue left in sSql.
        t.sSql = sSql
        ' Registering t as the open table and clearing the report form sets up the state that the
        ' return path reads.
        _frmPayCheqTable = t
        _frmReportPayCheqTable = Nothing
        t.Show()
        ' payReport is forced to True, as if the payee report had been opened last; opening a
        ' cheque from the table must reset it to False.
        payReport = True
        t.TSBOpenCheq.PerformClick()
        Assert.False(payReport)
        ' The opened cheque is the only FrmRegistercheks on the last tab page.
        Dim reg As FrmRegistercheks = frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.OfType(Of FrmRegistercheks)().Single()
        reg.btnExit.PerformClick()
        ' Exiting the cheque closes its tab, which leaves no tab open.
        Assert.Equal(0, frmM.TabControl1.TabPages.Count)
        ' After the return, the table's data still ends with the grand-total row in column 3.
        Assert.Equal("مجموع", t.dt.Rows(t.dt.Rows.Count - 1)(3))
        t.Close()
    End Sub
End Class
