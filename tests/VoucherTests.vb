''' <summary>
''' Drives payment and receipt vouchers end to end. Data-layer calls insert a voucher whose id comes
''' back through iVoucherID, and each cheque inserted afterwards takes that id as its last argument
''' to link to it; the tests then read, edit and delete them. Form tests open the voucher, analysis
''' and printer forms on such data after setting shared globals such as language, CountryValue and
''' the licence fields. Printing goes to a PreviewPrintController, so pages are counted rather than
''' printed. One test calls the form's private Valid method through reflection.
''' </summary>
Public Class VoucherTests

    <Fact>
    Public Sub APaymentVoucherKeepsItsChequesAndIsFoundEditedAndDeleted()
        FreshDatabase()
        Dim iVoucherID As Integer
        ' iVoucherID receives the new voucher's id, and both cheques below pass it as their last
        ' argument.
        objMain.insertPaymentVouchers(1, 20260110, 1, "Ahmad Saleh", 1, 300, "1", 1, "Office supplies", 1, objMain.GetNextVoucherNoIDbyNootBook(1), iVoucherID, "Contract 77", "", "-1", "")
        Dim id As Long
        objMain.insertCheque("1", 20260201, "", "Ahmad Saleh", "150", "1", "Office supplies", "", "", 20260110, "", 0, False, "5001", "", "البنك العربي", 1, objMain.GetNextRegisterChequesNo(1), 20260110, 0, id, iVoucherID)
        objMain.insertCheque("1", 20260301, "", "Ahmad Saleh", "150", "1", "Office supplies", "", "", 20260110, "", 0, False, "5002", "", "البنك العربي", 1, objMain.GetNextRegisterChequesNo(1), 20260110, 0, id, iVoucherID)

        Assert.Equal(2, objMain.GetChequesbyVoucher(iVoucherID).Rows.Count)
        ' A search on the first word of the payee's name finds the voucher.
        Assert.Equal(iVoucherID, CInt(objMain.GetVoucherPaySearch(1, "Ahmad").Rows(0)("id")))
        ' The update keys on iVoucherID and changes the description and the legal-info text.
        objMain.updatePaymentVouchers(1, 20260110, 1, "Ahmad Saleh", 1, 300, "1", 1, "Rent", 1, 1, iVoucherID, "Contract 78", "", "-1", "")
        Assert.Equal("Contract 78", objMain.GetPaymentVouchers(1).Rows(0)("LegalInfo"))
        ' With one voucher in notebook 1, numbered 1 by the update, the next number is 2.
        Assert.Equal(2, objMain.GetNextVoucherNo(1))
        objMain.deletePaymentVouchers(iVoucherID)
        Assert.Equal(0, objMain.GetPaymentVouchers(1).Rows.Count)
    End Sub

    <Fact>
    Public Sub AReceiptVoucherKeepsItsKeepingPlaceAndTakesATextClientNameOnEdit()
        FreshDatabase()
        Dim iVoucherID As Integer
        ' The client is given as text in the second-to-last argument, and the keeping place 2 is
        ' the last argument.
        objMain.insertReceivableVouchers(1, 20260110, 1, "", 1, 200, "1", 1, "Rent", 1, 1, iVoucherID, "", "-1", "", "Khalid Omar", 2)
        Dim id As Long
        objMain.insertReceivableCheque("1", 20260210, "", "", "200", "1", "Rent", "", "", 20260110, "", 0, False, "7001", "", "البنك العربي", 1, objMain.GetNextReceivableChequesNo(1), 20260110, 0, id, 2, "", "Khalid Omar", iVoucherID)
        Assert.Equal(2, CInt(objMain.GetReceivableVouchers(1).Rows(0)("ChqKeeping")))

        ' Only the client text changes. The search then finds the new name in ClientName, and the
        ' linked cheque stays attached.
        objMain.updateReceivableVouchers(1, 20260110, 1, "", 1, 200, "1", 1, "Rent", 1, 1, iVoucherID, "", "-1", "", "Khalid O. Omar", 2)
        Assert.Equal("Khalid O. Omar", objMain.GetReceivableVouchersSearch(1, "Khalid").Rows(0)("ClientName"))
        Assert.Equal(1, objMain.GetReceivableChequesbyVoucher(iVoucherID).Rows.Count)
    End Sub

    <Fact>
    Public Sub TheReceiptVoucherFormShowsItsChequesKeepingPlace()
        FreshDatabase()
        ' The form's load reads the language and country globals. AddChqKeeping puts a keeping
        ' place into the table the combo box lists.
        language = "ar-JO" : CountryValue = 1
        objMain.AddChqKeeping("لدى البنك", "At the bank", "À la banque")
        Dim iVoucherID As Integer
        objMain.insertReceivableVouchers(1, 20260110, 1, "", 1, 200, "1", 1, "Rent", 1, 1, iVoucherID, "", "-1", "", "Khalid Omar", 2)
        Dim id As Long
        objMain.insertReceivableCheque("1", 20260210, "", "", "200", "1", "Rent", "", "", 20260110, "", 0, False, "7001", "", "البنك العربي", 1, objMain.GetNextReceivableChequesNo(1), 20260110, 0, id, 2, "", "Khalid Omar", iVoucherID)
        Dim f As New frmReceivableVouchers
        f.Show()
        ' The combo box shows the voucher's stored keeping place, 2.
        Assert.Equal(2, CInt(f.cmbkeeping.SelectedValue))
        ' Two rows in a row with no amount, one of them emptied, are both dropped before the
        ' voucher is checked.
        f.DGVPayVoucher.Rows.Add() : f.DGVPayVoucher.Rows.Add()
        f.DGVPayVoucher.Rows(1).Cells("Amount").Value = ""
        ' Valid is private, so it is called through reflection. It returns True and leaves one
        ' real row, the loaded cheque.
        Assert.True(CBool(GetType(frmReceivableVouchers).GetMethod("Valid", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)))
        Assert.Equal(1, f.DGVPayVoucher.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        f.Close()
    End Sub

    <Fact>
    Public Sub PaymentVoucherSettingsKeepAddMrAndPhraseAndAFontThePrinterCanRead()
        FreshDatabase()
        ' The font is stored in invariant "name, size" form, which the printer forms parse back.
        Dim sFont As String = ConvertFont.ConvertToInvariantString(New System.Drawing.Font("Arial", 14))
        objMain.UpdatePaymentVoucherSettings("Payment Voucher X", 1, "Tortetix Co.", sFont, "10", "15", 1, "Pay to")
        Dim dt As DataTable = objMain.GetPaymentVoucherSettings()
        ' Updating settings leaves exactly one row.
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Pay to", dt.Rows(0)("phrase"))
        Assert.Equal(1, CInt(dt.Rows(0)("AddMr")))
        ' frmPrinterVoucher.SetCompanyInfo reads "name,size" and drops "pt" from the size.
        Assert.Equal(14.0F, CSng(CStr(dt.Rows(0)("CompanyInfoFont")).Split(",")(1).Replace("pt", "")))
        ' The printers divide the margins by 10 to get centimetres.
        Assert.Equal(1.5, dt.Rows(0)("FooterMargin") / 10)
    End Sub

    <Fact>
    Public Sub TheMonthlyAndWeeklyAnalysesShowAClientsSums()
        FreshDatabase()
        Dim id As Long
        ' The live cheques for this client are 100 and 50 in the first month and 70 in the second.
        objMain.insertReceivableCheque("1", 20260105, "", "", "100", "1", "", "", "", 20260101, "", 0, False, "8001", "", "البنك العربي", 1, 1, 20260101, 0, id, 0, "", "Khalid Omar")
        objMain.insertReceivableCheque("1", 20260107, "", "", "50", "1", "", "", "", 20260101, "", 0, False, "8002", "", "البنك العربي", 1, 2, 20260101, 0, id, 0, "", "Khalid Omar")
        objMain.insertReceivableCheque("1", 20260210, "", "", "70", "1", "", "", "", 20260101, "", 0, False, "8003", "", "البنك العربي", 1, 3, 20260101, 0, id, 0, "", "Khalid Omar")
        ' Deleted cheques are neither summed nor listed.
        objMain.insertReceivableCheque("1", 20260106, "", "", "999", "1", "", "", "", 20260101, "", 0, False, "8004", "", "البنك العربي", 1, 4, 20260101, 0, id, 0, "", "Khalid Omar")
        ' id holds the cheque just inserted, so each delete removes the one above it: the 999
        ' cheque, then the other client's 40.
        objMain.deleteReceivableCheque(id, "admin")
        objMain.insertReceivableCheque("1", 20260106, "", "", "40", "1", "", "", "", 20260101, "", 0, False, "8005", "", "البنك العربي", 1, 5, 20260101, 0, id, 0, "", "Nadia Saleh")
        objMain.deleteReceivableCheque(id, "admin")

        Dim m As New frmMonthlyCustomerAnalysisReceivable
        ' The bank and date range are set before Show, and the grid is filled when the form shows.
        m.iBank = 1 : m.sDate = New Date(2026, 1, 1) : m.eDate = New Date(2026, 6, 30)
        m.Show()
        ' Column 1 holds the client, and columns 2 and 3 hold the two monthly sums, 150 and 70.
        Assert.Equal("Khalid Omar", m.DGVPayCheq.Rows(0).Cells(1).Value)
        Assert.Equal(150.0, CDbl(m.DGVPayCheq.Rows(0).Cells(2).Value))
        Assert.Equal(70.0, CDbl(m.DGVPayCheq.Rows(0).Cells(3).Value))
        ' The other client had only a deleted cheque, so no row names it.
        Assert.DoesNotContain("Nadia Saleh", m.DGVPayCheq.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells(1).Value)))
        m.Close()

        Dim w As New frmWeeklyCustomerAnalysisReceivable
        ' Over this seven-day window, the cheque due on the first day lands in column 2 and the
        ' one due two days later in column 4.
        w.iBank = 1 : w.sDate = New Date(2026, 1, 5) : w.eDate = w.sDate.AddDays(6)
        w.Show()
        Assert.Equal(100.0, CDbl(w.DGVPayCheq.Rows(0).Cells(2).Value))
        Assert.Equal(50.0, CDbl(w.DGVPayCheq.Rows(0).Cells(4).Value))
        w.Close()
    End Sub

    <Fact>
    Public Sub AChequeRowRemovedFromAnEditedVoucherIsDeletedWithIt()
        FreshDatabase()
        language = "ar-JO" : CountryValue = 1
        iDateValidUntil = 7 : bActiveDemo = False : iLicType = 3
        ' frmM is built only if an earlier test left none.
        If frmM Is Nothing Then frmM = New frmMain
        Dim rid, pid As Integer, id As Long
        ' Each voucher gets two cheques, 200 and 100, totalling its 300.
        objMain.insertReceivableVouchers(1, 20260110, 1, "", 1, 300, "1", 1, "Rent", 1, 1, rid, "", "-1", "", "Khalid Omar", 2)
        objMain.insertReceivableCheque("1", 20260210, "", "", "200", "1", "Rent", "", "", 20260110, "", 0, False, "7001", "", "البنك العربي", 1, 1, 20260110, 0, id, 2, "", "Khalid Omar", rid)
        objMain.insertReceivableCheque("1", 20260310, "", "", "100", "1", "Rent", "", "", 20260110, "", 0, False, "7002", "", "البنك العربي", 1, 2, 20260110, 0, id, 2, "", "Khalid Omar", rid)
        objMain.insertPaymentVouchers(1, 20260110, 1, "Ahmad Saleh", 1, 300, "1", 1, "Office", 1, 1, pid, "", "", "-1", "")
        objMain.insertCheque("1", 20260201, "", "Ahmad Saleh", "200", "1", "Office", "", "", 20260110, "", 0, False, "5001", "", "البنك العربي", 1, 1, 20260110, 0, id, pid)
        objMain.insertCheque("1", 20260301, "", "Ahmad Saleh", "100", "1", "Office", "", "", 20260110, "", 0, False, "5002", "", "البنك العربي", 1, 2, 20260110, 0, id, pid)
        ' The timer closes the modal notices that saving shows, and it is stopped after the loop.
        Dim t = CloseMessagesSoon()
        ' The loop variable's type accepts frmPaymentVouchers, so that form derives from
        ' frmReceivableVouchers and both run the same steps.
        For Each f As frmReceivableVouchers In {New frmReceivableVouchers, New frmPaymentVouchers}
            f.Show()
            ' In edit mode, row 1 (the 100 cheque) is removed and the amount lowered to the
            ' remaining 200 before saving.
            f.btnupdate.PerformClick()
            f.DGVPayVoucher.Rows.RemoveAt(1)
            f.txtAmount.Text = "200"
            f.btnsave.PerformClick()
            f.Close()
        Next
        t.Stop()
        ' Each voucher keeps one cheque, so saving deleted the removed row's cheque.
        Assert.Equal(1, objMain.GetReceivableChequesbyVoucher(rid).Rows.Count)
        Assert.Equal(1, objMain.GetChequesbyVoucher(pid).Rows.Count)
    End Sub

    <Fact>
    Public Sub TheVoucherFormShowsAChequesBankByName()
        FreshDatabase()
        language = "ar-JO" : CountryValue = 1
        Dim iVoucherID As Integer
        objMain.insertPaymentVouchers(1, 20260110, 1, "Ahmad Saleh", 1, 150, "1", 1, "Office", 1, 1, iVoucherID, "", "", "-1", "")
        Dim id As Long
        objMain.insertCheque("1", 20260201, "", "Ahmad Saleh", "150", "1", "Office", "", "", 20260110, "", 0, False, "5001", "", "البنك العربي", 1, 1, 20260110, 0, id, iVoucherID)
        Dim f As New frmPaymentVouchers
        f.Show()
        ' saverecord stores the cell's EditedFormattedValue as the cheque's BankName.
        Assert.Equal("البنك العربي", f.DGVPayVoucher.Rows(0).Cells("BankName").EditedFormattedValue)
        f.Close()
    End Sub

    <Fact>
    Public Sub APaymentVoucherWithALongDescriptionPrintsItsChequeOnASecondPage()
        FreshDatabase()
        language = "ar-JO"
        ' The grid holds one cheque row. The 900-word description pushes it past the first page.
        Dim grid As New DataGridView With {.AllowUserToAddRows = False, .ColumnCount = 4}
        grid.Rows.Add("5001", "البنك العربي", "20260201", "150")
        Dim p As New frmPrinterVoucher
        p.DGVPayCheq = grid
        p.Desc = String.Join(" ", Enumerable.Repeat("وصف", 900))
        Dim preview As New System.Drawing.Printing.PreviewPrintController
        p.PrintDocument1.PrintController = preview
        p.PrintDocument1.Print()
        Assert.Equal(2, preview.GetPreviewPageInfo().Length)
    End Sub

    <Fact>
    Public Sub AReceiptVoucherWithATallHeaderPrintsItsChequeOnASecondPage()
        FreshDatabase()
        language = "ar-JO"
        objMain.UpdateReceiptVoucherSettings("سند قبض", 0, "", "", "100", "0")
        ' Header lines at 48pt make the header tall enough to push the cheque to a second page.
        objMain.AddReceiptVoucherHeader("شركة", "عمان", "الأردن", "هاتف", "Arial,48pt", "Arial,48pt", "Arial,48pt", "Arial,48pt", 2, 2, 2, 2, 2, "")
        Dim grid As New DataGridView With {.AllowUserToAddRows = False, .ColumnCount = 4}
        grid.Rows.Add("7001", "البنك العربي", "20260210", "200")
        Dim p As New frmPrinterVoucherReceipt
        p.DGVPayCheq = grid
        Dim preview As New System.Drawing.Printing.PreviewPrintController
        p.PrintDocument1.PrintController = preview
        p.PrintDocument1.Print()
        Assert.Equal(2, preview.GetPreviewPageInfo().Length)
    End Sub

    <Fact>
    Public Sub TheAmountIsWrittenInWordsInTheVoucherCurrency()
        ' ZALRETRA writes 300 in currency 1 as text holding the Arabic word for three hundred.
        Assert.Contains("ثلاثمائة", ZALRETRA(300, 1, False, True))
        ' The alternative hundred spelling joins eight as one word too.
        bMaaaTafqeetReceivable = True
        Assert.Contains("ثمانمئة", ZALRETRA(800, 1, False, True))
        ' Resets the global so other tests use the default spelling.
        bMaaaTafqeetReceivable = False
        Assert.Contains("Three Hundred", ZALRETRAEnglish(300, 1, False, True), StringComparison.OrdinalIgnoreCase)
    End Sub
End Class
