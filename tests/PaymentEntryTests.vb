Imports System.Drawing.Printing

''' <summary>
''' The payment-cheque entry form (FrmRegistercheks) and what it opens: entry, layout template,
''' printing one and many cheques, lookups, multi-add and cheque books. Modal windows are answered
''' by a timer, as a user would: the printer dialog prints (to a preview controller), the search,
''' notes, multi-add and book dialogs are filled in and confirmed, notices are closed.
''' </summary>
Public Class PaymentEntryTests
    Implements IDisposable

    ''' <summary>
    ''' The timer runs from the constructor until Dispose. xUnit builds a new instance for each test
    ''' and disposes it afterwards, so the timer answers windows for one test only.
    ''' </summary>
    Dim WithEvents tmrAnswer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Forms already handed to Answer are kept here, so each modal window is answered once.
    ''' </summary>
    Dim answered As New HashSet(Of Form)
    ''' <summary>
    ''' Answers for the next message boxes, in order; a message box beyond them is closed.
    ''' </summary>
    Dim answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' These are the pages the printer dialog rendered, filled when the timer answers frmPrinter.
    ''' </summary>
    Dim previewPages As PreviewPageInfo()
    ''' <summary>
    ''' This is the id of the cheque the search dialog must select; its list items carry ids in
    ''' their Tag.
    ''' </summary>
    Dim iPickID As Integer
    ''' <summary>The multi-add dialog's first instalment once its total box was left.</summary>
    Dim sInstalment As String
    ''' <summary>
    ''' This is the name typed into the add-book dialog when the timer answers it.
    ''' </summary>
    Dim sBookName As String

    Public Sub New()
        FreshDatabase()
        language = "ar-JO" : CountryValue = 1
        ' These license and level values are set before any form opens and are left in place for
        ' the whole test.
        iDateValidUntil = 7 : bDateValidUntil = True : bActiveDemo = False : iLicType = 3 : iLevel = 0
        ' The payment font and colour of a fresh database, as fillPaymentSettings loads them.
        sFontName = "Arial" : sFontNameColor = "Black" : sMaxNodigits = ""
        If frmM Is Nothing Then frmM = New frmMain
        tmrAnswer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
    End Sub

    ' Each modal window is answered once, after the tick returns, so that a window opened from an
    ' answer (a notice after Save) is answered by a later tick.
    Private Sub tmrAnswer_Tick(sender As Object, e As EventArgs) Handles tmrAnswer.Tick
        ' The open forms are copied with ToList, because answering can close forms while the loop
        ' runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' HashSet.Add returns False for a form already seen. BeginInvoke posts Answer to run
            ' after this tick returns, inside the modal window's own message loop.
            If f.Modal AndAlso answered.Add(f) Then f.BeginInvoke(New Action(Sub() Answer(f)))
        Next
    End Sub

    Private Sub Answer(f As Form)
        If TypeOf f Is frmPrinter Then
            Dim p As frmPrinter = f
            Dim ctl As New PreviewPrintController
            ' A PreviewPrintController renders the pages as images instead of sending them to a
            ' printer. GetPreviewPageInfo reads them once btnPrint has returned.
            p.PrintDocument1.PrintController = ctl
            p.btnPrint.PerformClick()
            previewPages = ctl.GetPreviewPageInfo()
        ElseIf TypeOf f Is frmChequeSearch Then
            Dim s As frmChequeSearch = f
            ' First throws if no item's Tag equals iPickID, which fails the test instead of
            ' silently picking another cheque.
            s.lvTaxpayers.Items.Cast(Of ListViewItem)().First(Function(it) CInt(it.Tag) = iPickID).Selected = True
            s.btnOK.PerformClick()
        ElseIf TypeOf f Is FrmRegNotes Then
            Dim n As FrmRegNotes = f
            n.txtNotes.Text = "paid by hand"
            n.btnOk.PerformClick()
        ElseIf TypeOf f Is frmMultiAdd Then
            Dim m As frmMultiAdd = f
            m.txtBeneficiaryName.Text = "Sami Noor"
            ' The total is 1200 over 3 cheques with a first instalment of 200. The other two share
            ' 1000, so they are 500 each, as the multi-add test checks.
            m.txtTotalAmount.Text = "1200"
            m.txtChequecount.Text = "3"
            m.txtmonthlyInstallment.Text = "200"
            ' Leaving the total box groups its thousands; the first instalment stays below it.
            GetType(frmMultiAdd).GetMethod("txtTotalAmount_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {m.txtTotalAmount, EventArgs.Empty})
            sInstalment = m.txtmonthlyInstallment.Text
            m.btnOk.PerformClick()
        ElseIf TypeOf f Is frmaddBook Then
            Dim b As frmaddBook = f
            b.txtName.Text = sBookName
            b.btnSave.PerformClick()
        ElseIf f.GetType().Name = "MessageBoxForm" AndAlso answers.Count > 0 Then
            f.DialogResult = answers.Dequeue()
        Else
            ' Any other modal window, or a message box with no answer queued, is simply closed.
            f.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the entry form on book 1 and enters one cheque through Add and Save.
    ''' </summary>
    Private Function EntryFormWithCheque(payee As String, amount As String) As FrmRegistercheks
        Dim frm As New FrmRegistercheks
        frm.iNotebook = 1
        frm.Show()
        ' Add is pressed before the fields are filled, so Save stores a new cheque. The cheque
        ' number is left to the form, which gives 1 to the first cheque in book 1.
        frm.btnadd.PerformClick()
        frm.txtPlace.Text = "Amman"
        frm.txtBeneficiaryName.Text = payee
        frm.txtAmount.Text = amount
        frm.btnsave.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub ChequesAreEnteredRepeatedAndBrowsedWithTheirWordsOnThePreview()
        Using frm = EntryFormWithCheque("Al Noor Trading", "1250.750")
            ' The amount 1250.750 appears in words on the preview.
            Assert.Contains("الف ومائتان وخمسون", frm.txtSpotting2.Text)
            ' Repeat starts another cheque. Only the payee is changed before saving, and the
            ' cheque gets number 2.
            frm.btnrepeat.PerformClick()
            frm.txtBeneficiaryName.Text = "Omar Haddad"
            frm.btnsave.PerformClick()
            Dim dt As DataTable = objMain.GetCheques(1)
            Assert.Equal({"Al Noor Trading", "Omar Haddad"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("BeneficiaryName"))))
            Assert.Equal({"1", "2"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ChequeNo"))))
            ' First goes back to the first cheque of the book.
            frm.btnfirst.PerformClick()
            Assert.Equal("Al Noor Trading", frm.txtBeneficiaryName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ACrossedChequeKeepsItsCrossingAndAnEditIsSavedInPlace()
        Using frm As New FrmRegistercheks With {.iNotebook = 1}
            frm.Show()
            frm.btnadd.PerformClick()
            frm.txtBeneficiaryName.Text = "Al Noor Trading"
            frm.txtAmount.Text = "300"
            frm.txtUnderlinecheck.Text = "A/C Payee Only"
            ' Both the crossing text and the crossing flag are entered, and both must survive the
            ' later edit.
            frm.CkBUnderline.Checked = True
            frm.btnsave.PerformClick()
            ' Update and then Save change the amount to 350. The row count staying at 1 shows the
            ' edit replaced the cheque in place.
            frm.btnupdate.PerformClick()
            frm.txtAmount.Text = "350"
            frm.btnsave.PerformClick()
            Dim dt As DataTable = objMain.GetCheques(1)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(350.0, CDbl(dt.Rows(0)("Amount")))
            Assert.Equal(1, CInt(dt.Rows(0)("CkBUnderline")))
            Assert.Equal("A/C Payee Only", dt.Rows(0)("Underlinecheck"))
        End Using
    End Sub

    <Fact>
    Public Sub ADuplicateNumberOnTheSameBankIsSavedOnlyWhenTheUserAgrees()
        Using frm = EntryFormWithCheque("Al Noor Trading", "300")
            frm.btnrepeat.PerformClick()
            ' Number 1 is already held by the first cheque on the same bank. The No answer leaves
            ' it unsaved, and the Yes answer on the second save stores it.
            frm.txtChequeNo.Text = "1"
            ' Repeat the number? No.
            answers.Enqueue(DialogResult.No)
            frm.btnsave.PerformClick()
            Assert.Equal(1, objMain.GetCheques(1).Rows.Count)
            answers.Enqueue(DialogResult.Yes)
            frm.btnsave.PerformClick()
            Assert.Equal(2, objMain.GetCheques(1).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AChequeNumberLongerThanTheSettingIsRefused()
        ' With a limit of 3 digits, the five-digit number 12345 is refused and nothing is saved.
        ' Finally resets the global so later tests are not limited.
        sMaxNodigits = "3"
        Try
            Using frm As New FrmRegistercheks With {.iNotebook = 1}
                frm.Show()
                frm.btnadd.PerformClick()
                frm.txtBeneficiaryName.Text = "Al Noor Trading"
                frm.txtChequeNo.Text = "12345"
                frm.btnsave.PerformClick()
                Assert.Equal(0, objMain.GetCheques(1).Rows.Count)
            End Using
        Finally
            sMaxNodigits = ""
        End Try
    End Sub

    <Fact>
    Public Sub ANewChequeTakesTheSignatoryPickedForTheLastOne()
        sSign = "Sami Noor"
        Try
            Using frm As New FrmRegistercheks With {.iNotebook = 1}
                frm.Show()
                frm.btnadd.PerformClick()
                frm.txtBeneficiaryName.Text = "Al Noor Trading"
                ' Item 0 of the list is picked for the first cheque. After Add, item 0 must still
                ' give the same signatory.
                frm.txtsignaturename.SelectedIndex = 0
                frm.btnsave.PerformClick()
                frm.btnadd.PerformClick()
                frm.txtsignaturename.SelectedIndex = 0
                Assert.Equal("Sami Noor", frm.txtsignaturename.Text)
            End Using
        Finally
            sSign = ""
        End Try
    End Sub

    <Fact>
    Public Sub AFieldPickedOnTheChequeIsMovedAndSavedInTheBankLayout()
        Using frm = EntryFormWithCheque("Al Noor Trading", "300")
            ' The private double-click handler on the place field opens layout editing, which
            ' shows the layout save button.
            GetType(FrmRegistercheks).GetMethod("txtField2_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.txtPlace2, EventArgs.Empty})
            Assert.True(frm.TSBSave.Visible)
            frm.txthorizontaldimension.Text = "9.5"
            ' Index 1 is stored as ContentAlignment.MiddleRight.
            frm.cmbAlignment.SelectedIndex = 1
            frm.TSBSave.PerformClick()
            ' The layout is read back for the txtPlace field of bank 1.
            Dim dt As DataTable = objMain.Getbankrecfield("txtPlace", 1)
            Assert.Equal(9.5, CDbl(dt.Rows(0)("horizontaldimension")))
            Assert.Equal(CInt(System.Drawing.ContentAlignment.MiddleRight), CInt(dt.Rows(0)("Alignment")))
            Assert.False(frm.TSBSave.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub PrintingOneChequeDrawsItsFieldsAndMarksItPrinted()
        ' The cheque printed at the page's left edge (the "reverse" setting), as Mono's preview
        ' pages are portrait; the place (8.5 cm in) and the words (2.5 cm in) are drawn there.
        bReverseBeginPrint = True
        ' Dates reordered with a separator other than the culture's.
        bAlignDate = True : DateSeparator = "-"
        Try
            Using frm = EntryFormWithCheque("Al Noor Trading", "300")
                ' Print opens frmPrinter, which the timer prints to a preview controller.
                frm.btnPrint.PerformClick()
                ' A print error would leave an error log in the program's folder.
                Assert.False(File.Exists(Path.Combine(Module1.FilePath, "ErrorLog.txt")))
                Assert.Equal(1, CInt(objMain.GetCheques(1).Rows(0)("Printed")))
                Assert.True(frm.PanelPrinted.Visible)
                Dim page As System.Drawing.Bitmap = previewPages(0).Image
                ' The page is taken as 210 mm wide, so mm is pixels per millimetre.
                Dim mm As Double = page.Width / 210
                Dim inked As Integer = 0
                ' Every second pixel in the left 175 mm is sampled. Pixels with brightness below
                ' 0.5 count as ink, and more than 50 of them show that fields were drawn.
                For x As Integer = 0 To CInt(175 * mm) Step 2
                    For y As Integer = 0 To page.Height - 1 Step 2
                        If page.GetPixel(x, y).GetBrightness() < 0.5 Then inked += 1
                    Next
                Next
                Assert.True(inked > 50)
            End Using
        Finally
            bReverseBeginPrint = False : bAlignDate = False : DateSeparator = "/"
        End Try
    End Sub

    <Fact>
    Public Sub SpecialPaperIsTheStoredPaperSizeItself()
        ' The stored paper size is A5, and bPrintSpecial makes the printer form use that stored
        ' size as its page size.
        objMain.UpdatePaymentSettingsMargin(0, 0, 0, 0, "A5", 1)
        bPrintSpecial = True
        Try
            Using p As New frmPrinter
                p.Show()
                Assert.Equal("A5", p.PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
            End Using
        Finally
            bPrintSpecial = False
        End Try
    End Sub

    <Fact>
    Public Sub PrintingManyChequesPrintsEachTickedOneAndMarksThemPrinted()
        Using frm = EntryFormWithCheque("Al Noor Trading", "300")
            frm.btnrepeat.PerformClick()
            frm.txtBeneficiaryName.Text = "Omar Haddad"
            frm.btnsave.PerformClick()
        End Using
        Using multi As New frmPrintMultiCheque
            multi.Show()
            Assert.Equal(2, multi.DGVPayCheq.Rows.Count)
            Dim ctl As New PreviewPrintController
            multi.PrintDocument1.PrintController = ctl
            ' Button1 is pressed before OK. Afterwards every cheque must be marked printed.
            multi.Button1.PerformClick()
            ' Dates reordered with a separator other than the culture's.
            bAlignDate = True : DateSeparator = "-"
            Try
                multi.btnOk.PerformClick()
            Finally
                bAlignDate = False : DateSeparator = "/"
            End Try
            Assert.All(objMain.GetCheques(1).Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(1, CInt(r("Printed"))))
            Assert.False(File.Exists(Path.Combine(Module1.FilePath, "ErrorLog.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub ManyChequesArePrintedEachWithTheDecimalsOfItsCurrency()
        Using frm = EntryFormWithCheque("Nour Est", "1250.5")
            frm.btnrepeat.PerformClick()
            ' The second cheque uses currency 2 and an amount of 10.25.
            frm.cmbcurrency.SelectedValue = 2
            frm.txtAmount.Text = "10.25"
            frm.btnsave.PerformClick()
        End Using
        Using multi As New frmPrintMultiCheque
            multi.Show()
            Dim fractions As New List(Of String)
            ' The fraction label is a private field, so it is read by reflection.
            Dim lbl As Label = GetType(frmPrintMultiCheque).GetField("txtFractionalamount2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(multi)
            ' The label text is recorded at each printed page. The first cheque, 1250.5 in
            ' currency 1, shows 500, and the second shows 25.
            AddHandler multi.PrintDocument1.PrintPage, Sub() fractions.Add(lbl.Text)
            multi.PrintDocument1.PrintController = New PreviewPrintController
            multi.Button1.PerformClick()
            multi.btnOk.PerformClick()
            Assert.Equal({"500", "25"}, fractions)
        End Using
    End Sub

    <Fact>
    Public Sub TheBookSearchShowsThePickedChequeAndNotesAreKeptWithIt()
        Using frm = EntryFormWithCheque("Al Noor Trading", "300")
            frm.btnrepeat.PerformClick()
            frm.txtBeneficiaryName.Text = "Omar Haddad"
            frm.btnsave.PerformClick()
            ' Row 0 is the first cheque. The timer selects it in the search dialog, and the entry
            ' form must then show its payee.
            iPickID = CInt(objMain.GetCheques(1).Rows(0)("id"))
            frm.btnsearch.PerformClick()
            Assert.Equal("Al Noor Trading", frm.txtBeneficiaryName.Text)
            frm.btnupdate.PerformClick()
            ' The notes dialog is answered with fixed text, and Save after Update keeps that text
            ' with the cheque.
            frm.btnNotes.PerformClick()
            frm.btnsave.PerformClick()
            Assert.Equal("paid by hand", objMain.GetCheques(1).Rows(0)("Notes"))
        End Using
    End Sub

    <Fact>
    Public Sub MultiAddSplitsTheTotalIntoMonthlyCheques()
        Using frm = EntryFormWithCheque("Al Noor Trading", "300")
            ' The multi-add dialog is answered by the timer. Its cheques are numbered on after the
            ' existing cheque 1, as 2 to 4.
            frm.TSBAddMulti.PerformClick()
            Dim rows = objMain.GetCheques(1).Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("BeneficiaryName")) = "Sami Noor").ToList()
            Assert.Equal({"2", "3", "4"}, rows.Select(Function(r) CStr(r("ChequeNo"))))
            Assert.Equal("200", sInstalment)
            Assert.Equal({200.0, 500.0, 500.0}, rows.Select(Function(r) CDbl(r("Amount"))))
            ' The third cheque is dated two months after today, one month after each cheque before
            ' it.
            Assert.Equal(DateTime.Today.AddMonths(2).ToString("yyyyMMdd"), CStr(rows(2)("CheqDate")))
        End Using
    End Sub

    <Fact>
    Public Sub MultiAddInFrenchReadsTheTotalWithItsDecimalComma()
        ' The culture is kept so that Finally can restore both thread cultures after the French
        ' test.
        Dim ci As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        language = "fr-FR"
        Try
            Using m As New frmMultiAdd With {.sBankvalue = "1", .iNotebook = 1, .cmbcurrency = 1}
                m.Show()
                ' In French the decimal comma is used, so "1200,5" is 1200.5.
                m.txtTotalAmount.Text = "1200,5"
                m.txtChequecount.Text = "3"
                m.txtmonthlyInstallment.Text = "200"
                ' The private KeyUp handler writes the total in words, which must match
                ' ZALRETRAFrance for 1200.5.
                GetType(frmMultiAdd).GetMethod("txtTotalAmount_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {m.txtTotalAmount, New KeyEventArgs(Keys.D5)})
                Assert.Equal(ZALRETRAFrance(1200.5, 1, False, False), m.lblTafaqet.Text)
                GetType(frmMultiAdd).GetMethod("txtTotalAmount_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {m.txtTotalAmount, EventArgs.Empty})
                ' The rest after the first instalment is 1200.5 - 200 = 1000.5, which splits into
                ' two cheques of 500.25.
                Assert.Equal({200D, 500.25D, 500.25D}, m.DGVCheuqe.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToDecimal(r.Cells("amount").Value)))
                ' The amounts are stored as numbers.
                m.txtBeneficiaryName.Text = "Sami Noor"
                m.btnOk.PerformClick()
                ' The stored amounts add back to 1200.5, so they were saved as numbers and not as
                ' comma text.
                Assert.Equal(1200.5, CDbl(objMain.GetDataTable("select sum(Amount) from RegisterCheques").Rows(0)(0)))
            End Using
        Finally
            language = "ar-JO" : Threading.Thread.CurrentThread.CurrentCulture = ci : Threading.Thread.CurrentThread.CurrentUICulture = ci
        End Try
    End Sub

    Private Sub DeleteBook(row As Integer)
        Using frm As New frmBook
            frm.Show()
            ' The private row index is set by reflection to choose the book to delete.
            GetType(frmBook).GetField("irow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, row)
            ' Delete the book? Yes. Undo the delete? No.
            answers.Enqueue(DialogResult.Yes) : answers.Enqueue(DialogResult.No)
            frm.btndel.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ChequeBooksAreAddedRenamedAndDeleted()
        sBookName = "Book B"
        ' startForm returns True once the timer has typed the name and saved it.
        Assert.True(New frmaddBook With {.bnew = True}.startForm())
        ' Row 1 is the book just added, after the fresh database's first book.
        Dim id As Integer = CInt(objMain.GetBook(0).Rows(1)("id"))
        sBookName = "Book C"
        Assert.True(New frmaddBook With {.bnew = False, .id = id, .bookname = "Book B"}.startForm())
        Assert.Equal("Book C", objMain.GetBook(id).Rows(0)("name"))
        DeleteBook(1)
        Assert.Equal(1, objMain.GetBook(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub TheBookFormAddsVoucherBooksApartFromChequeBooks()
        sBookName = "Vouchers 2026"
        Assert.True(New frmaddBook With {.bnew = True, .VoucherPayment = True}.startForm())
        ' A voucher book leaves the cheque book count at 1.
        Assert.Equal(1, objMain.GetBook(0).Rows.Count)
        Assert.Contains("Vouchers 2026", objMain.GetVoucherPaymentBook(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("name"))))
    End Sub

    <Fact>
    Public Sub ABookHoldingChequesIsNotDeleted()
        objMain.AddBook("Book B")
        Dim iBook As Integer = CInt(objMain.GetBook(0).Rows(1)("id"))
        Dim id As Long
        ' The cheque is saved in the new book through iBook, so the delete that follows must leave
        ' both books in place.
        objMain.insertCheque("1", 20260210, "", "Omar Haddad", "200", "1", "", "", "", 20260110, "", 0, False, "7001", "", "البنك العربي", iBook, 1, 20260110, 0, id)
        DeleteBook(1)
        Assert.Equal(2, objMain.GetBook(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub PressingDeleteAgainAfterABookIsDeletedDeletesNoOtherBook()
        objMain.AddBook("Book B")
        objMain.AddBook("Book C")
        Using frm As New frmBook
            frm.Show()
            GetType(frmBook).GetField("irow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, 1)
            ' Delete is pressed twice on the same row. Only one of the three books goes, and 2
            ' remain.
            For i As Integer = 1 To 2
                ' Delete the book? Yes. Undo the delete? No.
                answers.Enqueue(DialogResult.Yes) : answers.Enqueue(DialogResult.No)
                frm.btndel.PerformClick()
            Next
        End Using
        Assert.Equal(2, objMain.GetBook(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ThePayeeSearchClosedFromTheTitleBarReturnsNoPayee()
        objMain.insertPayee("Omar Haddad", "")
        Dim name As String = ""
        ' The timer closes the search with Close, as the title-bar close does.
        Using s As New frmPayessSearch
            ' Closing the search without a choice returns 0.0 and leaves name empty.
            Assert.Equal(0.0, s.StartForm(name))
        End Using
        Assert.Equal("", name)
    End Sub

    <Fact>
    Public Sub ADeletedChequeLeavesTheBookButIsKept()
        Using frm = EntryFormWithCheque("Al Noor Trading", "300")
            ' Delete the cheque? Yes. Undo the delete? No.
            answers.Enqueue(DialogResult.Yes) : answers.Enqueue(DialogResult.No)
            frm.btndelete.PerformClick()
            ' The deleted cheque drops out of the book's list, but its row stays in
            ' RegisterCheques with deleted set to 1.
            Assert.Equal(0, objMain.GetCheques(1).Rows.Count)
            Assert.Equal(1, CInt(objMain.GetDataTable("select deleted from RegisterCheques").Rows(0)("deleted")))
        End Using
    End Sub
End Class
