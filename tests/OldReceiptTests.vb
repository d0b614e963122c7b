''' <summary>
''' The older receipt family ("payable" forms, table PayableCheques), shown when
''' ReceivableSettings.OldFormReceipt is 1.
''' </summary>
Public Class OldReceiptTests

    ''' <summary>Saves a pending cheque of the old family in book 1 and returns its id.</summary>
    Private Function SaveCheque(chqNo As String, client As String, amount As String, Optional chqDate As Integer = 20260110, Optional voucherId As Integer = 0, Optional notes As String = "", Optional keeping As Integer = 1) As Integer
        Dim id As Integer
        ' The cheque's serial in book 1 comes from GetNextPayableChequesNo(1), and dates are
        ' passed as yyyyMMdd integers, so the default chqDate 20260110 is 10 January 2026. The
        ' amount is passed as text. The variable id is handed to the insert and then returned, and
        ' the tests use that value as the saved cheque's id.
        objMain.insertPayableCheque(objMain.GetNextPayableChequesNo(1), "1", "البنك العربي", chqNo, "0", notes, chqDate, client, amount, "1", "دفعة", 20260101, False, "", keeping, "في الصندوق", 1, id, voucherId)
        Return id
    End Function

    <Fact>
    Public Sub AChequeSavedInABookIsListedFoundAndDeleted()
        ' Every test starts from FreshDatabase, so counts such as 1 and 0 describe only the rows
        ' this test saved.
        FreshDatabase()
        Dim id = SaveCheque("5001", "أحمد", "250.5")
        Assert.Equal(1, objMain.GetpayableCheques(1).Rows.Count)
        ' A search for the number "5001" in book 1 must return the row whose id the insert gave
        ' back.
        Assert.Equal(id, CInt(objMain.GetPayableChequesSearch(1, "5001").Rows(0)("id")))
        objMain.deletePayableCheque(id)
        Assert.Equal(0, objMain.GetpayableCheques(1).Rows.Count)
    End Sub

    <Fact>
    Public Sub TheSameNumberBankAndClientIsADuplicateExceptForTheChequeItself()
        FreshDatabase()
        Dim id = SaveCheque("5001", "أحمد", "250.5")
        ' The last argument is an id to leave out of the check. With 0, the cheque just saved
        ' counts as a duplicate of the same number and client.
        Assert.True(objMain.CheckpayableCheques("5001", 1, "أحمد", 0))
        ' Passing the cheque's own id leaves it out, so editing a cheque is not refused as a
        ' duplicate of itself.
        Assert.False(objMain.CheckpayableCheques("5001", 1, "أحمد", id))
        ' The same number for a different client is not a duplicate.
        Assert.False(objMain.CheckpayableCheques("5001", 1, "سامي", 0))
    End Sub

    <Fact>
    Public Sub ABookIsAddedRenamedAndDeleted()
        FreshDatabase()
        objMain.AddPayableBook("دفتر 2")
        ' GetPayableBook(0) is used here to list every book, and DataTable.Select picks the new
        ' one by name. Select returns an array, so (0) takes its first match.
        Dim book = objMain.GetPayableBook(0).Select("name='دفتر 2'")(0)
        objMain.UpdatePayableBook("دفتر الفرع", CInt(book("id")))
        Assert.Equal("دفتر الفرع", objMain.GetPayableBook(0).Select("id=" & book("id").ToString)(0)("name"))
        objMain.DelPayableBook(CInt(book("id")))
        ' One book remains after the delete: the one present in a fresh database.
        Assert.Equal(1, objMain.GetPayableBook(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub TheTableListsTheChequesWithTheirTotalPerCurrency()
        FreshDatabase()
        ' The language is Arabic, so the status column is filled with the Arabic pending text
        ' checked below.
        language = "ar-JO"
        SaveCheque("5001", "أحمد", "250.5")
        SaveCheque("5002", "سامي", "1000")
        Dim sSql As String = ""
        ' An account of -1, empty texts and status 0 filter nothing, so both cheques dated inside
        ' 2026 are returned. The same sSql variable is then handed to the sum query.
        Dim dt = objMain.GetPayableChequesbyValue(-1, "", 20260101, 20261231, "", sSql, 0)
        Dim dtSum = objMain.GetPayableChequesbyValueSum(-1, "", 20260101, 20261231, "", sSql, 0)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("معلق", dt.Rows(0)("ChequeStatus"))
        ' The sum row adds both amounts: 250.5 + 1000 = 1250.5.
        Assert.Equal(1250.5, CDbl(dtSum.Rows(0)(0)))
        Dim f As New frmPayableCheqTable
        ' The table is handed to the form before Show, and the grid shows it in saved order, so
        ' row 1 is the second cheque.
        f.dt = dt
        f.Show()
        Assert.Equal("5002", f.DGVPayCheq.Rows(1).Cells("ChequeNo").Value.ToString)
        f.Close()
    End Sub

    <Fact>
    Public Sub StatusZeroMeansAnyStatusAndOtherIndexesAreOneAboveTheStoredStatus()
        FreshDatabase()
        Dim id = SaveCheque("5001", "أحمد", "250.5")
        SaveCheque("5002", "سامي", "1000")
        ' Only the first cheque's stored status is changed; the second keeps the stored status of
        ' a new cheque.
        objMain.UpdateChequesPayableStatus(id)
        Dim sSql As String = ""
        ' Index 0 returns both. Index 1 matches the cheque still at stored status 0, which is
        ' 5002. Index 2 matches stored status 1, which is 5001.
        Assert.Equal(2, objMain.GetPayableChequesbyValue(-1, "", 20260101, 20261231, "", sSql, 0).Rows.Count)
        Assert.Equal("5002", objMain.GetPayableChequesbyValue(-1, "", 20260101, 20261231, "", sSql, 1).Rows(0)("ChqNo").ToString)
        Assert.Equal("5001", objMain.GetPayableChequesbyValue(-1, "", 20260101, 20261231, "", sSql, 2).Rows(0)("ChqNo").ToString)
    End Sub

    <Fact>
    Public Sub TickedDueChequesAreDeposited()
        FreshDatabase()
        language = "ar-JO"
        ' The main form is created once, if no earlier test has created it.
        If frmM Is Nothing Then frmM = New frmMain
        Dim id = SaveCheque("5001", "أحمد", "250.5", 20260110)
        ' A due date of 29991231 keeps this cheque out of the list of cheques due by today.
        SaveCheque("5002", "سامي", "1000", 29991231)
        Dim f As New frmPaymentPayableCheque
        f.Show()
        ' Only the cheque due by today is offered until "all" is chosen.
        Assert.Equal(1, f.DGVPayCheq.Rows.Count)
        f.Button1.PerformClick()
        ' Notices raised by the clicks are handled by the object CloseMessagesSoon returns. It is
        ' stopped once the clicks have returned.
        Dim t = CloseMessagesSoon()
        f.btnOk.PerformClick()
        t.Stop()
        ' Only the due cheque is deposited, which moves its stored status to 1.
        Assert.Equal(1, CInt(objMain.GetPayableChequesByID(id).Rows(0)("ChqStatus")))
        Assert.Equal(1, objMain.GetChequesPayableCheque(True, "").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub AKeepingPlaceIsAddedAndAStatusRenamedInThreeLanguages()
        FreshDatabase()
        language = "ar-JO"
        Dim f As New frmaddChqKeeping
        ' bnew makes the form add a keeping place rather than edit one. The three names are typed
        ' before Show and saved by btnSave.
        f.bnew = True
        f.txtArName.Text = "لدى البنك"
        f.txtEnName.Text = "At the bank"
        f.txtFrName.Text = "À la banque"
        f.Show()
        f.btnSave.PerformClick()
        ' The new place is at row 1, after the row a fresh database already holds.
        Assert.Equal("At the bank", objMain.GetChqKeeping().Rows(1)("en_name"))
        Dim f2 As New frmaddChqKeeping
        ' With bChqStatus set, the same form edits status id 3 instead of a keeping place, as the
        ' lookup through GetPayableChqStatusbyid shows.
        f2.bChqStatus = True
        f2.id = 3
        f2.txtArName.Text = "مجير لطرف ثالث"
        f2.txtEnName.Text = "Endorsed over"
        f2.txtFrName.Text = "Endossé"
        f2.Show()
        f2.btnSave.PerformClick()
        Assert.Equal("مجير لطرف ثالث", objMain.GetPayableChqStatusbyid(3).Rows(0)("ar_name"))
    End Sub

    <Fact>
    Public Sub AClientsChequesAreSplitByStatus()
        FreshDatabase()
        language = "ar-JO"
        Dim id = SaveCheque("5001", "أحمد", "250.5")
        SaveCheque("5002", "أحمد", "1000")
        SaveCheque("5003", "سامي", "70")
        ' One of the first client's two cheques leaves pending, and the third cheque belongs to
        ' another client.
        objMain.UpdateChequesPayableStatus(id)
        Dim f As New frmReportPayableCheqTable
        f.sPayeeName = "أحمد"
        f.Show()
        ' Only rows whose first cell holds a value are counted, which skips the grid's empty new
        ' row. This leaves the single pending cheque of the first client.
        Assert.Equal(1, f.DGVCheqPending.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(0).Value IsNot Nothing AndAlso Not IsDBNull(r.Cells(0).Value)))
        Assert.Equal("5001", objMain.GetChequesbyClientAndStatus("أحمد", 1).Rows(0)("ChqNo").ToString)
        f.Close()
    End Sub

    <Fact>
    Public Sub AVoucherKeepsItsChequesAndItsAmountInWords()
        FreshDatabase()
        Dim vid As Integer
        ' The new voucher's id comes back in vid. The voucher is for 500 in book 1.
        objMain.insertReceiptVouchers(1, 20260110, 1, "أحمد", 1, "500", "1", 1, "فاتورة 15", 1, 1, vid, "", "-1", "")
        ' The cheque is tied to the voucher through voucherId. Its date 20260210 is read back as
        ' "2026/02/10".
        SaveCheque("5001", "أحمد", "500", 20260210, vid)
        Dim dt = objMain.GetPayablebyVoucher(vid)
        Assert.Equal("5001", dt.Rows(0)("ChqNo").ToString)
        Assert.Equal("2026/02/10", dt.Rows(0)("CheqDate").ToString)
        ' ZALRETRA writes 500.0 out in words for currency 1. The text must contain the Arabic word
        ' for five hundred.
        Assert.Contains("خمسمائة", ZALRETRA(500.0, 1, False, False))
        ' One voucher in book 1 makes the next voucher number 2.
        Assert.Equal(2, objMain.GetNextReceiptVoucherNo(1))
    End Sub

    <Fact>
    Public Sub AVoucherShowsItsChequesKeepingPlace()
        FreshDatabase()
        language = "ar-JO" : CountryValue = 1
        objMain.AddChqKeeping("لدى البنك", "At the bank", "À la banque")
        Dim vid As Integer
        objMain.insertReceiptVouchers(1, 20260110, 1, "أحمد", 1, "500", "1", 1, "فاتورة 15", 1, 1, vid, "", "-1", "")
        ' Both cheques name keeping place 2, the one just added, and the form's keeping box must
        ' show that id after Show.
        SaveCheque("5001", "أحمد", "300", 20260210, vid, keeping:=2)
        SaveCheque("5002", "أحمد", "200", 20260310, vid, keeping:=2)
        Dim f As New frmReceiptVouchers
        f.Show()
        Assert.Equal(2, CInt(f.cmbkeeping.SelectedValue))
        ' The voucher edited without its second cheque keeps only the first.
        iDateValidUntil = 7 : bActiveDemo = False : iLicType = 3
        f.btnupdate.PerformClick()
        ' The second cheque row is removed, and the amount is lowered to 300, the remaining
        ' cheque's amount, before Save.
        f.DGVPayVoucher.Rows.RemoveAt(1)
        f.txtAmount.Text = "300"
        Dim t = CloseMessagesSoon()
        f.btnsave.PerformClick()
        t.Stop()
        ' After the save, only 5001 is still linked to the voucher.
        Assert.Equal({"5001"}, objMain.GetPayablebyVoucher(vid).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ChqNo"))))
        f.Close()
    End Sub

    <Fact>
    Public Sub AVoucherChequeRowShowsTheBankNameThatTheVoucherSaves()
        FreshDatabase()
        language = "ar-JO" : CountryValue = 1
        Dim f As New frmReceiptVouchers
        f.Show()
        ' Multi-add hands the bank over as its id (bankid Long); saverecord stores FormattedValue.
        Dim k = f.DGVPayVoucher.Rows.Add
        ' The cell is given the bank id as a Long. Its FormattedValue must be the bank's name, the
        ' text that saving stores.
        f.DGVPayVoucher.Rows(k).Cells("BankName").Value = 1L
        Assert.Equal("البنك العربي", f.DGVPayVoucher.Rows(k).Cells("BankName").FormattedValue)
        f.Close()
    End Sub

    <Fact>
    Public Sub AVoucherChequeRowsDateButtonTakesTheDatePickedInTheCalendar()
        FreshDatabase()
        language = "ar-JO" : CountryValue = 1
        Dim f As New frmReceiptVouchers
        f.Show()
        Dim k = f.DGVPayVoucher.Rows.Add
        f.DGVPayVoucher.CurrentCell = f.DGVPayVoucher.Rows(k).Cells("IssueDate")
        f.DGVPayVoucher.CurrentCell.Value = "01/01/2026"
        Dim answer As DialogResult
        Dim t As New Timer With {.Interval = 200}
        ' The timer answers the modal calendar: it picks 15 March 2026 and closes the calendar
        ' with whatever answer holds at that moment. Because the lambda reads answer when it runs,
        ' setting answer before each click changes the result.
        AddHandler t.Tick, Sub()
                               For Each c In Application.OpenForms.OfType(Of frmCalender)().ToList()
                                   c.MonthCalendar1.SetDate(New Date(2026, 3, 15))
                                   c.DialogResult = answer
                               Next
                           End Sub
        t.Start()
        ' OnCellContentClick is protected, so reflection raises it as a click on the row's
        ' IssueDate cell, which opens the calendar.
        Dim click = Sub() GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DGVPayVoucher, {New DataGridViewCellEventArgs(f.DGVPayVoucher.Columns("IssueDate").Index, k)})
        answer = DialogResult.Cancel
        click()
        ' Cancel leaves the typed date unchanged.
        Assert.Equal("01/01/2026", f.DGVPayVoucher.Rows(k).Cells("IssueDate").Value)
        answer = DialogResult.OK
        click()
        t.Stop()
        ' OK writes the picked date as dd/MM/yyyy.
        Assert.Equal("15/03/2026", f.DGVPayVoucher.Rows(k).Cells("IssueDate").Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub MultiAddSplitsTheVoucherAmountIntoChequeRows()
        FreshDatabase()
        language = "ar-JO"
        Dim f As New frmMultiAddPayable
        f.iNotebook = 1
        f.cmbcurrency = 1
        f.bPaymentVoucher = True
        f.BeneficiaryName = "أحمد"
        ' The fields are set before Show. A total of 900 over the 3 cheques typed below gives 300
        ' each, numbered on from 7001 to 7003.
        f.TotalAmount = 900
        f.ChequeNo = "7001"
        f.Show()
        f.txtChequecount.Text = "3"
        Assert.Equal(3, f.DGVCheuqe.Rows.Count)
        Assert.Equal("7003", f.DGVCheuqe.Rows(2).Cells(1).Value.ToString)
        Assert.Equal(300.0, CDbl(f.DGVCheuqe.Rows(2).Cells(2).Value))
        ' Emptying the total clears all the cheque rows.
        f.txtTotalAmount.Text = ""
        Assert.Equal(0, f.DGVCheuqe.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub AChequeOpenedByItsIdKeepsItsNotesThroughUpdateAndSave()
        FreshDatabase()
        language = "ar-JO"
        iDateValidUntil = 7 : bActiveDemo = False : iLicType = 3
        If frmM Is Nothing Then frmM = New frmMain
        SaveCheque("5001", "أحمد", "250.5", notes:="note A")
        Dim id = SaveCheque("5002", "سامي", "1000", notes:="note B")
        ' Two cheques with different notes are saved, and the form is opened on the second by iID.
        ' Loading any other cheque would show the wrong notes.
        Dim f As New frmpayablecheque With {.iNotebook = 1, .iID = id}
        f.Show()
        Dim t = CloseMessagesSoon()
        ' Update and Save are run twice, so the notes must survive a second save as well.
        For k = 1 To 2
            f.btnupdate.PerformClick()
            f.btnsave.PerformClick()
        Next
        t.Stop()
        Assert.Equal("note B", objMain.GetPayableChequesByID(id).Rows(0)("Notes"))
        f.Close()
    End Sub

    <Fact>
    Public Sub TheReceiptSettingsEditTheKeepingPlaceClickedBeforeAStatusRow()
        FreshDatabase()
        language = "ar-JO"
        objMain.AddChqKeeping("في البنك", "At the bank", "A la banque")
        Dim f As New frmReceiptSettings
        f.Show()
        Dim click = Sub(g As DataGridView, r As Integer)
                        ' The cell is made current first, and then the protected OnCellClick is
                        ' raised by reflection, as a mouse click would be.
                        g.CurrentCell = g.Rows(r).Cells(1)
                        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(1, r)})
                    End Sub
        ' Row 1 of the book grid is the keeping place added above. A status row is clicked after
        ' it, and Update must still edit the keeping place.
        click(f.DGVBook, 1)
        click(f.DGVChqStatus, 0)
        Dim shown As String = ""
        Dim t As New Timer With {.Interval = 200}
        ' The timer records the Arabic name shown in the editor that Update opens, then closes the
        ' editor.
        AddHandler t.Tick, Sub() Application.OpenForms.OfType(Of frmaddChqKeeping)().ToList().ForEach(Sub(a)
                                                                                                       shown = a.txtArName.Text
                                                                                                       a.Close()
                                                                                                   End Sub)
        t.Start()
        f.btnUpdate.PerformClick()
        t.Stop()
        Assert.Equal("في البنك", shown)
        f.Close()
    End Sub

    <Fact>
    Public Sub ClearingRemovesEveryChequeOfTheFamilyAndRestartsTheIds()
        FreshDatabase()
        SaveCheque("5001", "أحمد", "250.5")
        SaveCheque("5002", "سامي", "1000")
        ' After everything is cleared, the next cheque saved gets id 1 again.
        objMain.deleteallPayableCheques()
        Assert.Equal(0, objMain.GetpayableCheques(1).Rows.Count)
        Assert.Equal(1, SaveCheque("5003", "سامي", "10"))
    End Sub
End Class
