''' <summary>
''' The received-cheque table, collecting, deleted cheques, the client report, settings, clients and
''' the due counters, through clsTortetix and the program's own forms.
''' </summary>
Public Class ReceivableTableTests
    Implements IDisposable

    ''' <summary>
    ''' xunit builds a new instance for every test, so each test starts on its own empty database;
    ''' that is why ids and counts such as the 1L expected at the end of the due-counter test hold.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
    End Sub

    ''' <summary>
    ''' Two tests switch on the thousand-separator flags, which are program globals. Resetting both
    ''' keeps later tests reading Amount as a plain number.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        bThousandcommaTable = False
        bThousandcommaTableReceivable = False
    End Sub

    ''' <summary>
    ''' Returns today plus offset as a yyyyMMdd integer, the form the cheque columns use. Integers
    ''' in this form sort like dates, so a range such as Day(-400) to Day(400) compares numerically.
    ''' </summary>
    Private Shared Function Day(ByVal offset As Integer) As Integer
        Return CInt(Now.Date.AddDays(offset).ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture))
    End Function

    ''' <summary>
    ''' Inserts a receivable cheque with a fixed place, payee and bank, issued 30 days ago
    ''' (Day(-30)), numbered by GetNextReceivableChequesNo(1). cheqDate is passed as both the due
    ''' date and the later date argument. The id argument receives the new row's id, which the tests
    ''' use for status, delete and restore calls.
    ''' </summary>
    Private Shared Function AddCheque(ByVal client As String, ByVal amount As String, ByVal currency As String, ByVal cheqDate As Integer, ByVal chequeNo As String) As Long
        Dim id As Long
        objMain.insertReceivableCheque("1", cheqDate, "عمان", "الشركة", amount, currency, "دفعة", "", "", cheqDate, "", "0", False, chequeNo, "", "البنك العربي", 1, objMain.GetNextReceivableChequesNo(1), Day(-30), 0, id, 1, "", client)
        Return id
    End Function

    ''' <summary>
    ''' Lists the non-deleted cheques due within 400 days either side of today, optionally for one
    ''' client only. sSql is passed as a variable only because the signature asks for it.
    ''' </summary>
    Private Shared Function Search(Optional ByVal client As String = "") As DataTable
        Dim sSql As String = ""
        Return objMain.GetReceivableChequesbyValue(-1, "", Day(-400), Day(400), "", sSql, 0, 0, "", 0, "", 0, 0, "", client)
    End Function

    ''' <summary>
    ''' Reads the stored status columns straight from the table. Rows(0) throws if the id has no
    ''' row.
    ''' </summary>
    Private Shared Function Status(ByVal id As Long) As DataRow
        Return objMain.GetDataTable("select ChequeStatus, implementeddate, deleted from ReceivableCheques where id=" & id).Rows(0)
    End Function

    <Fact>
    Public Sub TableListsTwoClientsWithATotalPerCurrency()
        ' Two cheques are in currency 1 (100 + 50) and one is in currency 2 (250.5), so the
        ' per-currency sums checked below are 150 and 250.5.
        AddCheque("أحمد", "100", "1", Day(5), "11")
        AddCheque("سامي", "250.5", "2", Day(9), "12")
        AddCheque("أحمد", "50", "1", Day(20), "13")
        Assert.Equal(3, Search().Rows.Count)
        Assert.Equal(2, Search("أحمد").Rows.Count)
        ' A bank with no branch rows adds no bank condition, and the payee condition still reads.
        Dim sSql As String = ""
        ' All three cheques carry the fixed payee set by AddCheque, so the payee filter keeps all
        ' three.
        Assert.Equal(3, objMain.GetReceivableChequesbyValue(99, "الشركة", Day(-400), Day(400), "", sSql, 0, 0, "", 0).Rows.Count)
        ' The sum table has one row per currencyid, with the total in its first column.
        Dim sums As DataTable = objMain.GetReceivableChequesbyValueSum(-1, "", Day(-400), Day(400), "", 0, 0, "", 0, "", 0, 0, "", "")
        Assert.Equal(150.0, CDbl(sums.Select("currencyid=1")(0)(0)))
        Assert.Equal(250.5, CDbl(sums.Select("currencyid=2")(0)(0)))
        ' The cheques were issued 30 days ago, before this issue-date range.
        Assert.Equal(0, objMain.GetReceivableChequesbyValueSum(-1, "", Day(-400), Day(400), "", Day(-10), Day(0), "", 0, "", 0, 0, "", "").Rows.Count)
    End Sub

    <Fact>
    Public Sub TableThousandsFollowTheReceivableFlagAndKeepTheTotalsColumns()
        AddCheque("أحمد", "1500", "1", Day(5), "11")
        ' The second cheque fell due yesterday and is collected at once, so its implementeddate
        ' becomes today, as checked at the end.
        objMain.UpdateChequesReceivableStatus(AddCheque("سامي", "20", "1", Day(-1), "12"))
        ' This is the payment-table flag. Amount staying non-text shows the receivable query
        ' ignores it and reads only its own flag.
        bThousandcommaTable = True
        Assert.IsNotType(Of String)(Search().Rows(0)("Amount"))
        bThousandcommaTable = False
        bThousandcommaTableReceivable = True
        Dim dt As DataTable = Search()
        ' With the receivable flag on, row 0 (the 1500 cheque) comes back as formatted text
        ' holding a separator.
        Assert.Contains(",", CStr(dt.Rows(0)("Amount")))
        ' frmReceivableCheqTableSearch adds its total rows by position: the label in 3, the sum in 4.
        Assert.Equal("ClientName", dt.Columns(3).ColumnName)
        Assert.Equal("Amount", dt.Columns(4).ColumnName)
        ' Dates come back as yyyy/MM/dd text, here the issue date set by AddCheque.
        Assert.Equal(Now.Date.AddDays(-30).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), dt.Rows(0)("issuedate"))
        Assert.Equal(Now.Date.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), dt.Rows(1)("implementeddate"))
    End Sub

    <Fact>
    Public Sub CollectingMarksADueChequeExecutedWithItsDate()
        ' One cheque is due yesterday and one in ten days.
        Dim due As Long = AddCheque("أحمد", "100", "1", Day(-1), "11")
        AddCheque("سامي", "200", "1", Day(10), "12")
        ' False lists only cheques already due (1 here), True lists all uncollected ones (2), and
        ' the second argument narrows the list to one client.
        Assert.Equal(1, objMain.GetChequesReceivableCheque(False, "").Rows.Count)
        Assert.Equal(2, objMain.GetChequesReceivableCheque(True, "").Rows.Count)
        Assert.Equal(1, objMain.GetChequesReceivableCheque(True, "سامي").Rows.Count)
        ' Collecting sets ChequeStatus to 1 and implementeddate to today. After that the due list
        ' is empty.
        objMain.UpdateChequesReceivableStatus(CInt(due))
        Assert.Equal(1, CInt(Status(due)("ChequeStatus")))
        Assert.Equal(Day(0), CInt(Status(due)("implementeddate")))
        Assert.Equal(0, objMain.GetChequesReceivableCheque(False, "").Rows.Count)
    End Sub

    <Fact>
    Public Sub DeletedChequeIsListedThenRestoredToTheTable()
        Dim id As Long = AddCheque("أحمد", "100", "1", Day(3), "11")
        ' The delete only flags the row and records the user, so the deleted list can show it and
        ' restore can bring it back.
        objMain.deleteReceivableCheque(id, "admin")
        Dim deleted As DataTable = objMain.GetReceivableChequesDeleted()
        Assert.Equal("admin", deleted.Rows(0)("deletedby"))
        Assert.Equal(0, Search().Rows.Count)
        objMain.RestoreReceivableCheque(id)
        Assert.Equal(0, objMain.GetReceivableChequesDeleted().Rows.Count)
        Assert.Equal(1, Search().Rows.Count)
    End Sub

    <Fact>
    Public Sub ClientReportSplitsByStatusAndLeavesDeletedChequesOut()
        ' The first client gets one open cheque (100), one collected (70) and one deleted (999).
        ' The other client gets 5, which must not appear.
        AddCheque("أحمد", "100", "1", Day(3), "11")
        objMain.UpdateChequesReceivableStatus(CInt(AddCheque("أحمد", "70", "1", Day(-3), "12")))
        objMain.deleteReceivableCheque(AddCheque("أحمد", "999", "1", Day(4), "13"), "admin")
        AddCheque("سامي", "5", "1", Day(3), "14")
        ' Status 0 returns only the open cheque, numbered 11. Its sum is 100 because the collected
        ' 70 and deleted 999 are both left out.
        Assert.Equal("11", CStr(objMain.GetReceivableChequesbyClientAndStatus("أحمد", 0).Rows(0)("ChequeNo")))
        Assert.Equal(1, objMain.GetReceivableChequesbyClientAndStatus("أحمد", 0).Rows.Count)
        Assert.Equal(1, objMain.GetReceivableChequesbyClientAndStatus("أحمد", 1).Rows.Count)
        Assert.Equal(100.0, CDbl(objMain.GetReceivableChequesbyPayeeAndStatusSum("أحمد", 0).Rows(0)(0)))
        ' The client's full list holds the open and collected cheques (2), and never the deleted
        ' one.
        Assert.Equal(2, objMain.GetReceivableChequesbyClient("أحمد", "").Rows.Count)
        Assert.Equal(2, objMain.GetReceivableChequesbyValueupdate(0, "أحمد", Day(-10), Day(10), "", "", 0).Rows.Count)
    End Sub

    <Fact>
    Public Sub DueCountersFollowDeleteRestoreCollectAndClear()
        ' One cheque is due tomorrow (100) and one in 20 days (40).
        Dim id As Long = AddCheque("أحمد", "100", "1", Day(1), "11")
        AddCheque("سامي", "40", "1", Day(20), "12")
        ' The counter sums uncollected, non-deleted cheques due up to the given day: Day(2) gives
        ' 100, and Day(29) gives 100 + 40 = 140.
        Assert.Equal(100.0, objMain.getSumChequeReceivableWaitNo(Day(2)))
        Assert.Equal(140.0, objMain.getSumChequeReceivableWaitNo(Day(29)))
        objMain.deleteReceivableCheque(id, "admin")
        Assert.Equal(0.0, objMain.getSumChequeReceivableWaitNo(Day(2)))
        objMain.RestoreReceivableCheque(id)
        Assert.Equal(100.0, objMain.getSumChequeReceivableWaitNo(Day(2)))
        ' Collecting the 100 cheque leaves only the 40 one counted.
        objMain.UpdateChequesReceivableStatus(CInt(id))
        Assert.Equal(40.0, objMain.getSumChequeReceivableWaitNo(Day(29)))
        ' Clearing leaves nothing to sum. The next insert gets id 1, so the rows are removed
        ' rather than flagged, since any remaining row would push the new id above 1.
        objMain.deleteallReceivableCheques()
        Assert.Equal(0.0, objMain.getSumChequeReceivableWaitNo(Day(29)))
        Assert.Equal(1L, AddCheque("أحمد", "1", "1", Day(1), "15"))
    End Sub

    <Fact>
    Public Sub ReceivableSettingsSaveTheOldFormFlagAndTheTexts()
        Dim frm As New frmReceivableSettings
        ' The form is shown so that its load runs before the controls are set. btnOk then writes
        ' both the globals and the settings row.
        frm.Show()
        frm.ChkBOldFormReceipt.Checked = True
        frm.txtPlace.Text = "إربد"
        frm.txtMaxNodigits.Text = "6"
        frm.btnOk.PerformClick()
        Assert.True(bOldFormReceipt)
        Assert.Equal("إربد", sPlaceReceivable)
        Dim row As DataRow = objMain.GetReceivableSettings().Rows(0)
        Assert.Equal(1, CInt(row("OldFormReceipt")))
        Assert.Equal("إربد", row("Place"))
        Assert.Equal("6", row("MaxNodigits"))
        ' Resets the globals so later tests start from defaults.
        bOldFormReceipt = False : sMaxNodigitsReceivable = ""
    End Sub

    <Fact>
    Public Sub TableSettingsSaveAndSetTheReceivableGlobals()
        Dim frm As New frmReceivableTableSettings
        frm.Show()
        frm.CkBThousandcommaTable.Checked = True
        frm.CkBShowBeneficiaryName.Checked = True
        ' ShowCurrency is left unchecked, so it is saved as 0 and its global stays False.
        frm.btnOk.PerformClick()
        Assert.True(bThousandcommaTableReceivable)
        Assert.True(bShowBeneficiaryNameReceivable)
        Assert.False(bShowCurrencyReceivable)
        Dim row As DataRow = objMain.GetReceivableSettings().Rows(0)
        Assert.Equal(1, CInt(row("ThousandcommaTable")))
        Assert.Equal(1, CInt(row("ShowBeneficiaryName")))
        Assert.Equal(0, CInt(row("ShowCurrency")))
        ' A second form instance loads the saved row, so a checked box proves the value
        ' round-trips.
        Dim again As New frmReceivableTableSettings
        again.Show()
        Assert.True(again.CkBShowBeneficiaryName.Checked)
        again.Close()
        bShowBeneficiaryNameReceivable = False
    End Sub

    <Fact>
    Public Sub ClientsAreAddedRenamedAndDeleted()
        objMain.insertClient("أحمد")
        objMain.insertClient("سامي")
        ' The id is read from the row as text and reused both as the update key and in a Select
        ' filter.
        Dim id As String = objMain.GetClients().Select("Name='سامي'")(0)("id")
        objMain.updateClient("سامي علي", id)
        Assert.Equal("سامي علي", objMain.GetClients().Select("id=" & id)(0)("Name"))
        ' Of the two clients, only the renamed one is deleted, leaving one.
        objMain.deleteClient(id)
        Assert.Equal(1, objMain.GetClients().Rows.Count)
    End Sub
End Class
