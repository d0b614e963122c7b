Imports GemBox.Spreadsheet
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Each test calls Start, writes an .xlsx with Sheet, then drives an import or export form.
''' Meanwhile an Answers instance answers the file dialogs, validation windows and notices that the
''' form opens modally. Results are read back from the database, from the form's grid, or from the
''' written file through ExcelFile.
''' </summary>
Public Class ExcelTests

    ''' <summary>
    ''' Answers the program's modal windows in order while a test clicks through a form: each step
    ''' waits for a visible form it can handle and returns True once it has acted. Message boxes
    ''' (WriteToLog's notice, Process.Start failing where no spreadsheet program is) are closed and
    ''' counted.
    ''' </summary>
    Private Class Answers
        Implements IDisposable
        ''' <summary>
        ''' Created on the test's UI thread, so it ticks inside the message loops of the modal
        ''' windows that PerformClick opens and blocks on.
        ''' </summary>
        Private ReadOnly _timer As New Timer With {.Interval = 100}
        ''' <summary>
        ''' Only the head of the queue is tried, so steps act strictly in order. A step that returns
        ''' False stays at the head and is tried again on the next tick.
        ''' </summary>
        Private ReadOnly _steps As New Queue(Of Func(Of Form, Boolean))
        ''' <summary>
        ''' Read by the 150-row test, which expects exactly one message box.
        ''' </summary>
        Public MessageBoxes As Integer

        Public Sub New(ParamArray steps() As Func(Of Form, Boolean))
            For Each s In steps
                _steps.Enqueue(s)
            Next
            AddHandler _timer.Tick, AddressOf Tick
            _timer.Start()
        End Sub

        Private Sub Tick(sender As Object, e As EventArgs)
            ' Stopped while handling, because an action that opened another modal window would
            ' pump messages and fire Tick again re-entrantly. Browses defers its click for the
            ' same reason.
            _timer.Stop()
            ' Takes a snapshot, since closing forms changes OpenForms. Once a step acts, the next
            ' form in the same snapshot is offered to the following step.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                If f.GetType().Name = "MessageBoxForm" Then
                    MessageBoxes += 1
                    f.Close()
                ElseIf _steps.Count > 0 AndAlso _steps.Peek()(f) Then
                    _steps.Dequeue()
                End If
            Next
            _timer.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Ending the Using block stops all answering. Steps still queued are dropped.
            _timer.Dispose()
        End Sub
    End Class

    Private Shared Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        ' Returns each child control followed by all of its descendants, depth first, so that
        ' buttons and combo boxes nested in panels of Mono's dialogs are found.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    ''' <summary>Types a path into Mono's open or save dialog and presses its button.</summary>
    Private Shared Function FileIs(ByVal path As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' A file dialog is recognised only by an Open or Save button. Any other window
                   ' makes the step return False and wait.
                   Dim go = Controls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                   If go Is Nothing Then Return False
                   ' The file name goes into the first control whose exact type is ComboBox with
                   ' DropDown style, the editable file-name box, not into ComboBox subclasses.
                   Controls(f).OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   go.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Presses Cancel in Mono's open or save dialog.</summary>
    Private Shared Function Cancelled() As Func(Of Form, Boolean)
        Return Function(f)
                   Dim no = Controls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Cancel")
                   If no Is Nothing Then Return False
                   no.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Once a validation window has checked the rows, presses OK if it allows it, or closes it.</summary>
    Private Shared Function Validated() As Func(Of Form, Boolean)
        Return Function(f)
                   Dim pay = TryCast(f, frmValidatepaychq)
                   Dim recv = TryCast(f, frmValidatepayReceivablechq)
                   ' When f is neither validation form, recv?.Timer1 gives Nothing and the step
                   ' declines the window.
                   Dim timer As Timer = If(pay IsNot Nothing, pay.Timer1, recv?.Timer1)
                   ' Timer1 still running, or lblStatus still empty, is taken to mean the rows are
                   ' not yet checked. By this point timer is set, so when pay is Nothing, recv is
                   ' not.
                   If timer Is Nothing OrElse timer.Enabled OrElse If(pay IsNot Nothing, pay.lblStatus, recv.lblStatus).Text = "" Then Return False
                   Dim ok As Button = If(pay IsNot Nothing, pay.btnOK, recv.btnOK)
                   ' A disabled OK means validation failed. Closing the window then leaves the
                   ' import form's own OK disabled, as the first payment test asserts.
                   If ok.Enabled Then ok.PerformClick() Else f.Close()
                   Return True
               End Function
    End Function

    Private Shared Function Closes(Of T As Form)() As Func(Of Form, Boolean)
        Return Function(f)
                   ' Matches by type alone, so that, for example, the frmMessage shown after a
                   ' save is closed without reading it.
                   If Not TypeOf f Is T Then Return False
                   f.Close()
                   Return True
               End Function
    End Function

    ''' <summary>Presses Browse on an import form shown by sStartForm, once its own modal loop runs.</summary>
    Private Shared Function Browses() As Func(Of Form, Boolean)
        Return Function(f)
                   Dim frm = TryCast(f, frmImportPayees)
                   If frm Is Nothing Then Return False
                   ' The click is posted rather than made here, so it runs after Tick has returned
                   ' and restarted the timer. The file dialog that Browse opens can then be
                   ' answered by the next step, FileIs.
                   frm.BeginInvoke(New MethodInvoker(AddressOf frm.btnBrowse.PerformClick))
                   Return True
               End Function
    End Function

    Private Shared Function Imported() As Func(Of Form, Boolean)
        Return Function(f)
                   Dim frm = TryCast(f, frmImportPayees)
                   ' An empty grid means the chosen file has not been read yet.
                   If frm Is Nothing OrElse frm.DGVSales.Rows.Count = 0 Then Return False
                   frm.btnOk.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Writes rows (sheet row 1 first) to an .xlsx through the Excel stand-in.</summary>
    Private Shared Function Sheet(ByVal dir As String, ByVal ParamArray rows()() As Object) As String
        Dim app As New Excel.Application
        app.Workbooks.Add()
        Dim ws As Excel.Worksheet = app.ActiveWorkbook.ActiveSheet
        For r As Integer = 0 To rows.Length - 1
            For c As Integer = 0 To rows(r).Length - 1
                ' Worksheet cells are 1-based, so rows(0)(0) lands in A1.
                ws.Cells(r + 1, c + 1).Value = rows(r)(c)
            Next
        Next
        ' A new GUID name each time, so that several sheets written in one test never overwrite
        ' each other.
        Dim file As String = Path.Combine(dir, Guid.NewGuid().ToString("N") & ".xlsx")
        app.ActiveWorkbook.SaveAs(file)
        Return file
    End Function

    Private Shared Function Cell(ByVal file As String, ByVal row As Integer, ByVal col As Integer) As Object
        ' GemBox indexes are zero-based, so Cell(file, 3, 2) reads C4.
        Return ExcelFile.Load(file).Worksheets(0).Rows(row).Cells(col).Value
    End Function

    Private Shared Function Start() As String
        Dim dir As String = FreshDatabase()
        language = "ar-JO"
        CountryValue = 1
        ' frmMain is created once and then reused by every later test that calls Start.
        If frmM Is Nothing Then frmM = New frmMain
        Return dir
    End Function

    <Fact>
    Public Sub PaymentChequesImportOnceValidationPassesAndTheBankCodesExport()
        Dim dir As String = Start()
        ' The bank column is given as an id, as a bank name, and as 99. Row 2's seventh value, x,
        ' must set CkBUnderline.
        Dim file As String = Sheet(dir,
            {100201, 1, 1500.5, New Date(2026, 7, 15), "شركة النور", "دفعة"},
            {100202, "بنك الإسكان", 2750, New Date(2026, 8, 1), "مؤسسة الأمل", "إيجار", "x", "يصرف للمستفيد الأول"},
            {100203, 99, 300, New Date(2026, 8, 20), "سامي خليل", "صيانة"})
        Dim frm As New frmImportCheque
        frm.Show()
        ' One Validated step for each press of Validate, then the notice after the save.
        Using New Answers(FileIs(file), Validated(), Validated(), Closes(Of frmMessage)())
            frm.btnBrowse.PerformClick()
            Assert.Equal("البنك العربي", frm.DGVSales.Rows(0).Cells(2).Value)
            ' Bank 99 is resolved to غير صحيح, so the first validation fails and OK stays disabled
            ' until that row is removed.
            Assert.Equal("غير صحيح", frm.DGVSales.Rows(2).Cells(2).Value)
            frm.btnValidate.PerformClick()
            Assert.False(frm.btnOk.Enabled)
            frm.DGVSales.Rows.RemoveAt(2)
            frm.btnValidate.PerformClick()
            Assert.True(frm.btnOk.Enabled)
            frm.btnOk.PerformClick()
        End Using
        Dim dt As DataTable = objMain.GetDataTable("select ChequeNo, bankid, Amount, CheqDate, CkBUnderline from RegisterCheques order by id")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("100202", dt.Rows(1)("ChequeNo").ToString)
        Assert.Equal(2, CInt(dt.Rows(1)("bankid")))
        ' The date is stored as an eight-digit yyyymmdd integer.
        Assert.Equal(20260801, CInt(dt.Rows(1)("CheqDate")))
        Assert.True(CBool(dt.Rows(1)("CkBUnderline")))

        Dim codes As String = Path.Combine(dir, "codes.xlsx")
        Dim frm2 As New frmImportCheque
        frm2.Show()
        Using New Answers(FileIs(codes))
            ' Raises Click through the protected OnClick, which skips the checks PerformClick
            ' makes on the button's state.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm2.btnDownload, {EventArgs.Empty})
        End Using
        ' Cell values are read back from the written codes file.
        Assert.Equal(frm2.DGVPayCheq.Columns(1).HeaderText, Cell(codes, 3, 2))
        frm2.Close()
        ' GemBox returns numbers as Double, so bank id 3 is read as 3.0. The received-cheque test
        ' relies on the same id-to-name pairing.
        Assert.Equal(3.0, Cell(codes, 6, 1))
        Assert.Equal("بنك الاتحاد", Cell(codes, 6, 2))
    End Sub
    <Fact>
    Public Sub ReceivedChequesImportWithTheirClientName()
        Dim dir As String = Start()
        Dim file As String = Sheet(dir,
            {500301, 2, 1200, New Date(2026, 9, 10), "شركتنا", "ثمن بضاعة", Nothing, Nothing, "عمان", "خالد", Nothing, "خالد سعيد"},
            {500302, "بنك الاتحاد", 800.25, New Date(2026, 9, 25), "شركتنا", "دفعة"})
        Dim frm As New frmImportReceivableCheque
        frm.Show()
        Using New Answers(FileIs(file), Validated(), Closes(Of frmMessage)())
            frm.btnBrowse.PerformClick()
            frm.btnValidate.PerformClick()
            frm.btnOk.PerformClick()
        End Using
        Dim dt As DataTable = objMain.GetDataTable("select ChequeNo, bankid, Amount, ClientName from ReceivableCheques order by id")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("خالد سعيد", dt.Rows(0)("ClientName"))
        Assert.Equal(3, CInt(dt.Rows(1)("bankid")))
        Assert.Equal(800.25, CDbl(dt.Rows(1)("Amount")))
    End Sub

    <Fact>
    Public Sub AReceivedChequeWithABadDateStopsTheImportAndASecondOkSavesNoRowAgain()
        Dim dir As String = Start()
        Dim file As String = Sheet(dir,
            {500401, 2, 1200, New Date(2026, 9, 10), "شركتنا", "ثمن بضاعة"},
            {500402, 2, 800, "notadate", "شركتنا", "دفعة"})
        Dim frm As New frmImportReceivableCheque
        frm.Show()
        Using New Answers(FileIs(file), Validated())
            frm.btnBrowse.PerformClick()
            frm.btnValidate.PerformClick()
            frm.btnOk.PerformClick()
            ' Only the first row is saved. The second press of OK must not save it again, so
            ' exactly one row remains.
            frm.btnOk.PerformClick()
        End Using
        frm.Close()
        Assert.Equal(1, objMain.GetDataTable("select id from ReceivableCheques").Rows.Count)
    End Sub

    <Fact>
    Public Sub OlderReceiptChequesImportWithKeepingAndIssueDate()
        Dim dir As String = Start()
        Dim file As String = Sheet(dir,
            {700401, "البنك العربي", 450, New Date(2026, 10, 5), "عمر حسن", "ثمن بضاعة", Nothing, Nothing, 1, New Date(2026, 6, 1)},
            {700402, 3, 620, New Date(2026, 10, 12), "ليلى أحمد", "دفعة", "x", "للمستفيد الأول", 2})
        Dim frm As New frmImportPayableChq
        frm.Show()
        Using New Answers(FileIs(file), Validated(), Closes(Of frmMessage)())
            frm.btnBrowse.PerformClick()
            frm.btnValidate.PerformClick()
            frm.btnOk.PerformClick()
        End Using
        Dim dt As DataTable = objMain.GetDataTable("select ChqNo, bankid, ClientName, ChqKeeping, DateIssued, ChqCrossing from PayableCheques order by id")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(20260601, CInt(dt.Rows(0)("DateIssued")))
        Assert.Equal(3, CInt(dt.Rows(1)("bankid")))
        Assert.Equal(2, CInt(dt.Rows(1)("ChqKeeping")))
        Assert.True(CBool(dt.Rows(1)("ChqCrossing")))
    End Sub

    <Fact>
    Public Sub ABankNameEditedAfterValidationSavesNoRow()
        Dim dir As String = Start()
        Dim file As String = Sheet(dir,
            {700501, "البنك العربي", 100, New Date(2026, 10, 5), "عمر حسن", "دفعة", Nothing, Nothing, 1},
            {700502, "البنك العربي", 200, New Date(2026, 10, 6), "عمر حسن", "دفعة", Nothing, Nothing, 1})
        Dim frm As New frmImportPayableChq
        frm.Show()
        Using New Answers(FileIs(file), Validated())
            frm.btnBrowse.PerformClick()
            frm.btnValidate.PerformClick()
            ' Changing a bank name after validation must make OK save nothing at all, not even the
            ' row that was left untouched.
            frm.DGVSales.Rows(1).Cells(2).Value = "بنك غير موجود"
            frm.btnOk.PerformClick()
        End Using
        frm.Close()
        Assert.Equal(0, objMain.GetDataTable("select id from PayableCheques").Rows.Count)
    End Sub

    <Fact>
    Public Sub ASheetWithoutCustodyStillImports()
        Dim dir As String = Start()
        ' The row has only six values, with no keeping column, yet it must still import.
        Dim file As String = Sheet(dir, {700601, "البنك العربي", 100, New Date(2026, 10, 5), "عمر حسن", "دفعة"})
        Dim frm As New frmImportPayableChq
        frm.Show()
        Using New Answers(FileIs(file), Validated(), Closes(Of frmMessage)())
            frm.btnBrowse.PerformClick()
            frm.btnValidate.PerformClick()
            frm.btnOk.PerformClick()
        End Using
        frm.Close()
        Assert.Equal(1, objMain.GetDataTable("select id from PayableCheques").Rows.Count)
    End Sub

    <Fact>
    Public Sub PayeesClientsAndCostCentresComeInAsTheirCallersReadThem()
        Dim dir As String = Start()
        ' The payee import is opened from frmMain's menu, so Browses must first press Browse
        ' inside the import form's modal loop. The numeric id 12 is stored as the text "12".
        Using New Answers(Browses(), FileIs(Sheet(dir, {"شركة الفجر", "P-11"}, {"مؤسسة الرواد", 12})), Imported())
            frmM.TSMIImportPayeesName.PerformClick()
        End Using
        Dim dt As DataTable = objMain.GetPayees()
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("12", dt.Rows(1)("PayeeID").ToString)

        Dim grid As DataGridView
        Using New Answers(Browses(), FileIs(Sheet(dir, {"الإدارة", "CC-1"})), Imported())
            ' sStartForm returns the grid that the caller reads.
            grid = New frmImportCostCenter().sStartForm()
        End Using
        Assert.Equal("CC-1", grid.Rows(0).Cells("CostCenterID").Value)
        Using New Answers(Browses(), FileIs(Sheet(dir, {"عميل أول"})), Imported())
            grid = New frmImportClients().sStartForm()
        End Using
        Assert.Equal("عميل أول", grid.Rows(0).Cells("Name").Value)
    End Sub

    <Fact>
    Public Sub AClosedImportFormGivesNoGrid()
        Start()
        Using New Answers(Closes(Of frmImportClients)())
            ' Closing the import form without importing makes sStartForm return Nothing.
            Assert.Null(New frmImportClients().sStartForm())
        End Using
    End Sub

    <Fact>
    Public Sub ReadingStopsAtTheFirstEmptyRowAndTheFreeLimitIs150Rows()
        Dim dir As String = Start()
        Dim rows As New List(Of Object())
        For i As Integer = 1 To 151
            rows.Add({"اسم " & i, i})
        Next
        Dim frm As New frmImportPayees
        frm.Show()
        ' The first sheet's third row has an empty name, so reading stops after two rows. The
        ' second sheet has 151 rows, one over the limit, and must load no rows and raise exactly
        ' one message box.
        Using a As New Answers(FileIs(Sheet(dir, {"أ", 1}, {"ب", 2}, {Nothing, 3}, {"د", 4})), FileIs(Sheet(dir, rows.ToArray())))
            frm.btnBrowse.PerformClick()
            Assert.Equal(2, frm.DGVSales.Rows.Count)
            frm.btnBrowse.PerformClick()
            Assert.Equal(0, frm.DGVSales.Rows.Count)
            Assert.Equal(1, a.MessageBoxes)
        End Using
        frm.Close()
    End Sub

    <Fact>
    Public Sub AnExportWritesTheGridsVisibleColumnsFromB4()
        Dim dir As String = Start()
        Dim frm As New frmMonthlyCustomerAnalysis
        frm.DGVPayCheq.Rows.Add(1, "خالد سعيد", 100, 200, 300, 0, 0, 50.5)
        frm.DGVPayCheq.Rows.Add(2, "منى علي", 0, 10, 0, 0, 0, 0)
        ' Hides column 3. The assertions put column 1 in B and column 4 in C, so the hidden column
        ' takes no cell. The last column, 7, lands at index 6 with nothing after it.
        frm.DGVPayCheq.Columns(3).Visible = False
        Dim file As String = Path.Combine(dir, "analysis.xlsx")
        Using New Answers(FileIs(file))
            frm.TSBToExcel.PerformClick()
        End Using
        Dim ws As ExcelWorksheet = ExcelFile.Load(file).Worksheets(0)
        Assert.Equal(frm.DGVPayCheq.Columns(1).HeaderText, ws.Rows(3).Cells(1).Value)
        Assert.Equal(frm.DGVPayCheq.Columns(4).HeaderText, ws.Rows(3).Cells(3).Value)
        ' Headers are on index 3 (sheet row 4), and grid row 0 starts at index 4, so the second
        ' grid row is read from index 5.
        Assert.Equal("منى علي", ws.Rows(5).Cells(1).Value)
        Assert.Equal(frm.DGVPayCheq.Rows(0).Cells(7).Value, ws.Rows(4).Cells(6).Value)
        Assert.Null(ws.Rows(4).Cells(7).Value)
    End Sub

    <Fact>
    Public Sub ACancelledExportLeavesTheEarlierFile()
        Dim dir As String = Start()
        Dim frm As New frmMonthlyCustomerAnalysis
        frm.DGVPayCheq.Rows.Add(1, "خالد سعيد", 0, 0, 0, 0, 0, 0)
        Dim file As String = Path.Combine(dir, "analysis.xlsx")
        ' The second export's dialog is cancelled, so the file must keep the first export's name
        ' in B5.
        Using New Answers(FileIs(file), Cancelled())
            frm.TSBToExcel.PerformClick()
            frm.DGVPayCheq.Rows(0).Cells(1).Value = "منى علي"
            frm.TSBToExcel.PerformClick()
        End Using
        Assert.Equal("خالد سعيد", Cell(file, 4, 1))
    End Sub
End Class
