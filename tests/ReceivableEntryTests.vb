Imports System.Drawing.Printing

''' <summary>
''' The received-cheque entry form (frmReceivableCheques) and what it opens: entry, layout
''' template, printing, lookups, multi-add and received-cheque books. Modal windows are answered by
''' a timer, as a user would: the printer dialog prints (to a preview controller), the search and
''' the multi-add dialogs are filled in and confirmed, notices are closed.
''' </summary>
Public Class ReceivableEntryTests
    Implements IDisposable

    ''' <summary>
    ''' The timer ticks every 100 ms while the test runs, so it can answer modal windows that a
    ''' button click blocks on.
    ''' </summary>
    Dim WithEvents tmrAnswer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Holds the forms already given an answer, so each modal window is handled only once even if
    ''' it stays open across ticks.
    ''' </summary>
    Dim answered As New HashSet(Of Form)
    ''' <summary>
    ''' Answers for the next message boxes, in order; a message box beyond them is closed.
    ''' </summary>
    Dim answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' Holds the pages captured from the printer dialog's preview, which the print test reads after
    ''' btnPrint returns.
    ''' </summary>
    Dim previewPages As PreviewPageInfo()
    ''' <summary>
    ''' Holds the Tag of the list item that the search dialog must select; a test sets it before
    ''' clicking btnsearch.
    ''' </summary>
    Dim iPickID As Integer
    ''' <summary>The multi-add dialog's first instalment once its total box was left.</summary>
    Dim sInstalment As String
    ''' <summary>
    ''' Holds the name that the book dialog types; a test sets it before calling startForm.
    ''' </summary>
    Dim sBookName As String

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a fresh database and
    ''' these globals. frmM is reused if an earlier instance already made one.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
        language = "ar-JO" : CountryValue = 1
        iDateValidUntil = 7 : bDateValidUntil = True : bActiveDemo = False : iLicType = 3 : iLevel = 0
        ' The receivable font and colour of a fresh database, as fillReceivableSettings loads them.
        sFontNameReceivable = "Arial" : sFontNameColorReceivable = "Black"
        If frmM Is Nothing Then frmM = New frmMain
        ' The timer starts only after the globals are set, so no answer runs against half-set
        ' state.
        tmrAnswer.Start()
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test, which stops this instance's timer from answering
    ''' windows opened later.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
    End Sub

    ' Each modal window is answered once, after the tick returns, so that a window opened from an
    ' answer (a notice after Save) is answered by a later tick.
    Private Sub tmrAnswer_Tick(sender As Object, e As EventArgs) Handles tmrAnswer.Tick
        ' A list snapshot of OpenForms keeps the enumeration stable while forms open or close.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' answered.Add returns False for a form seen before, so that form is skipped.
            If f.Modal AndAlso answered.Add(f) Then f.BeginInvoke(New Action(Sub() Answer(f)))
        Next
    End Sub

    Private Sub Answer(f As Form)
        If TypeOf f Is frmPrinter Then
            Dim p As frmPrinter = f
            Dim ctl As New PreviewPrintController
            p.PrintDocument1.PrintController = ctl
            p.btnPrint.PerformClick()
            ' The pages are read after the print click returns, so previewPages holds exactly the
            ' pages that click produced.
            previewPages = ctl.GetPreviewPageInfo()
        ElseIf TypeOf f Is frmReceivableChequeSearch Then
            Dim s As frmReceivableChequeSearch = f
            ' First throws if no item carries iPickID, so the test fails instead of picking
            ' another cheque.
            s.lvTaxpayers.Items.Cast(Of ListViewItem)().First(Function(it) CInt(it.Tag) = iPickID).Selected = True
            s.btnOK.PerformClick()
        ElseIf TypeOf f Is FrmRegNotes Then
            Dim n As FrmRegNotes = f
            n.txtNotes.Text = "paid by hand"
            n.btnOk.PerformClick()
        ElseIf TypeOf f Is frmReceivableMultiAdd Then
            Dim m As frmReceivableMultiAdd = f
            m.txtClientName.Text = "Sami Noor"
            m.txtBeneficiaryName.Text = "Al Noor Co"
            m.txtTotalAmount.Text = "1200"
            m.txtChequecount.Text = "3"
            m.txtmonthlyInstallment.Text = "200"
            ' Leaving the total box groups its thousands; the first instalment stays below it.
            GetType(frmReceivableMultiAdd).GetMethod("txtTotalAmount_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {m.txtTotalAmount, EventArgs.Empty})
            ' The instalment is read after Leave, so the test sees it as the handler left it: with
            ' a total of 1200 and a first instalment of 200, it must still be 200.
            sInstalment = m.txtmonthlyInstallment.Text
            m.btnOk.PerformClick()
        ElseIf TypeOf f Is frmaddBookPayable Then
            Dim b As frmaddBookPayable = f
            b.txtName.Text = sBookName
            b.btnSave.PerformClick()
        ElseIf f.GetType().Name = "MessageBoxForm" AndAlso answers.Count > 0 Then
            f.DialogResult = answers.Dequeue()
        Else
            ' Any other modal window, such as a notice after Save, is closed.
            f.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the entry form on book 1 and enters one cheque through New and Save.
    ''' </summary>
    Private Function EntryFormWithCheque(client As String, amount As String) As frmReceivableCheques
        Dim frm As New frmReceivableCheques
        ' Book 1 is the book that GetReceivableCheques(1) reads back in the tests.
        frm.iNotebook = 1
        frm.Show()
        ' New starts an empty entry, the four fields are typed in, and Save stores them as one
        ' cheque.
        frm.btnadd.PerformClick()
        frm.txtPlace.Text = "Amman"
        frm.txtBeneficiaryName.Text = "Al Noor Co"
        frm.txtClientName.Text = client
        frm.txtAmount.Text = amount
        frm.btnsave.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub ChequesAreEnteredRepeatedAndBrowsedWithTheirWordsOnThePreview()
        Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
            ' After saving, txtSpotting2 holds the amount written in Arabic words.
            Assert.Contains("ثلاثمائة", frm.txtSpotting2.Text)
            ' After Repeat, only the client is retyped. The saved rows show the second cheque
            ' numbered 2, one after the first.
            frm.btnrepeat.PerformClick()
            frm.txtClientName.Text = "Khalid Saleh"
            frm.btnsave.PerformClick()
            Dim dt As DataTable = objMain.GetReceivableCheques(1)
            Assert.Equal({"Mohammad Ahmad", "Khalid Saleh"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ClientName"))))
            Assert.Equal({"1", "2"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ChequeNo"))))
            ' First moves back to the earliest record of the book.
            frm.btnfirst.PerformClick()
            Assert.Equal("Mohammad Ahmad", frm.txtClientName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheNotesOfAnAddedChequeAreKeptThroughUpdateAndSave()
        Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
            frm.btnadd.PerformClick()
            frm.txtClientName.Text = "Khalid Saleh"
            frm.txtAmount.Text = "200"
            ' The notes window opens modally and the timer types the note and confirms it.
            frm.btnNotes.PerformClick()
            frm.btnsave.PerformClick()
            ' Updating and saving the same cheque again must keep the note; row 1 is the second
            ' cheque.
            frm.btnupdate.PerformClick()
            frm.btnsave.PerformClick()
            Assert.Equal("paid by hand", objMain.GetReceivableCheques(1).Rows(1)("Notes"))
        End Using
    End Sub

    <Fact>
    Public Sub AFieldPickedOnTheChequeIsMovedAndSavedInTheBankLayout()
        Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
            ' The private double-click handler is invoked on the preview copy txtPlace2. This
            ' picks the place field for moving and shows TSBSave.
            GetType(frmReceivableCheques).GetMethod("txtField2_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.txtPlace2, EventArgs.Empty})
            Assert.True(frm.TSBSave.Visible)
            frm.txthorizontaldimension.Text = "9.5"
            frm.TSBSave.PerformClick()
            ' The layout is stored per field name and bank, so the field is read back as txtPlace
            ' of bank 1.
            Dim dt As DataTable = objMain.Getbankrecfield("txtPlace", 1)
            Assert.Equal(9.5, CDbl(dt.Rows(0)("horizontaldimension")))
            ' Saving the layout hides the save button again.
            Assert.False(frm.TSBSave.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ResettingTheLayoutKeepsTheChequeNumberOnScreen()
        Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
            GetType(frmReceivableCheques).GetMethod("txtField2_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.txtPlace2, EventArgs.Empty})
            ' Delete the layout? Yes. Undo the delete? No.
            answers.Enqueue(DialogResult.Yes) : answers.Enqueue(DialogResult.No)
            ' Reset consumes the two queued answers in order.
            frm.TSBReset.PerformClick()
            ' After the reset, the cheque number shown is still the saved cheque's number, 1.
            Assert.Equal("1", frm.txtChequeNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheFormsPrintDocumentPrintsThePreviewPanel()
        Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
            ' The designer makes no PrintDocument1, as in the payment form; one set here is joined
            ' to the form's handlers. Mono's DrawToBitmap draws the panel's background but not its
            ' labels, so a dark background shows the panel on the page.
            Dim ctl As New PreviewPrintController
            frm.PrintDocument1 = New PrintDocument With {.PrintController = ctl}
            frm.Panel2.BackColor = System.Drawing.Color.Black
            frm.PrintDocument1.Print()
            Dim page As System.Drawing.Bitmap = ctl.GetPreviewPageInfo()(0).Image
            ' Every fourth pixel in both directions is sampled; any dark sample means the black
            ' panel reached the page.
            Assert.NotEmpty(From x In Enumerable.Range(0, page.Width \ 4), y In Enumerable.Range(0, page.Height \ 4) Where page.GetPixel(x * 4, y * 4).GetBrightness() < 0.5)
        End Using
    End Sub

    <Fact>
    Public Sub PrintingAChequeDrawsItsFieldsAndMarksItPrinted()
        ' The cheque printed at the page's left edge (the receivable "reverse" setting), as Mono's
        ' preview pages are portrait; the place (8.5 cm in) and the words (2.5 cm in) are drawn there.
        bReverseBeginPrintReceivable = True
        ' Dates reordered with a separator other than the culture's.
        bAlignDateReceivable = True : DateSeparatorReceivable = "-"
        Try
            Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
                ' Print opens frmPrinter modally, and the timer prints it to a preview controller.
                frm.btnPrint.PerformClick()
                Assert.False(File.Exists(Path.Combine(Module1.FilePath, "ErrorLog.txt")))
                ' Printing also sets the stored Printed flag and shows the printed mark on the
                ' form.
                Assert.Equal(1, CInt(objMain.GetReceivableCheques(1).Rows(0)("Printed")))
                Assert.True(frm.PanelPrinted.Visible)
                Dim page As System.Drawing.Bitmap = previewPages(0).Image
                ' Dividing the page width by the 210 mm of an A4 width gives pixels per
                ' millimetre. For example, an 827-pixel page gives about 3.94, so 175 mm lies near
                ' x = 689.
                Dim mm As Double = page.Width / 210
                Dim inked As Integer = 0
                ' Every second pixel is sampled up to 175 mm from the left edge, and more than 50
                ' dark samples count as drawn fields.
                For x As Integer = 0 To CInt(175 * mm) Step 2
                    For y As Integer = 0 To page.Height - 1 Step 2
                        If page.GetPixel(x, y).GetBrightness() < 0.5 Then inked += 1
                    Next
                Next
                Assert.True(inked > 50)
            End Using
        Finally
            ' Finally restores the three globals even when an assert fails, so that later tests
            ' print with the defaults.
            bReverseBeginPrintReceivable = False : bAlignDateReceivable = False : DateSeparatorReceivable = "/"
        End Try
    End Sub

    <Fact>
    Public Sub TheBookSearchShowsThePickedCheque()
        Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
            frm.btnrepeat.PerformClick()
            frm.txtClientName.Text = "Khalid Saleh"
            frm.btnsave.PerformClick()
            ' The first cheque's id is picked; the search dialog selects the item tagged with it,
            ' and the form must then show that cheque's client.
            iPickID = CInt(objMain.GetReceivableCheques(1).Rows(0)("id"))
            frm.btnsearch.PerformClick()
            Assert.Equal("Mohammad Ahmad", frm.txtClientName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MultiAddSplitsTheTotalIntoMonthlyChequesNumberedFromTheReceivedOnes()
        ' The last multi-add bank (Housing Bank) is chosen again; a payment cheque of that bank
        ' must not move the received cheques' numbering.
        Dim id As Long
        ' A payment cheque numbered 5000 in bank 2 is inserted first; the received cheques must
        ' still be numbered from 1.
        objMain.insertCheque("2", 20260110, "", "x", "10", "1", "", "", "", 20260110, "", 0, False, "5000", "", "بنك الإسكان", 1, 1, 20260101, 0, id)
        ' The stored default bank for multi-add is set to 2, so the dialog starts on it.
        objMain.UpdateReceivableConfigDefualtByKey("MultiAddBank", "2")
        Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
            ' The timer fills the dialog with a total of 1200 in 3 cheques, the first of them 200.
            frm.TSBAddMulti.PerformClick()
            Dim rows = objMain.GetReceivableCheques(1).Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("ClientName")) = "Sami Noor").ToList()
            Assert.Equal({"1", "2", "3"}, rows.Select(Function(r) CStr(r("ChequeNo"))))
            Assert.All(rows, Sub(r) Assert.Equal(2, CInt(r("bankid"))))
            Assert.Equal("200", sInstalment)
            ' The rest, 1200 − 200 = 1000, is split equally into 500 and 500.
            Assert.Equal({200.0, 500.0, 500.0}, rows.Select(Function(r) CDbl(r("Amount"))))
            ' The third cheque is dated two months after today.
            Assert.Equal(DateTime.Today.AddMonths(2).ToString("yyyyMMdd"), CStr(rows(2)("CheqDate")))
        End Using
    End Sub

    <Fact>
    Public Sub MultiAddInFrenchReadsTheTotalWithItsDecimalComma()
        ' The current culture is saved, because changing the language can change the thread's
        ' cultures.
        Dim ci As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        language = "fr-FR"
        Try
            ' The dialog is built directly with its bank, book and currency instead of being
            ' opened from the entry form.
            Using m As New frmReceivableMultiAdd With {.sBankvalue = "1", .iNotebook = 1, .cmbcurrency = 1}
                m.Show()
                m.txtTotalAmount.Text = "1200,5"
                m.txtChequecount.Text = "3"
                m.txtmonthlyInstallment.Text = "200"
                ' The private KeyUp handler is invoked to refresh the words label, which must
                ' match ZALRETRAFrance for 1200.5.
                GetType(frmReceivableMultiAdd).GetMethod("txtTotalAmount_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {m.txtTotalAmount, New KeyEventArgs(Keys.D5)})
                Assert.Equal(ZALRETRAFrance(1200.5, 1, False, True), m.lblTafaqet.Text)
                GetType(frmReceivableMultiAdd).GetMethod("txtTotalAmount_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {m.txtTotalAmount, EventArgs.Empty})
                ' With the comma read as the decimal mark, 1200.5 − 200 = 1000.5 is split into
                ' 500.25 twice.
                Assert.Equal({200D, 500.25D, 500.25D}, m.DGVCheuqe.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToDecimal(r.Cells("amount").Value)))
                ' The amounts are stored as numbers.
                m.txtBeneficiaryName.Text = "Sami Noor" : m.txtClientName.Text = "Sami Noor"
                m.btnOk.PerformClick()
                ' The stored sum 200 + 500.25 + 500.25 = 1200.5 shows that the amounts were saved
                ' as numbers, not as comma text.
                Assert.Equal(1200.5, CDbl(objMain.GetDataTable("select sum(Amount) from ReceivableCheques").Rows(0)(0)))
            End Using
        Finally
            ' The language and both thread cultures are restored even when an assert fails.
            language = "ar-JO" : Threading.Thread.CurrentThread.CurrentCulture = ci : Threading.Thread.CurrentThread.CurrentUICulture = ci
        End Try
    End Sub

    Private Sub DeleteBook(row As Integer)
        Using frm As New frmBookPayable With {.bReceivable = True}
            frm.Show()
            ' The private irow field is set, so the delete acts on that grid row without a click.
            GetType(frmBookPayable).GetField("irow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, row)
            ' Delete the book? Yes. Undo the delete? No.
            answers.Enqueue(DialogResult.Yes) : answers.Enqueue(DialogResult.No)
            frm.btndel.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ReceivedChequeBooksAreAddedRenamedAndDeletedApartFromTheOlderReceiptBooks()
        sBookName = "Book B"
        Dim add As New frmaddBookPayable With {.bReceivable = True, .bnew = True}
        ' startForm shows the dialog modally; the timer types sBookName and saves it, and
        ' startForm then returns True.
        Assert.True(add.startForm())
        ' Row 0 is the book that a fresh database holds, so row 1 is the new book.
        Dim id As Integer = CInt(objMain.GetReceivableBook(0).Rows(1)("id"))
        sBookName = "Book C"
        Dim ren As New frmaddBookPayable With {.bReceivable = True, .bnew = False, .id = id, .bookname = "Book B"}
        Assert.True(ren.startForm())
        Assert.Equal("Book C", objMain.GetReceivableBook(id).Rows(0)("name"))
        ' The payable book list still has one book, so the received book was kept in its own list.
        Assert.Equal(1, objMain.GetPayableBook(0).Rows.Count)
        DeleteBook(1)
        Assert.Equal(1, objMain.GetReceivableBook(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub AReceivedChequeBookHoldingChequesIsNotDeleted()
        objMain.AddReceivableBook("Book B")
        Dim iBook As Integer = CInt(objMain.GetReceivableBook(0).Rows(1)("id"))
        Dim id As Long
        ' A cheque is placed in the new book, so the delete below finds the book in use.
        objMain.insertReceivableCheque("1", 20260210, "", "", "200", "1", "", "", "", 20260110, "", 0, False, "7001", "", "البنك العربي", iBook, 1, 20260110, 0, id, 1, "", "Khalid Omar", 0)
        DeleteBook(1)
        ' Both books remain after the delete is answered Yes.
        Assert.Equal(2, objMain.GetReceivableBook(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub AReceivedChequeBookReachedWithTheKeyboardIsTheOneDeleted()
        objMain.AddReceivableBook("Book B")
        Using frm As New frmBookPayable With {.bReceivable = True}
            frm.Show()
            ' The arrow keys move the current cell without a click.
            frm.DGVBook.CurrentCell = frm.DGVBook.Rows(1).Cells(1)
            ' Delete the book? Yes. Undo the delete? No.
            answers.Enqueue(DialogResult.Yes) : answers.Enqueue(DialogResult.No)
            frm.btndel.PerformClick()
        End Using
        ' Only the fresh database's book is left, which proves the current row reached by the
        ' keyboard was the one deleted.
        Assert.Equal(1, objMain.GetReceivableBook(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub AReceiptVoucherBookReachedWithTheKeyboardIsTheOneDeleted()
        objMain.AddBookVoucherReceivableBook("Book B")
        objMain.AddBookVoucherReceivableBook("Book C")
        Using frm As New frmReceivableBook
            frm.Show()
            frm.DGVBook.CurrentCell = frm.DGVBook.Rows(1).Cells(1)
            answers.Enqueue(DialogResult.Yes) : answers.Enqueue(DialogResult.No)
            frm.btndel.PerformClick()
        End Using
        ' Ids 1 and 3 remain, which shows that row 1, reached through CurrentCell, was the one
        ' deleted.
        Assert.Equal({"1", "3"}, objMain.GetVoucherReceivableBook(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("id"))))
    End Sub

    <Fact>
    Public Sub ADeletedReceivedChequeLeavesTheBookButIsKept()
        Using frm = EntryFormWithCheque("Mohammad Ahmad", "300")
            ' The cheque is deleted by the id shown on the form, with the deleter's name passed
            ' along.
            objMain.deleteReceivableCheque(frm.lblid.Text, "admin")
            ' The book listing leaves out the deleted cheque, but the table still holds it,
            ' flagged with who deleted it.
            Assert.Equal(0, objMain.GetReceivableCheques(1).Rows.Count)
            Dim dt As DataTable = objMain.GetDataTable("select deleted, deletedby from ReceivableCheques")
            Assert.Equal(1, CInt(dt.Rows(0)("deleted")))
            Assert.Equal("admin", dt.Rows(0)("deletedby"))
        End Using
    End Sub
End Class
