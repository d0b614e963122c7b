' Holds the application-wide settings as public fields, together with helpers the forms share:
' grid row sizing, key-press filters, number formatting, amounts written out in words, hardware
' identifiers, database path lookup, zip backups and a trial-licence check. Many settings come in
' pairs: a plain field and a twin ending in Receivable, and the amount-to-words functions choose
' between them by their bReceivable argument. Those functions read the currency row from
' objTools.Getcurrencybyid and hand the spelling to AmountWord or ConvertNum. GetDateTime caches
' one network date in bFirst and bCurrentDate, and the licence check reuses that date. CheckBackup
' relies on GetDataBasePath and sClientDB to find what to archive.
Imports System.Data
Imports System.Xml
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Data.SQLite
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Net.NetworkInformation
Imports System.IO
Imports Ionic.Zip
Imports System.Management

Module Module1

    Public ResCheque As System.Resources.ResourceManager = New System.Resources.ResourceManager("Tortetix.localRes", System.Reflection.Assembly.GetExecutingAssembly())

    Public CountryValue As Integer = -1
    Public dtCurrency As New DataTable
    Public sUserID As String = ""


    Public sFontName As String = ""
    Public sFontNameReceivable As String = ""

    Public sRestorePath As String
    Public bRestore As Boolean = False

    Public ConvertFont As System.Drawing.FontConverter = New System.Drawing.FontConverter
    Public DateSeparator As String = "/"
    Public DateSeparatorReceivable As String = "/"
    Public Symboltafqeet As String = ""
    ''' <summary>
    ''' In ZALRETRA and its English and French forms, the plain flag of a pair applies when
    ''' bReceivable is False and the Receivable twin when it is True; flags without a twin apply to
    ''' both sides.
    ''' </summary>
    Public bAutoComp As Boolean = False
    Public bAutoCompReceivable As Boolean = False
    Public bAlignDate As Boolean = False
    Public bAlignDateReceivable As Boolean = False
    Public bDescPrint As Boolean = False
    Public bDescPrintReceivable As Boolean = False
    Public bThousandComma As Boolean = False
    Public bThousandCommaReceivable As Boolean = False
    Public bThousandcommaTable As Boolean = False
    Public bThousandcommaTableReceivable As Boolean = False
    Public bPrintRight As Boolean = False
    Public bPrintRightReceivable As Boolean = False
    ''' <summary>
    ''' When this is set and Register is True, the amount-to-words functions blank the currency
    ''' names, so only the numbers and the fraction name remain.
    ''' </summary>
    Public bHideCurrency As Boolean = False
    Public bHideCurrencyReceivable As Boolean = False
    ''' <summary>
    ''' When this is set and the currency is not hidden, the amount-to-words functions keep only the
    ''' first space-separated word of each currency name.
    ''' </summary>
    Public bHideCountry As Boolean = False
    Public bHideCountryReceivable As Boolean = False
    ''' <summary>
    ''' Makes ZALRETRAEnglish use the currency's en_name plus "s" in place of its abbreviation.
    ''' </summary>
    Public bFullCurrencyName As Boolean = False
    Public bFullCurrencyNameReceivable As Boolean = False
    Public bfieldmandatory As Boolean = False
    Public bfieldmandatoryReceivable As Boolean = False
    Public bHindiNumber As Boolean = False
    Public bHindiNumberReceivable As Boolean = False
    Public bUpdateDateP As Boolean = False
    Public bUpdateDatePReceivable As Boolean = False
    Public bShowDateIntermittently As Boolean = False
    Public bShowDateIntermittentlyReceivable As Boolean = False
    ''' <summary>
    ''' Switches AmountWord to its alternate spellings of the words for one hundred, two hundred and
    ''' eight hundred.
    ''' </summary>
    Public bMaaaTafqeet As Boolean = False
    Public bMaaaTafqeetReceivable As Boolean = False
    ''' <summary>
    ''' Makes ZALRETRA write the fraction as its digits between # marks, so 75 becomes "#75#",
    ''' instead of spelling it in words.
    ''' </summary>
    Public bCurrencyParts As Boolean = False
    ''' <summary>
    ''' Drops the "s" that ZALRETRAEnglish adds to the currency abbreviation; it has no Receivable
    ''' twin, so it governs both sides.
    ''' </summary>
    Public bHide_letter_s As Boolean = False
    Public bCurrencyPartsReceivable As Boolean = False
    Public bPrintSpecial As Boolean = False
    Public bPrintSpecialReceivable As Boolean = False
    Public bDontEmptyChqCross As Boolean = False
    Public bReverseBeginPrint As Boolean = False
    Public bShowSignCheqTable As Boolean = False
    Public bShowNameCostCenter As Boolean = False
    Public bShowCodeCostCenter As Boolean = False
    Public bDontEmptyChqCrossReceivable As Boolean = False
    Public bReverseBeginPrintReceivable As Boolean = False
    Public bShowSignCheqTableReceivable As Boolean = False
    Public bShowNameCostCenterReceivable As Boolean = False
    Public bShowCodeCostCenterReceivable As Boolean = False

    Public bOldFormReceipt As Boolean = False

    ''' <summary>
    ''' Declared with no type, so the field is an Object; the default text has the form
    ''' Color.ToString gives for a named color.
    ''' </summary>
    Public sFontNameColor = "Color [Black]"
    Public sFontNameColorReceivable = "Color [Black]"
    Public sSymbol As String = "#"
    Public sSymbolReceivable As String = "#"

    Public bShowIssuancedate As Boolean = False
    Public bShowIssuancedateReceivable As Boolean = False
    Public bShowExecutiondate As Boolean = False
    Public bShowExecutiondateReceivable As Boolean = False
    Public bShowCurrency As Boolean = False
    Public bShowCurrencyReceivable As Boolean = False
    Public bShowBeneficiaryNameReceivable As Boolean = False
    Public sSign As String = ""
    Public sSign2 As String = ""
    Public sPlace As String = ""
    Public sMaxNodigits As String = ""
    Public sSignReceivable As String = ""
    Public sSign2Receivable As String = ""
    Public sPlaceReceivable As String = ""
    Public sMaxNodigitsReceivable As String = ""
    Public language As String = "ar-JO"
    ''' <summary>
    ''' File name of the main database. GetDataBasePath accepts a folder only if this file is in it,
    ''' and the single-database backup archives it.
    ''' </summary>
    Public sClientDB As String = "TortetixMain.db"
    Public sVersion As String
    ''' <summary>
    ''' Days left in the trial, as set by CheckValidLicence: 7 on the first run, recounted on later
    ''' runs, and 0 when the count comes out above 7.
    ''' </summary>
    Public iDateValidUntil As Integer
    Public bDateValidUntil As Boolean
    ''' <summary>
    ''' CheckValidLicence sets this to False at its start and to True only when one of its two trial
    ''' paths succeeds.
    ''' </summary>
    Public bActiveDemo As Boolean
    Public iLicType As Integer
    Public iBBankID As Integer = 0
    Public iLevel As Integer
    ''' <summary>
    ''' Holds a Date despite its prefix. It stores the value GetDateTime fetched, or fell back to,
    ''' on its first call, and GetDateTime returns it on every later call.
    ''' </summary>
    Public bCurrentDate As Date
    ''' <summary>
    ''' With any ".db" removed, CheckBackup uses this as the start of the single-database backup
    ''' file name.
    ''' </summary>
    Public sCurrentDBName As String = "البيانات الافتراضية"
    ''' <summary>
    ''' Chooses CheckBackup's mode: archive every database in the folder, or only the file named by
    ''' sClientDB.
    ''' </summary>
    Public bMultiDb As Boolean = False
    Public iMultiDbNo As Integer = 1
    Public iRoundDigit As Integer = 2
    Public sDigit As String = "00"
    ''' <summary>
    ''' Stays True until GetDateTime first runs, whether that call succeeds or fails; after that,
    ''' GetDateTime never goes to the network again.
    ''' </summary>
    Public bFirst As Boolean = True
    ''' <summary>
    ''' These helper objects are built when the module is first used, and every caller shares them.
    ''' </summary>
    Public objTools As New clsTools
    Public objMain As New clsTortetix
    Public objMultiDB As New clsMultiDB
    Public objActivation As New clsActivation
    ''' <summary>
    ''' Members take the values 0 to 3 in the order declared, so inserting or reordering members
    ''' changes what each number means.
    ''' </summary>
    Public Enum ChqStatus
        Pending
        Payed
        Mogir
        Canceled
    End Enum

    Public frmM As frmMain
    ''' <summary>
    ''' Folder for ErrorLog.txt, which WriteToLog writes, and for the Read Me.txt marker that
    ''' CheckValidLicence relies on.
    ''' </summary>
    Public FilePath As String
    Public iLangIndex As Integer = 0

    'Printing Settings
    Public UserName As String = ""
    Public sPrinterName As String = ""
    Public sPrinterNameReceivable As String = ""
    'End
    Public _frmPayCheqTable As frmPayCheqTable
    Public _frmReceivableCheqTable As frmReceivableCheqTable

    Public _frmReportPayCheqTable As frmReportPayCheqTable
    Public _frmReportPayableCheqTable As frmReportPayableCheqTable
    Public _frmReportReceivableCheqTable As frmReportReceivableCheqTable
    Public payReport As Boolean
    Public _frmPayableCheqTable As frmPayableCheqTable
    Public payState As Boolean
    Public startDate As Integer

    ''' <summary>
    ''' Sizes the grid's rows as AutoResizeRows does, and never lower than one line of each row's font
    ''' and padding: Mono's AutoResizeRows leaves the padding out, and draws no text in a row too
    ''' low for it.
    ''' </summary>
    Public Sub FitRowHeights(ByVal dgv As DataGridView)
        ' Runs first so that rows whose content needs more than one line keep their taller height;
        ' the loop below only raises rows.
        dgv.AutoResizeRows()
        For i As Integer = 0 To dgv.Rows.Count - 1
            ' A cell's style: Mono leaves the row's own InheritedStyle without the rows' font and padding.
            Dim style As DataGridViewCellStyle = dgv.Rows(i).Cells(0).InheritedStyle
            ' The sample mixes Latin capitals and descenders with Arabic letters so the measured
            ' height covers both scripts. For example, a text height of 15 pixels with 2 pixels of
            ' padding top and bottom gives 15 + 4 + 4 = 23.
            Dim h As Integer = TextRenderer.MeasureText("Ag عب", If(style.Font, dgv.Font)).Height + style.Padding.Vertical + 4
            ' Rows that are already taller, such as multi-line rows sized above, are left as they
            ' are.
            If dgv.Rows(i).Height < h Then dgv.Rows(i).Height = h
        Next
    End Sub

    ''' <summary>
    ''' Mono shows a combo-box cell's value (a bank id) as its text, not the DisplayMember of the
    ''' DataSource row it names, as .NET does: a grid's CellFormatting hands its cells here for that.
    ''' </summary>
    Public Sub FormatComboCell(ByVal dgv As DataGridView, ByVal e As DataGridViewCellFormattingEventArgs)
        ' Header cells and non-numeric values, including DBNull and text, are left to the grid's
        ' own formatting.
        If e.ColumnIndex < 0 OrElse Not IsNumeric(e.Value) Then Exit Sub
        Dim col As DataGridViewComboBoxColumn = TryCast(dgv.Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
        If col Is Nothing OrElse Not TypeOf col.DataSource Is DataTable Then Exit Sub
        ' Builds a filter such as "ID = 5" from the column's ValueMember; CLng turns the cell
        ' value into a whole number for it.
        Dim rows() As DataRow = CType(col.DataSource, DataTable).Select(col.ValueMember & " = " & CLng(e.Value))
        ' When no row matches, the raw value stays and FormattingApplied stays False.
        If rows.Length > 0 Then
            e.Value = rows(0)(col.DisplayMember)
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    ''' Tells the user the operation failed, then appends the given text to ErrorLog.txt in
    ''' FilePath, creating the file if needed. The caller adds any timestamp and separators, as
    ''' CheckBackup does.
    ''' </summary>
    Public Sub WriteToLog(ByVal Err As String)
        MsgBox("لم تتم العملية بنجاح")
        System.IO.File.AppendAllText(FilePath & "\ErrorLog.txt", Err)
    End Sub

    ''' <summary>
    ''' Closes the Excel an export started, when the export failed. With alerts off Quit drops the
    ''' unsaved workbook without asking; an Excel that has already gone is ignored.
    ''' </summary>
    Public Sub QuitExcel(ByVal app As Microsoft.Office.Interop.Excel.Application)
        Try
            app.DisplayAlerts = False
            app.Quit()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Removes each ASCII letter and the space in a case-sensitive pass per character, and returns
    ''' True only if nothing is left. So "Ab c" gives True, "Ab1" gives False, and an empty string
    ''' gives True.
    ''' </summary>
    Public Function CheckISEnglishtext(ByVal txtBuff As String) As Boolean

        Dim ix As Long
        Dim Eng As String
        Dim EngLen As Long
        Eng = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz "
        EngLen = Len(Eng)
        For ix = 1 To EngLen
            txtBuff = Replace(txtBuff, Mid(Eng, ix, 1), "", , , vbBinaryCompare)
        Next
        If txtBuff = "" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The Standard Method to Get DateTime from Internet Server !
    ''' </summary>
    Public Function GetDateTime() As Date
        Try
            ' Every call after the first returns the cached value without touching the network.
            If Not bFirst Then Return bCurrentDate

            Dim dtNet As DateTime = DateTime.MinValue
            Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create("http://www.google.com"), System.Net.HttpWebRequest)
            request.Method = "GET"
            request.Accept = "text/html, application/xhtml+xml, */*"
            request.UserAgent = "Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.1; Trident/6.0)"
            request.ContentType = "application/x-www-form-urlencoded"
            ' Caching is turned off so that the Date header comes fresh from the server, not from
            ' a stored copy.
            request.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)
            Dim response As System.Net.HttpWebResponse = CType(request.GetResponse, System.Net.HttpWebResponse)
            ' With any status other than OK, dtNet keeps DateTime.MinValue, and that value is what
            ' gets cached and returned.
            If response.StatusCode = System.Net.HttpStatusCode.OK Then
                Dim todaysDates As String = response.Headers("date")
                ' HTTP dates use fixed English day and month names, hence the invariant culture.
                ' AssumeUniversal reads the text as UTC and returns the local time.
                dtNet = DateTime.ParseExact(todaysDates, "ddd, dd MMM yyyy HH:mm:ss 'GMT'", System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, Globalization.DateTimeStyles.AssumeUniversal)
            End If
            bFirst = False
            bCurrentDate = dtNet
            Return bCurrentDate
        Catch ex As Exception
            bFirst = False
            bCurrentDate = Now.Date
            Return bCurrentDate
        End Try
    End Function

    ''' <summary>
    ''' Finds the folder of the main database in this order: the ServerDir value under the
    ''' application's key in HKEY_CURRENT_USER, then the first line of maindbpath.txt beside the
    ''' executable, then the executable's own folder. A folder from either setting counts only if it
    ''' holds sClientDB. A bad folder either prompts the user or ends the program.
    ''' </summary>
    Public Function GetDataBasePath() As String
        Try
            Try
                If My.Computer.Registry.CurrentUser.OpenSubKey("Software\CyroVia\Tortetix") IsNot Nothing Then
                    Dim sDir As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "ServerDir", "")
                    ' sDir is an Object read from the registry; an empty or absent value skips
                    ' ahead to the text-file step.
                    If Not String.IsNullOrEmpty(sDir) Then
                        If File.Exists(sDir & "\" & sClientDB) Then
                            Return CStr(sDir)
                        Else
                            Dim Responce As New DialogResult
                            Responce = MessageBox.Show(" مسار قاعدة البيانات غير صحيح .. هل تود استعادة المسار الافتراضي   " & vbCrLf & vbCrLf & _
                                                       " Database Path is not correct .. Do you want to restore the default path?    ",
                                                       "تنبيه",
                                                       MessageBoxButtons.YesNo,
                                                       Nothing,
                                                       MessageBoxDefaultButton.Button1,
                                                       MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
                            ' Yes clears the stored folder, so the next start goes straight to the
                            ' later steps; No ends the whole process at once.
                            If (Responce = Windows.Forms.DialogResult.Yes) Then
                                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "ServerDir", "")
                                Return Path.GetDirectoryName(Application.ExecutablePath)
                            Else
                                End
                            End If
                        End If
                    End If
                End If
            Finally
                My.Computer.Registry.CurrentUser.Close()
            End Try
            ' This step is reached only when the registry gave no usable folder, because a valid
            ' registry folder has already returned.
            If File.Exists(Path.GetDirectoryName(Application.ExecutablePath) & "\" & "maindbpath.txt") Then
                Dim s As String
                Dim strPath As String = My.Application.Info.DirectoryPath + "\maindbpath.txt"
                Using SourceReader As System.IO.StreamReader = New System.IO.StreamReader(strPath)
                    s = SourceReader.ReadLine()
                End Using
                ' An empty first line falls through to the executable's folder.
                If Not String.IsNullOrEmpty(s) Then
                    If File.Exists(s & "\" & sClientDB) Then
                        Return s
                    Else
                        ' Unlike the registry case, there is no offer to reset: a wrong folder in
                        ' the file ends the program.
                        MsgBox(" مسار قاعدة البيانات غير صحيح   " & vbCrLf & vbCrLf & _
                               " Database Path is not correct   ")
                        End
                    End If
                End If
            End If
            Return Path.GetDirectoryName(Application.ExecutablePath)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the first address in the DNS entry for this machine's host name; any failure, such
    ''' as a name that does not resolve, yields "localhost".
    ''' </summary>
    Public Function retrieve_ip() As String

        Try
            Dim hSt, HostEntry As String
            hSt = System.Net.Dns.GetHostName
            HostEntry = System.Net.Dns.GetHostByName(hSt).AddressList(0).ToString
            Return HostEntry
        Catch ex As Exception
            Return "localhost"
        End Try

    End Function

    ''' <summary>
    ''' Replaces each digit with the character decoded from a two-byte UTF-8 sequence: the first
    ''' byte is fixed and the second is 160 plus the digit's value. All other characters pass
    ''' through unchanged.
    ''' </summary>
    Public Function TranslateNumerals(ByVal sIn As String) As String

        Try
            'Create a new UTF8Encoding
            Dim enc As New System.Text.UTF8Encoding
            'Create a decoder
            Dim dec As System.Text.Decoder = enc.GetDecoder()
            'String builder to hold the results
            Dim sb As New System.Text.StringBuilder
            'Work char array to hold the conversion of each
            'character
            Dim work As Char() = New Char(1) {}
            'Input byte array to be converted
            Dim chars As Byte() = {217, 160}
            Dim results As Char = Char.MinValue
            'Interate through each character
            For Each results In sIn.ToCharArray
                'If the character is a digit
                If Char.IsDigit(results) Then
                    ' For '7' the second byte becomes 167. Char.IsDigit also accepts digits from
                    ' other scripts, and GetNumericValue gives their value, so those digits are
                    ' mapped the same way.
                    chars(1) = CByte(160 + Char.GetNumericValue(results))
                    'Convert the byte array (2 bytes representing
                    'the UTF8 character, convert it to our 16 bit
                    'unicode character and place the result into
                    'the work array
                    dec.GetChars(chars, 0, 2, work, 0)
                    'Extrace the results
                    sb.Append(work(0))
                Else
                    'Non digit... add to sb
                    sb.Append(results)
                End If
            Next
            Return sb.ToString
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Appends the chars from last to first, so "abc" gives "cba" and an empty string gives an
    ''' empty string.
    ''' </summary>
    Public Function ReverseString(ByVal input As String) As String

        Dim sOut As String = String.Empty
        Dim myChars() As Char = input.ToCharArray()
        For iLoop As Integer = myChars.Length - 1 To 0 Step -1
            sOut += myChars(iLoop)
        Next
        Return sOut

    End Function
    Public Function ADNumberFormat3DigitRightComma(ByVal sValue As String) As String
        ' Converts the text with the current culture, rounds half away from zero to three places,
        ' then formats it with a leading zero and grouped thousands. For example, "1234.5675"
        ' rounds to 1234.568 and prints as "1,234.568" where the group separator is a comma; text
        ' that is not a number throws.
        Return FormatNumber(Math.Round(CType(sValue, Decimal), 3, MidpointRounding.AwayFromZero), 3, TriState.True, TriState.UseDefault, TriState.True)
    End Function

    Public Function ADNumberFormat2DigitRightComma(ByVal sValue As String) As String
        ' Works like the three-place version with two places: "0.125" rounds to 0.13 and prints as
        ' "0.13", not ".13".
        Return FormatNumber(Math.Round(CType(sValue, Decimal), 2, MidpointRounding.AwayFromZero), 2, TriState.True, TriState.UseDefault, TriState.True)
    End Function


    ''' <summary>
    ''' Control textboxes from  inserting non numeric characters and dot character
    ''' </summary>
    Public Sub NumericText(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim sDecimal() As String = sender.Text.Split(".")
        ' Meant to be wired to a KeyPress event. Digits and control keys such as Backspace go
        ' through; setting Handled drops every other key, including the minus sign.
        If Not IsNumeric(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Parses with the current culture, then treats a zero remainder modulo 1 as a whole number:
    ''' "12" and "12.0" give True, while "12.5" and "" give False.
    ''' </summary>
    Public Function CheckValInt(ByVal sVal As String) As Boolean
        Try
            Dim dVal As Double
            If Double.TryParse(sVal, dVal) Then
                Dim dVal2 As Double = dVal Mod 1
                If dVal2 = 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function


    Public Function CentimeterToPixel(ByVal Centimeter As Double) As Double
        ' Divides by a fixed centimetres-per-pixel factor with no rounding: 1 cm gives about 37.8
        ' and 2.5 cm about 94.49.
        Return (Centimeter / 0.026458333)
    End Function

    Public Function PixelToCentimeter(ByVal Pixel As Double) As Double
        ' Nearly the inverse of CentimeterToPixel, rounded to two places: 100 gives 2.65 and 94.49
        ' gives 2.5.
        Return Math.Round(Pixel / 37.79527607, 2)
    End Function

    ''' <summary>
    ''' Checks for internet connection by making a call to Google
    ''' </summary>
    ''' <returns>true if decide internet connection active, otherwise false</returns>
    Public Function CheckForInternetConnection() As Boolean
        Try
            Using client As New System.Net.WebClient()
                ' Success only needs the stream to open, and the stream is disposed unread. Any
                ' failure, whether DNS, a refused connection or an error status, lands in the
                ' Catch.
                Using stream As IO.Stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Writes an amount in Arabic words between a fixed leading word and a fixed trailing word,
    ''' using the currency's ar_name, Installed and ar_parts values. The last two digits of the
    ''' whole part choose between the two names. The fraction has two or three digits depending on
    ''' the currency's parts, and AmountWord spells both the whole and the fraction. An amount whose
    ''' whole and fraction parts are both zero gives an empty string.
    ''' </summary>
    Public Function ZALRETRA(ByVal ZALRETRA1 As Object, ByVal currency As Integer, Optional ByVal Register As Boolean = False, Optional ByVal bReceivable As Boolean = False) As String
        Dim hzmp As String = "KSA"
        Dim Decimal_Number, Integer_Number As Decimal
        Decimal_Number = 0
        Integer_Number = 0
        Dim Tell_Decimal_Number As String = ""
        Dim Tell_Integer_Number As String = ""
        Dim Tell_Zalretra As String = ""
        Dim Tell_Sar2 As String = ""
        Dim Tell_Sar20 As String = ""
        Dim Line14 As String = ""
        Dim Line15 As String = ""
        Dim Line17 As String = ""
        Dim Line18 As String = ""
        Dim Dscrp As String = ""
        Dim Tell_integer_cu As String = ""
        Dim Tell_decimal_cu As String = ""

        Try
            Dim currencydt As New DataTable
            currencydt = objTools.Getcurrencybyid(currency)
            ' A currency id with no row makes Rows(0) throw, and the exception passes to the
            ' caller.
            Dim ar_Name As String = currencydt.Rows(0).Item("ar_name")
            Dim Installed As String = currencydt.Rows(0).Item("Installed")
            Dim bHideCurrencylocal As Boolean = bHideCurrency
            Dim bHideCountrylocal As Boolean = bHideCountry
            Dim bMaaaTafqeetlocal As Boolean = bMaaaTafqeet
            If bReceivable Then
                bHideCurrencylocal = bHideCurrencyReceivable
                bHideCountrylocal = bHideCountryReceivable
                bMaaaTafqeetlocal = bMaaaTafqeetReceivable
            End If
            If bHideCurrencylocal = True Then
                If Register = True Then
                    ar_Name = ""
                    Installed = ""
                End If
            End If
            If bHideCountrylocal = True Then
                If bHideCurrencylocal = False Then
                    ' Runs only when the names were not blanked above; a two-word name keeps just
                    ' its first word.
                    ar_Name = ar_Name.Split(" ")(0)
                    Installed = Installed.Split(" ")(0)
                End If
            End If
            Line17 = " " & currencydt.Rows(0).Item("ar_parts") & " "
            Line18 = Line17
            ' The sign is dropped and the fraction cut off, so 12.75 and -12.75 both give 12.
            Integer_Number = Int(Math.Abs(ZALRETRA1))
            ' Up to 10 uses ar_Name, and 11 to 99 uses Installed. Above that, only the last two
            ' digits count: 305 ends in 05 and takes ar_Name, 1250 ends in 50 and takes Installed,
            ' and 100 ends in 00 and takes ar_Name.
            If Integer_Number <= 10 Then
                Tell_integer_cu = " " & ar_Name & " "
            Else
                If Integer_Number >= 11 And Integer_Number < 100 Then
                    Tell_integer_cu = " " & Installed & " "
                Else
                    Dim TellNa As Integer = Right(Integer_Number, 2)
                    If TellNa <= 10 Then
                        Tell_integer_cu = " " & ar_Name & " "
                    Else
                        If TellNa >= 11 And TellNa < 100 Then
                            Tell_integer_cu = " " & Installed & " "
                        End If
                    End If
                End If
            End If

            ' A currency with more than 100 parts takes three fraction digits, and others take
            ' two. For example, 12.75 formats as "000000000012.75", and Right keeps "75".
            If CInt(currencydt.Rows(0).Item("parts")) > 100 Then
                Decimal_Number = Val(Right(Format(ZALRETRA1, "000000000000.000"), 3))
            Else
                Decimal_Number = Val(Right(Format(ZALRETRA1, "000000000000.00"), 2))
            End If
            ' AmountWord returns an empty string for 0, which the branches below use to detect an
            ' absent whole part.
            Tell_Integer_Number = AmountWord(Integer_Number, bMaaaTafqeetlocal)
            If Not bReceivable Then
                If bCurrencyParts = True Then
                    Tell_Sar20 = "#" & Decimal_Number & "#"
                Else
                    Tell_Sar20 = AmountWord(Decimal_Number, bMaaaTafqeetlocal)
                End If
            Else
                If bCurrencyPartsReceivable = True Then
                    Tell_Sar20 = "#" & Decimal_Number & "#"
                Else
                    Tell_Sar20 = AmountWord(Decimal_Number, bMaaaTafqeetlocal)
                End If
            End If

            ' Line17 and Line18 hold the same text, and the extra space after the first word is
            ' collapsed at the end, so the branches split by fraction size produce the same
            ' sentence. Only which parts are zero matters. For 12.75 the result is the lead word,
            ' the words for 12, the currency name, "و", the words for 75, the fraction name and
            ' the closing word.
            If Tell_Integer_Number <> "" And (Decimal_Number <= 2) Then Tell_Zalretra = "فقط " & Tell_Integer_Number & Tell_integer_cu & "و" & Tell_Sar20 & Line17 & "لاغير"
            If Tell_Integer_Number <> "" And (Decimal_Number >= 3 And Decimal_Number <= 9) Then Tell_Zalretra = "فقط  " & Tell_Integer_Number & Tell_integer_cu & "و" & Tell_Sar20 & Line18 & "لاغير"
            If Tell_Integer_Number <> "" And Decimal_Number > 9 Then Tell_Zalretra = "فقط " & Tell_Integer_Number & Tell_integer_cu & "و" & Tell_Sar20 & Line17 & "لاغير"
            If Tell_Integer_Number = "" And Decimal_Number <= 2 Then Tell_Zalretra = "فقط " & Tell_Sar20 & Line17 & "لاغير"
            If Tell_Integer_Number = "" And (Decimal_Number >= 3 And Decimal_Number <= 9) Then Tell_Zalretra = "فقط  " & Tell_Sar20 & Line18 & "لاغير"
            If Tell_Integer_Number = "" And Decimal_Number > 9 Then Tell_Zalretra = "فقط " & Tell_Sar20 & Line17 & "لاغير"
            ' Must come after the fraction-only branches, because a zero fraction also satisfies
            ' "<= 2" there; this line clears the text when both parts are zero.
            If Tell_Integer_Number = "" And Decimal_Number = 0 Then Tell_Zalretra = ""
            ' Likewise overrides the whole-plus-fraction branch, so a zero fraction adds no "و"
            ' clause.
            If Tell_Integer_Number <> "" And Decimal_Number = 0 Then Tell_Zalretra = "فقط " & Tell_Integer_Number & Tell_integer_cu & "لاغير"
            ' Folds the doubled spaces left by blank names and their padding into single spaces.
            Tell_Zalretra = Regex.Replace(Tell_Zalretra, "\s+", " ")
        Catch ex As Exception
            Throw ex
        End Try

        Return Tell_Zalretra

    End Function
    ''' <summary>
    ''' Spells a non-negative whole amount below 10^12 in Arabic words, building from the lowest
    ''' three digits up and joining each higher group with the conjunction. Zero returns an empty
    ''' string, which ZALRETRA uses to tell that the whole or fraction part is absent.
    ''' </summary>
    Private Function AmountWord(ByVal AMOUNT As Decimal, ByVal bMaaaTafqeetLocal As Boolean) As String

        ' Create the variable names, dimension variables
        Dim Million, Hundred, Ten, thousand As Decimal
        Million = 0
        Hundred = 0
        Ten = 0
        thousand = 0
        Dim Thousand_Group, Hundred_Group, Ten_Group, Million_Group As Decimal
        Thousand_Group = 0
        Hundred_Group = 0
        Ten_Group = 0
        Million_Group = 0
        Dim hn_pl As String = ""
        Dim ten_pl As String = ""
        Dim tn_pl As String = ""
        Dim fn_pl As String = ""
        Dim ml_pl As String = ""
        Dim BL_pl As String = ""
        Dim FAKL As String = ""
        Try

            ' get Millions
            Dim SAB3MIA_LocalVar As String = "مائة"
            Dim MAYA_LocalVar As String = "مائتان"
            Dim SHMAN_LocalVar As String = "ثمانمائة"
            If bMaaaTafqeetLocal Then
                SAB3MIA_LocalVar = "مئة"
                MAYA_LocalVar = "مئتان"
                SHMAN_LocalVar = "ثمانمئة"
            End If
            ' Int drops any fraction, and the twelve-digit padding fixes each group's position.
            ' For example, 1234567 becomes "000001234567": digits 1-3 are billions, 4-6 millions,
            ' 7-9 thousands, 10 hundreds, 11 tens and 12 units.
            Million = Int(AMOUNT)
            FAKL = Format(Million, "000000000000")
            ' I use MID function to get the number
            ' hundred
            Hundred_Group = Val(Mid(FAKL, 12, 1))
            Select Case Hundred_Group
                Case 1
                    hn_pl = "واحد"
                Case 2
                    hn_pl = "اثنان"
                Case 3
                    hn_pl = "ثلاثة"
                Case 4
                    hn_pl = "اربعة"
                Case 5
                    hn_pl = "خمسة"
                Case 6
                    hn_pl = "ستة"
                Case 7
                    hn_pl = "سبعة"
                Case 8
                    hn_pl = "ثمانية"
                Case 9
                    hn_pl = "تسعة"

            End Select
            ' ten
            Ten_Group = Val(Mid(FAKL, 11, 1))
            Select Case Ten_Group
                Case 1
                    ten_pl = "عشر"
                Case 2
                    ten_pl = "عشرون"
                Case 3
                    ten_pl = "ثلاثون"
                Case 4
                    ten_pl = "اربعون"
                Case 5
                    ten_pl = "خمسون"
                Case 6
                    ten_pl = "ستون"
                Case 7
                    ten_pl = "سبعون"
                Case 8
                    ten_pl = "ثمانون"
                Case 9
                    ten_pl = "تسعون"

            End Select
            ' For tens of 20 and up with a nonzero unit, Arabic order puts the unit first: 25
            ' becomes the word for five, "و", then the word for twenty.
            If hn_pl <> "" And Ten_Group > 1 Then ten_pl = hn_pl & " و" & ten_pl

            If ten_pl = "" Then ten_pl = hn_pl

            ' These lines handle the teens: 10 gets a final letter added, 11 and 12 have their own
            ' words, and 13 to 19 put the unit word before the ten word.
            If Hundred_Group = 0 And Ten_Group = 1 Then ten_pl = ten_pl & "ة"
            If Hundred_Group = 1 And Ten_Group = 1 Then ten_pl = "احدى عشر"
            If Hundred_Group = 2 And Ten_Group = 1 Then ten_pl = "اثنى عشر"
            If Hundred_Group > 2 And Ten_Group = 1 Then ten_pl = hn_pl & " " & ten_pl
            ' hundred
            Hundred = Val(Mid(FAKL, 10, 1))
            ' One hundred and two hundred have fixed words. For 3 to 9, a recursive call spells
            ' the digit, its last letter is dropped and the hundred word is appended. Case 2 is
            ' matched first, so Is >= 2 only sees 3 to 9.
            Select Case Hundred
                Case 1
                    tn_pl = SAB3MIA_LocalVar
                Case 2
                    tn_pl = MAYA_LocalVar
                Case Is >= 2
                    tn_pl = Left(AmountWord(Hundred, bMaaaTafqeetLocal), Len(AmountWord(Hundred, bMaaaTafqeetLocal)) - 1) & SAB3MIA_LocalVar
            End Select
            ' For 8, the trimmed digit word joined to the hundred word is replaced by the fixed
            ' eight-hundred word.
            If tn_pl = "ثماني" & SAB3MIA_LocalVar Then tn_pl = SHMAN_LocalVar
            If tn_pl <> "" And ten_pl <> "" Then
                tn_pl = tn_pl & " و" & ten_pl
            End If
            If tn_pl = "" Then tn_pl = ten_pl
            '  thousand

            thousand = Val(Mid(FAKL, 7, 3))
            Select Case thousand
                Case 1
                    fn_pl = "الف"
                Case 2
                    fn_pl = "الفان"
                Case Is >= 3
                    If thousand <= 10 Then
                        fn_pl = AmountWord(thousand, bMaaaTafqeetLocal) & " آلاف"
                    End If
                    If thousand > 10 Then
                        fn_pl = AmountWord(thousand, bMaaaTafqeetLocal) & " الف"
                    End If
            End Select

            If fn_pl <> "" And tn_pl <> "" Then
                fn_pl = fn_pl & " و" & tn_pl
            End If
            If fn_pl = "" Then fn_pl = tn_pl


            'Million
            Million = Val(Mid(FAKL, 4, 3))
            Select Case Million
                Case 1
                    ml_pl = "مليون"
                Case 2
                    ml_pl = "مليونان"
                Case Is >= 3
                    If Million <= 10 Then
                        ml_pl = AmountWord(Million, bMaaaTafqeetLocal) & " ملايين"
                    End If
                    If Million > 10 Then
                        ml_pl = AmountWord(Million, bMaaaTafqeetLocal) & " مليون"
                    End If
            End Select

            If ml_pl <> "" And fn_pl <> "" Then
                ml_pl = ml_pl & " و" & fn_pl
            End If
            If ml_pl = "" Then ml_pl = fn_pl

            ' The billions group has fixed words for 1 and 2, and every higher count spells the
            ' count and adds one singular word.
            Million = Val(Mid(FAKL, 1, 3))
            Select Case Million
                Case 1
                    BL_pl = "مليار"
                Case 2
                    BL_pl = "ملياران"
                Case Is > 2
                    BL_pl = AmountWord(Million, bMaaaTafqeetLocal) & " مليار"
            End Select

            If BL_pl <> "" And ml_pl <> "" Then
                BL_pl = BL_pl & " و" & ml_pl
            End If
            If BL_pl = "" Then BL_pl = ml_pl

            Return BL_pl

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' A KeyPress filter like NumericText that also lets one dot through. Once the text already
    ''' contains a dot, Split gives more than one part and any further dot key is dropped.
    ''' </summary>
    Public Sub NumericTextWithDot(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim sDecimal() As String = sender.Text.Split(".")
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> "." And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        ElseIf sDecimal.Length > 1 And e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Queries WMI Win32_NetworkAdapter. Adapters with no MACAddress return Nothing, ToString
    ''' throws, and the Catch moves on to the next adapter. The result is the first adapter in
    ''' enumeration order that has a MAC address, or "" if none does.
    ''' </summary>
    Public Function GetMACAddress() As String
        Dim sMacAddress As String = ""
        Dim SelectQuery As New SelectQuery("Win32_NetworkAdapter")
        Dim search As New ManagementObjectSearcher(SelectQuery)
        For Each info As ManagementObject In search.Get()
            Try
                sMacAddress = info("MACAddress").ToString()
                Exit For
            Catch ex As Exception

            End Try
        Next
        Return sMacAddress
    End Function

    ''' <summary>
    ''' Walks every Win32_BaseBoard instance and keeps the last Product that is not Nothing,
    ''' trimmed; the result is "" if none has one.
    ''' </summary>
    Public Function GetMotherBoardProduct() As String
        Dim sMotherBoardIdentifier As String = ""
        Dim SelectQuery As New SelectQuery("Win32_BaseBoard")
        Dim search As New ManagementObjectSearcher(SelectQuery)
        For Each info As ManagementObject In search.Get()
            Try
                sMotherBoardIdentifier = info("Product").ToString()
            Catch ex As Exception

            End Try
        Next
        Return sMotherBoardIdentifier.Trim
    End Function

    ''' <summary>
    ''' Reads ProcessorId from the first Win32_Processor instance; later processors are skipped once
    ''' procId is set.
    ''' </summary>
    Public Function GetProcessorId() As String
        Dim procId As String = String.Empty
        Dim mc As ManagementClass = New ManagementClass("Win32_Processor")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo As ManagementObject In moc
            If procId = String.Empty Then
                procId = mo.Properties("ProcessorId").Value.ToString()
            End If
        Next
        Return procId.Trim
    End Function


    ''' <summary>
    ''' The same filter as NumericTextWithDot but using the current culture's decimal separator, so
    ''' under a culture that uses a comma, the comma is the one separator key allowed.
    ''' </summary>
    Public Sub NumericTextWithNumberDecimalSeparator(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim sDecimal() As String = sender.Text.Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        ElseIf sDecimal.Length > 1 And e.KeyChar = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
            e.Handled = True
        End If
    End Sub

    Public Function getdateValuetoDB(ByVal Val As Date) As Integer
        Try
            ' Formats the date as yyyyMMdd and converts the String to Integer on return, giving
            ' year × 10000 + month × 100 + day, so integer order matches date order.
            Return Val.ToString("yyyyMMdd")
        Catch ex As Exception

        End Try
    End Function

    Public Function ADRetriveEmptyIfDBNull(ByVal value As Object) As String
        Try
            ' DBNull and Nothing both give ""; any other value is converted to String on return.
            If IsDBNull(value) OrElse IsNothing(value) Then Return ""
            Return value
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes an amount in English words: the whole part from ConvertNum, then the currency word,
    ''' then " &amp; ", the fraction in words and the en_parts name, then " Only ". By default the
    ''' currency word is the abbreviation plus "s"; the hide, full-name and country settings then
    ''' adjust it in that order.
    ''' </summary>
    Public Function ZALRETRAEnglish(ByVal ZALRETRA1 As Double, ByVal currency As Integer, Optional ByVal Register As Boolean = False, Optional ByVal bReceivable As Boolean = False) As String
        Try
            Dim Decimal_Number As Decimal
            Decimal_Number = 0
            Dim currencydt As New DataTable
            currencydt = objTools.Getcurrencybyid(currency)

            Dim Sar1, Sar2 As String
            Sar1 = "s"
            If bHide_letter_s = True Then
                Sar1 = ""
            End If
            ' Unless bHide_letter_s is set, "s" is appended, so an abbreviation "ABC" becomes
            ' "ABCs".
            Dim ar_Name As String = currencydt.Rows(0).Item("abbreviation") & Sar1
            Dim Installed As String = currencydt.Rows(0).Item("Installed")
            Dim bHideCurrencylocal As Boolean = bHideCurrency
            Dim bHideCountrylocal As Boolean = bHideCountry
            If bReceivable Then
                bHideCurrencylocal = bHideCurrencyReceivable
                bHideCountrylocal = bHideCountryReceivable
            End If
            If bHideCurrencylocal = True Then
                If Register = True Then
                    ar_Name = ""
                    Installed = ""
                End If
            End If
            If Not bReceivable Then
                ' This step runs after the hide step, so the full-name setting decides the name
                ' even when Register and the hide flag have blanked it.
                If bFullCurrencyName Then
                    ar_Name = currencydt.Rows(0).Item("en_name") & "s"
                End If
            Else
                If bFullCurrencyNameReceivable Then
                    ar_Name = currencydt.Rows(0).Item("en_name") & "s"
                End If
            End If

            If bHideCountrylocal = True Then
                If bHideCurrencylocal = False Then
                    ar_Name = ar_Name.Split(" ")(0)
                    Installed = Installed.Split(" ")(0)
                End If
            End If
            Sar2 = currencydt.Rows(0).Item("en_parts")

            If currencydt.Rows(0).Item("parts") > 100 Then
                Decimal_Number = Val(Right(Format(ZALRETRA1, "000000000000.000"), 3))
            Else
                Decimal_Number = Val(Right(Format(ZALRETRA1, "000000000000.00"), 2))
            End If
            Dim sSar As String
            ' ConvertNum returns "" for 0, so a zero fraction adds no clause. For example, 12.75
            ' gives "Twelve ABCs & Seventy Five ", then the en_parts name and " Only ".
            sSar = ConvertNum(CDbl(Decimal_Number))
            If Not String.IsNullOrEmpty(sSar) Then
                sSar = " & " & sSar & " " + currencydt.Rows(0).Item("en_parts")
            End If
            Dim Integer_Number As Double
            ' The sign is dropped and the fraction cut off. A whole part of 0 makes ConvertNum
            ' return "", so the text then starts with the space before the name.
            Integer_Number = Int(Math.Abs(ZALRETRA1))
            Return ConvertNum(Integer_Number) & " " & ar_Name & sSar & " Only "
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as ZALRETRAEnglish, using fr_name and fr_parts, each with a trailing
    ''' "s". The fraction stays as digits rather than words, and no closing word is added.
    ''' </summary>
    Public Function ZALRETRAFrance(ByVal ZALRETRA1 As Double, ByVal currency As Integer, Optional ByVal Register As Boolean = False, Optional ByVal bReceivable As Boolean = False) As String
        Try
            Dim Decimal_Number As Decimal
            Decimal_Number = 0
            Dim currencydt As New DataTable
            currencydt = objTools.Getcurrencybyid(currency)
            Dim ar_Name As String = currencydt.Rows(0).Item("fr_name") & "s"
            Dim Installed As String = currencydt.Rows(0).Item("Installed")
            Dim bHideCurrencylocal As Boolean = bHideCurrency
            Dim bHideCountrylocal As Boolean = bHideCountry
            If bReceivable Then
                bHideCurrencylocal = bHideCurrencyReceivable
                bHideCountrylocal = bHideCountryReceivable
            End If
            If bHideCurrencylocal = True Then
                If Register = True Then
                    ar_Name = ""
                    Installed = ""
                End If
            End If
            If bHideCountrylocal = True Then
                If bHideCurrencylocal = False Then
                    ar_Name = ar_Name.Split(" ")(0)
                    Installed = Installed.Split(" ")(0)
                End If
            End If

            If currencydt.Rows(0).Item("parts") > 100 Then
                Decimal_Number = Val(Right(Format(ZALRETRA1, "000000000000.000"), 3))
            Else
                Decimal_Number = Val(Right(Format(ZALRETRA1, "000000000000.00"), 2))
            End If
            Dim sSar As String = ""
            ' For example, 12.75 gives " Et 75 " followed by the fr_parts name with "s"; a zero
            ' fraction leaves sSar empty, so the clause is skipped.
            If Decimal_Number > 0 Then
                sSar = Decimal_Number
            End If
            If Not String.IsNullOrEmpty(sSar) Then
                sSar = " Et " & sSar & " " + currencydt.Rows(0).Item("fr_parts") & "s"
            End If
            Dim Integer_Number As Double
            Integer_Number = Int(Math.Abs(ZALRETRA1))
            Return ConvertNum(Integer_Number) & " " & ar_Name & sSar

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Maps 0 to 9 to their French words for NumberToLetter.
    ''' </summary>
    Private Function Unite(ByVal nombre As Integer) As String
        Select Case nombre
            Case 0 : Return "Zéro"
            Case 1 : Return "Un"
            Case 2 : Return "Deux"
            Case 3 : Return "Trois"
            Case 4 : Return "Quatre"
            Case 5 : Return "Cinq"
            Case 6 : Return "Six"
            Case 7 : Return "Sept"
            Case 8 : Return "Huit"
            Case 9 : Return "Neuf"
        End Select
        Return Unite
    End Function

    ''' <summary>
    ''' Returns the French words for 10 to 19 and for whole tens; NumberToLetter builds the 70s and
    ''' 90s by pairing the tens word below with a 10-19 word.
    ''' </summary>
    Private Function Dizaine(ByVal nombre As Integer)
        Select Case nombre
            Case 10 : Return "Dix"
            Case 11 : Return "Onze"
            Case 12 : Return "Douze"
            Case 13 : Return "Treize"
            Case 14 : Return "Quatorze"
            Case 15 : Return "Quinze"
            Case 16 : Return "Seize"
            Case 17 : Return "Dix-Sept"
            Case 18 : Return "Dix-Huit"
            Case 19 : Return "Dix-Neuf"
            Case 20 : Return "Vingt"
            Case 30 : Return "Trente"
            Case 40 : Return "Quarante"
            Case 50 : Return "Cinquante"
            Case 60 : Return "Soixante"
            Case 70 : Return "Soixante-Dix"
            Case 80 : Return "Quatre-Vingt"
            Case 90 : Return "Quatre-Vingt-Dix"
        End Select
    End Function

    ''' <summary>
    ''' Spells a positive Long in French according to its digit count. It splits off the leading
    ''' hundreds, thousands, millions, milliards or billions and recurses on both the count and the
    ''' remainder. Zero or less gives "", and more than 15 digits gives a fixed message.
    ''' </summary>
    Private Function NumberToLetter(ByVal nombre As Long) As String
        Dim Lenombre As Double
        Dim reste As Integer
        Dim quotien As Decimal
        Dim Lalettre As String = ""

        If nombre <= 0 Then
            Return ""
        End If
        If nombre.ToString.Length > 15 Then
            Return "Dépassement De Capacité"
        End If
        If String.IsNullOrEmpty(nombre.ToString) Then
            Return "Nombre Non Valide"
        End If
        Lenombre = Double.Parse(nombre.ToString)
        Select Case Lenombre.ToString.Length
            Case 1
                Lalettre = Unite(Lenombre)

            Case 2
                ' From 20 to 69 and 80 to 90, the tens word is joined with "-et-" for a unit of
                ' one and with a hyphen for other units: 21 gives "Vingt-et-Un" and 81 gives
                ' "Quatre-Vingt-et-Un". Other values take the tens word below plus a 10-19 word:
                ' 75 gives Dizaine(60) and Dizaine(15), "Soixante-Quinze".
                If Lenombre > 19 Then
                    quotien = Math.Floor(Lenombre / 10)
                    reste = Lenombre Mod 10

                    If Lenombre < 71 OrElse (Lenombre > 79 AndAlso Lenombre < 91) Then
                        If reste = 0 Then Lalettre = Dizaine(quotien * 10)
                        If reste = 1 Then Lalettre = Dizaine(quotien * 10) & "-et-" & Unite(reste)
                        If reste > 1 Then Lalettre = Dizaine(quotien * 10) & "-" & Unite(reste)
                    Else
                        Lalettre = Dizaine((quotien - 1) * 10) & "-" & Dizaine(10 + reste)
                    End If
                Else
                    Lalettre = Dizaine(Lenombre)
                End If

            ' Three digits split at the hundreds: 500 gives "Cinq Cents", 305 gives "Trois Cent
            ' Cinq", and 100 gives "Cent".
            Case 3
                quotien = Math.Floor(Lenombre / 100)
                reste = Lenombre Mod 100
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Cent"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Cent " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = Unite(CInt(quotien)) & " Cents"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = Unite(CInt(quotien)) & " Cent " & NumberToLetter(reste)

            ' Four to six digits split at the thousands: 2500 gives NumberToLetter(2) & " Mille "
            ' & NumberToLetter(500), which is "Deux Mille Cinq Cents".
            Case 4
                quotien = Math.Floor(Lenombre / 1000)
                reste = Lenombre - quotien * 1000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Mille"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Mille " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Mille"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Mille " & NumberToLetter(reste)

            Case 5
                quotien = Math.Floor(Lenombre / 1000)
                reste = Lenombre - quotien * 1000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Mille"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Mille " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Mille"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Mille " & NumberToLetter(reste)

            Case 6
                quotien = Math.Floor(Lenombre / 1000)
                reste = Lenombre - quotien * 1000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Mille"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Mille " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Mille"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Mille " & NumberToLetter(reste)

            ' Seven to nine digits split at the millions, and a count of one is written with its
            ' article.
            Case 7
                quotien = Math.Floor(Lenombre / 1000000)
                reste = Lenombre Mod 1000000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Un Million"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Un Million " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Millions"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Millions " & NumberToLetter(reste)

            Case 8
                quotien = Math.Floor(Lenombre / 1000000)
                reste = Lenombre Mod 1000000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "un million"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "un million " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Millions"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Millions " & NumberToLetter(reste)

            Case 9
                quotien = Math.Floor(Lenombre / 1000000)
                reste = Lenombre Mod 1000000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Un Million"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Un Million " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Millions"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Millions " & NumberToLetter(reste)

            ' Ten to twelve digits split at the milliards in the same way.
            Case 10
                quotien = Math.Floor(Lenombre / 1000000000)
                reste = Lenombre - quotien * 1000000000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Un Milliard"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Un Milliard " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Milliards"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Milliards " & NumberToLetter(reste)

            Case 11
                quotien = Math.Floor(Lenombre / 1000000000)
                reste = Lenombre - quotien * 1000000000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Un Milliard"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Un Milliard " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Milliards"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Milliards " & NumberToLetter(reste)

            Case 12
                quotien = Math.Floor(Lenombre / 1000000000)
                reste = Lenombre - quotien * 1000000000
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Un Milliard"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Un Milliard " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Milliards"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Milliards " & NumberToLetter(reste)

            Case 13
                quotien = Math.Floor(Lenombre / 1000000000000.0#)
                reste = Lenombre - quotien * 1000000000000D
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Un Billion"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Un Billion " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Billions"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Billions " & NumberToLetter(reste)

            Case 14
                quotien = Math.Floor(Lenombre / 1000000000000.0#)
                reste = Lenombre - quotien * 1000000000000D
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Un Billion"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Un Billion " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Billions"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Billions " & NumberToLetter(reste)

            Case 15
                quotien = Math.Floor(Lenombre / 1000000000000.0#)
                reste = Lenombre - quotien * 1000000000000D
                If quotien = 1 AndAlso reste = 0 Then Lalettre = "Un Billion"
                If quotien = 1 AndAlso reste <> 0 Then Lalettre = "Un Billion " & NumberToLetter(reste)
                If quotien > 1 AndAlso reste = 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Billions"
                If quotien > 1 AndAlso reste <> 0 Then Lalettre = NumberToLetter(CLng(quotien)) & " Billions " & NumberToLetter(reste)
        End Select

        Return Lalettre
    End Function

    ''' <summary>
    ''' Spells a whole number in English by splitting its digits into groups of three from the
    ''' right. Each group except the last gets FindNumber plus a scale word from FindSuffix, and
    ''' zero groups are skipped. Zero returns "", which lets ZALRETRAEnglish leave out the fraction.
    ''' </summary>
    Public Function ConvertNum(ByVal Input As Double) As String
        If Input = 0 Then Return ""
        Dim ConvertedNum As String = Nothing
        Dim StrSplitNum() As String
        If Input < 1000 Then
            ConvertedNum = FindNumber(Input)
        Else
            Dim n1 As String = Input
            Dim n1Length As Long = Input.ToString.Length

            ' Inserts commas from the right: 1234567 becomes "1,234,567", and Split then gives
            ' "1", "234" and "567".
            Do While n1Length - 3 > 0
                n1 = n1.Insert(n1Length - 3, ",")
                n1Length = n1Length - 3
            Loop

            StrSplitNum = n1.Split(",")
            n1Length = Input.ToString.Length
            Dim i As Integer = 0

            For Each Str As String In StrSplitNum
                Dim CurrentNumber As Long = Str
                i += 1
                ' The last group is joined with " And " when it is below 100, and with a space
                ' otherwise. So 1005 gives "One Thousand And Five", and 1234567 gives "One Million
                ' Two Hundred Thirty Four Thousand Five Hundred Sixty Seven".
                If i = StrSplitNum.Length Then
                    If CurrentNumber <> 0 Then
                        If Str < 100 Then
                            ConvertedNum = ConvertedNum & " And " & FindNumber(Str)
                        Else
                            ConvertedNum = ConvertedNum & " " & FindNumber(Str)
                        End If
                    End If
                Else
                    If CurrentNumber <> 0 Then
                        If ConvertedNum = Nothing Then
                            ConvertedNum = ConvertedNum & FindNumber(Str) & " " & FindSuffix(n1Length, Str)
                        Else
                            ConvertedNum = ConvertedNum & " " & FindNumber(Str) & " " & FindSuffix(n1Length, Str)
                        End If
                    End If
                End If
                ' n1Length counts the digits from the current group to the end of the number,
                ' which is what FindSuffix reads to pick the scale word.
                n1Length = n1Length - 3
            Next
        End If
        Return ConvertedNum
    End Function

    ''' <summary>
    ''' Mirrors ConvertNum step for step, using FindNumberFrance and FindSuffixFrance.
    ''' </summary>
    Public Function ConvertNumFrance(ByVal Input As Long) As String
        If Input = 0 Then Return ""
        Dim ConvertedNum As String = Nothing
        Dim StrSplitNum() As String
        If Input < 1000 Then
            ConvertedNum = FindNumberFrance(Input)
        Else
            Dim n1 As String = Input
            Dim n1Length As Long = Input.ToString.Length

            Do While n1Length - 3 > 0
                n1 = n1.Insert(n1Length - 3, ",")
                n1Length = n1Length - 3
            Loop

            StrSplitNum = n1.Split(",")
            n1Length = Input.ToString.Length
            Dim i As Integer = 0

            For Each Str As String In StrSplitNum
                Dim CurrentNumber As Long = Str
                i += 1
                If i = StrSplitNum.Length Then
                    If CurrentNumber <> 0 Then
                        If Str < 100 Then
                            ConvertedNum = ConvertedNum & " And " & FindNumberFrance(Str)
                        Else
                            ConvertedNum = ConvertedNum & " " & FindNumberFrance(Str)
                        End If
                    End If
                Else
                    If CurrentNumber <> 0 Then
                        If ConvertedNum = Nothing Then
                            ConvertedNum = ConvertedNum & FindNumberFrance(Str) & " " & FindSuffixFrance(n1Length, Str)
                        Else
                            ConvertedNum = ConvertedNum & " " & FindNumberFrance(Str) & " " & FindSuffixFrance(n1Length, Str)
                        End If
                    End If
                End If
                n1Length = n1Length - 3
            Next
        End If
        Return ConvertedNum
    End Function

    ''' <summary>
    ''' Spells 0 to 999. Values up to 10 come from one table and 11 to 19 from another; tens take a
    ''' spaced unit, as in "Twenty One"; hundreds are handled by splitting the first digit off the
    ''' text.
    ''' </summary>
    Private Function FindNumber(ByVal Number As Double) As String
        Dim Str As String = Nothing

        Dim MainNumbers() As String = {"Zero", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten"}
        Dim MoreNumbers() As String = {"", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}

        If Number < 11 Then
            Str = MainNumbers(Number)
        ElseIf Number < 20 Then
            Str = MoreNumbers(Number - 10)
        ElseIf Number = 20 Then
            Str = "Twenty"
        ElseIf Number < 30 Then
            Str = "Twenty " & MainNumbers(Number - 20)
        ElseIf Number = 30 Then
            Str = "Thirty"
        ElseIf Number < 40 Then
            Str = "Thirty " & MainNumbers(Number - 30)
        ElseIf Number = 40 Then
            Str = "Forty"
        ElseIf Number < 50 Then
            Str = "Forty " & MainNumbers(Number - 40)
        ElseIf Number = 50 Then
            Str = "Fifty"
        ElseIf Number < 60 Then
            Str = "Fifty " & MainNumbers(Number - 50)
        ElseIf Number = 60 Then
            Str = "Sixty"
        ElseIf Number < 70 Then
            Str = "Sixty " & MainNumbers(Number - 60)
        ElseIf Number = 70 Then
            Str = "Seventy"
        ElseIf Number < 80 Then
            Str = "Seventy " & MainNumbers(Number - 70)
        ElseIf Number = 80 Then
            Str = "Eighty"
        ElseIf Number < 90 Then
            Str = "Eighty " & MainNumbers(Number - 80)
        ElseIf Number = 90 Then
            Str = "Ninety"
        ElseIf Number < 100 Then
            Str = "Ninety " & MainNumbers(Number - 90)
        ElseIf Number < 1000 Then
            ' Return The Converted Number
            Str = Number.ToString
            ' 305 becomes "3,05", which gives "Three Hundred" and then "Five"; 300 leaves "00",
            ' whose value of 0 adds nothing.
            Str = Str.Insert(1, ",")
            Dim strb() As String = Str.Split(",")
            Str = FindNumber(CDbl(strb(0))) & " Hundred"
            Dim AddString As String = FindNumber(CDbl(strb(1)))
            If CLng(strb(1)) <> 0 Then

                Str = Str & " " & AddString

            End If

        End If
        Return Str
    End Function

    ''' <summary>
    ''' The French counterpart of FindNumber. Hundreds join the rest with " Et ", so 305 gives
    ''' "Trois Cent Et Cinq", and 80 gives "Quatre-Vingts".
    ''' </summary>
    Private Function FindNumberFrance(ByVal Number As Long) As String
        Dim Str As String = Nothing

        Dim MainNumbers() As String = {"Zéro", "Un", "Deux", "Trois", "Quatre", "Cinq", "Six", "Sept", "Huit", "Neuf", "Dix"}
        Dim MoreNumbers() As String = {"", "Onze", "Douze", "Treize", "Quatorze", "Quinze", "Seize", "Dix-Sept", "Dix-Huit", "Dix-Neuf"}

        If Number < 11 Then
            Str = MainNumbers(Number)
        ElseIf Number < 20 Then
            Str = MoreNumbers(Number - 10)
        ElseIf Number = 20 Then
            Str = "Vingt"
        ElseIf Number < 30 Then
            Str = "Vingt " & MainNumbers(Number - 20)
        ElseIf Number = 30 Then
            Str = "Trente"
        ElseIf Number < 40 Then
            Str = "Trente " & MainNumbers(Number - 30)
        ElseIf Number = 40 Then
            Str = "Quarante"
        ElseIf Number < 50 Then
            Str = "Quarante " & MainNumbers(Number - 40)
        ElseIf Number = 50 Then
            Str = "Cinquante"
        ElseIf Number < 60 Then
            Str = "Cinquante " & MainNumbers(Number - 50)
        ElseIf Number = 60 Then
            Str = "Soixante"
        ElseIf Number < 70 Then
            Str = "Soixante " & MainNumbers(Number - 60)
        ElseIf Number = 70 Then
            Str = "Soixante-Dix"
        ElseIf Number < 80 Then
            Str = "Soixante-Dix " & MainNumbers(Number - 70)
        ElseIf Number = 80 Then
            Str = "Quatre-Vingts"
        ElseIf Number < 90 Then
            Str = "Quatre-Vingts " & MainNumbers(Number - 80)
        ElseIf Number = 90 Then
            Str = "Quatre-Vingt-Dix"
        ElseIf Number < 100 Then
            Str = "Quatre-Vingt-Dix " & MainNumbers(Number - 90)
        ElseIf Number < 1000 Then
            ' Return The Converted Number
            Str = Number.ToString
            Str = Str.Insert(1, ",")
            Dim strb() As String = Str.Split(",")
            Str = FindNumberFrance(strb(0)) & " Cent"
            Dim AddString As String = FindNumberFrance(strb(1))
            If strb(1) <> 0 Then

                Str = Str & " Et " & AddString

            End If

        End If
        Return Str
    End Function

    ''' <summary>
    ''' Length is the number of digits from the group to the end of the number: 7 to 9 means
    ''' millions and 4 to 6 means thousands. ConvertNum, the only caller, passes it only for groups
    ''' before the last, so Length is at least 4 and the Hundred and blank branches are not reached
    ''' from there. A zero group l gives "".
    ''' </summary>
    Private Function FindSuffix(ByVal Length As Long, ByVal l As Long) As String
        Dim Str As String

        If l <> 0 Then
            If Length > 12 Then
                Str = "Trillion"
            ElseIf Length > 9 Then
                Str = "Billion"
            ElseIf Length > 6 Then
                Str = "Million"
            ElseIf Length > 3 Then
                Str = "Thousand"
            ElseIf Length > 2 Then
                Str = "Hundred"
            Else
                Str = ""
            End If
        Else
            Str = ""
        End If
        Return Str
    End Function

    ''' <summary>
    ''' Uses the same length bands as FindSuffix with French scale words, and is called only from
    ''' ConvertNumFrance.
    ''' </summary>
    Private Function FindSuffixFrance(ByVal Length As Long, ByVal l As Long) As String
        Dim Str As String

        If l <> 0 Then
            If Length > 12 Then
                Str = "Mille milliards"
            ElseIf Length > 9 Then
                Str = "Milliard"
            ElseIf Length > 6 Then
                Str = "Million"
            ElseIf Length > 3 Then
                Str = "Mille"
            ElseIf Length > 2 Then
                Str = "Cent"
            Else
                Str = ""
            End If
        Else
            Str = ""
        End If
        Return Str
    End Function

    ''' <summary>
    ''' Spells the whole part of a number in French by walking its digits from right to left. k is
    ''' the position from the right, and k Mod 3 tells whether the digit is a unit (1), a ten (2) or
    ''' a hundred (0) of its group. Each piece is placed in front of the text built so far, and the
    ''' first letter is uppercased at the end. Any run-time error makes the result "Une Erreur !".
    ''' </summary>
    Public Function ConvertirEnText(ByVal ValNum As Double) As String
        ' Déclaration des variables
        Dim sValNum As String
        Dim i As Integer
        Dim n As Integer
        Dim k As Integer
        Dim j As Integer
        Dim sName As String
        Static sNume(9) As String
        Static Sdiz1(9) As String
        Static Sdiz2(9) As String
        Static Sexp(4) As String
        ' The Static arrays are refilled on every call, so their contents never depend on an
        ' earlier call.
        sNume(0) = "zero"
        sNume(1) = "un"
        sNume(2) = "deux"
        sNume(3) = "trois"
        sNume(4) = "quatre"
        sNume(5) = "cinq"
        sNume(6) = "six"
        sNume(7) = "sept"
        sNume(8) = "huit"
        sNume(9) = "neuf"
        Sdiz1(0) = "dix"
        Sdiz1(1) = "onze"
        Sdiz1(2) = "douze"
        Sdiz1(3) = "treize"
        Sdiz1(4) = "quatorze"
        Sdiz1(5) = "quinze"
        Sdiz1(6) = "seize"
        Sdiz1(7) = "dix-sept"
        Sdiz1(8) = "dix-huit"
        Sdiz1(9) = "dix-neuf"
        Sdiz2(0) = ""
        Sdiz2(1) = "dix"
        Sdiz2(2) = "vingt"
        Sdiz2(3) = "trente"
        Sdiz2(4) = "quarante"
        Sdiz2(5) = "cinquante"
        Sdiz2(6) = "soixante"
        Sdiz2(7) = "soixante-dix"
        Sdiz2(8) = "quatre-vingt"
        Sdiz2(9) = "quatre-vingt-dix"
        Sexp(0) = ""
        Sexp(1) = "mille"
        Sexp(2) = "million"
        Sexp(3) = "millard"
        Sexp(4) = "mille"
        On Error GoTo Err_ConvertirEnText
        sValNum = Int(ValNum)
        For i = Len(sValNum) To 1 Step -1
            n = Val(Mid(sValNum, i, 1))
            k = Len(sValNum) - i + 1
            Select Case k Mod 3
                Case 1
                    j = 0
                    ' A leading unit of 1 is left out, so 1000 reads "Mille" rather than "un
                    ' mille"; the scale word is still added below.
                    If i = 1 Then
                        If n > 1 Then sName = sNume(n) & " " Else sName = ""
                    Else
                        ' A tens digit of 1, 7 or 9 is consumed here together with the unit: 17
                        ' gives "dix-sept", 75 gives "soixante quinze" and 93 gives "quatre-vingt
                        ' treize". Decrementing i makes the loop skip that tens digit.
                        If Mid(sValNum, i - 1, 1) = "1" Then
                            sName = Sdiz1(n) & " "
                            i = i - 1
                        Else
                            If Mid(sValNum, i - 1, 1) = "9" Then
                                sName = Sdiz2(8) & " " & Sdiz1(n) & " "
                                i = i - 1
                            Else
                                If Mid(sValNum, i - 1, 1) = "7" Then
                                    sName = Sdiz2(6) & " " & Sdiz1(n) & " "
                                    i = i - 1
                                Else
                                    If n > 0 Then
                                        sName = sNume(n) & " "
                                    Else
                                        ' j = -1 marks a group whose unit, ten and hundred digits
                                        ' are all zero, so no scale word is added: 1000000 gets
                                        ' "million" but no "mille".
                                        j = -1
                                        If i > 1 Then If Mid(sValNum, i - 1, 1) <> "0" Then j = 0
                                        If i > 2 Then If Mid(sValNum, i - 2, 1) <> "0" Then j = 0
                                        sName = ""
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If j = 0 And k > 1 Then
                        ' k \ 3 picks the scale word: position 4 gives "mille" and position 7
                        ' gives "million".
                        sName = sName & Sexp(k \ 3) & " "
                    End If
                    ' For 1234 the text grows as "quatre ", then "trente quatre ", then "deux cent
                    ' trente quatre ". The leading 1 adds only "mille ", and the final capital
                    ' gives "Mille deux cent trente quatre ".
                    ConvertirEnText = sName & ConvertirEnText
                Case 2
                    If n > 0 Then ConvertirEnText = Sdiz2(n) & " " & ConvertirEnText
                Case 0
                    If n > 0 Then
                        If n > 1 Then
                            ConvertirEnText = sNume(n) & " " & "cent" & " " & ConvertirEnText
                        Else
                            ConvertirEnText = "cent" & " " & ConvertirEnText
                        End If
                    End If
            End Select
        Next
        If Len(ConvertirEnText) > 0 Then ConvertirEnText = UCase(Left(ConvertirEnText, 1)) & Mid(ConvertirEnText, 2)
Exit_ConvertirEnText:
        Exit Function
Err_ConvertirEnText:
        ConvertirEnText = "Une Erreur !"
        Resume Exit_ConvertirEnText
    End Function
    ''' <summary>
    ''' Makes a zip backup in the Backups folder beside the executable, unless a zip made in the
    ''' last seven days is already there.
    ''' </summary>
    Public Sub CheckBackup()
        Try
            Dim sBackupPath As String = My.Application.Info.DirectoryPath + "\Backups"
            Try
                ' A failed create is ignored here; GetFiles then throws, and the outer handler
                ' logs the error.
                If Not Directory.Exists(sBackupPath) Then
                    Directory.CreateDirectory(sBackupPath)
                End If
            Catch ex As Exception
            End Try

            Dim info As DirectoryInfo = New DirectoryInfo(sBackupPath)
            Dim needbackup As Boolean = False
            For Each fInfo As FileInfo In info.GetFiles("*.zip")
                ' needbackup set to True means a recent zip exists, so no new one is made. Days
                ' counts whole days, so a zip six days and 23 hours old still counts as recent.
                If (DateAndTime.Now - fInfo.CreationTime).Days < 7 Then
                    needbackup = True
                    Exit For
                End If
            Next

            If Not needbackup Then
                If bMultiDb Then
                    Dim dirInfo = New DirectoryInfo(GetDataBasePath())
                    Dim zip As New ZipFile(My.Application.Info.DirectoryPath)
                    ' Multi-database mode archives every .db in the database folder except
                    ' Config.db, at the archive root, into a zip named yyyyMMdd.zip.
                    For Each fInfo As FileInfo In dirInfo.GetFiles("*.db")
                        If fInfo.Name = "Config.db" Then
                            Continue For
                        End If
                        zip.AddFile(fInfo.FullName, "")
                    Next
                    zip.Save(sBackupPath + "\" + Now.ToString("yyyyMMdd") + ".zip")
                Else
                    Dim zip As New ZipFile(My.Application.Info.DirectoryPath)
                    ' Single mode names the zip after sCurrentDBName without ".db" plus the date,
                    ' but the file archived is always sClientDB, from the database folder.
                    Dim db = sCurrentDBName
                    zip.AddFile(GetDataBasePath() & "\" & sClientDB, "")
                    zip.Save(sBackupPath + "\" + db.Replace(".db", "") + "_" + Now.ToString("yyyyMMdd") + ".zip")
                End If
            End If
        Catch ex As Exception
            ' Any failure is shown and logged through WriteToLog, with the time, message and stack
            ' trace.
            WriteToLog(System.DateTime.Now.ToString() + vbCrLf & vbCrLf & ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding a Boolean. It first reads
    ''' the stored DateID, then defers to objTools.CheckLicWeb if that reports True. Otherwise it
    ''' runs a seven-day trial keyed on Read Me.txt in FilePath together with the registry value.
    ''' </summary>
    Public Function CheckValidLicence()
        Try
            bActiveDemo = False
            Dim objekey As Object
            Dim versionReg As String = ""
            Try
                If My.Computer.Registry.CurrentUser.OpenSubKey("Software\CyroVia\Tortetix") IsNot Nothing Then
                    objekey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "DateID", "")
                    ' Only a numeric value is kept; anything else leaves versionReg empty, which
                    ' counts as no stored value.
                    If (IsNumeric(objekey)) Then
                        versionReg = objekey
                    End If
                End If
            Finally
                My.Computer.Registry.CurrentUser.Close()
            End Try

            If objTools.CheckLicWeb Then
                ' When the web check reports True, the result depends only on iDateValidUntil
                ' being above zero, and the trial steps are skipped.
                If iDateValidUntil > 0 Then Return True Else Return False
            End If

            ' On the first run neither the file nor the value exists, so the file is created, the
            ' date is stored and seven days are granted.
            If Not File.Exists(FilePath & "\Read Me.txt") AndAlso String.IsNullOrEmpty(versionReg) Then
                File.Create(FilePath & "\Read Me.txt")
                ' Stores the network date as a yyyyMMdd number minus 19000000; the later check
                ' adds 19000000 back.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "DateID", CInt(GetDateTime.ToString("yyyyMMdd") - 19000000))
                iDateValidUntil = 7
                bActiveDemo = True
                Return True
            ElseIf File.Exists(FilePath & "\Read Me.txt") AndAlso Not (String.IsNullOrEmpty(versionReg)) Then
                Dim dCreation As Date = File.GetCreationTime(FilePath & "\Read Me.txt")
                Dim fcyear As Integer = dCreation.ToString("yyyyMMdd")
                Dim keyVersion As Integer = versionReg
                ' The file's creation date in yyyyMMdd form must equal the stored value plus
                ' 19000000, which ties the file to the value written alongside it.
                If Not (fcyear = keyVersion + 19000000) Then
                    Return False
                End If
                ' Uses the cached GetDateTime value; once the current time passes six days after
                ' the file's creation, the trial ends.
                If GetDateTime() > dCreation.AddDays(6) Then
                    Return False
                End If
                ' Counts the days from today, taken as a date-only string, to seven days after
                ' creation; a file created three days ago leaves 4.
                iDateValidUntil = DateAndTime.DateDiff("d", GetDateTime().ToShortDateString, dCreation.AddDays(7), Microsoft.VisualBasic.FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                ' A count above 7 means today falls before the file's creation; this is rejected
                ' and the count is reset to 0.
                If iDateValidUntil > 7 Then
                    iDateValidUntil = 0
                    Return False
                End If
                bActiveDemo = True
                Return True

            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Module
