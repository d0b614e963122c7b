Imports System.Data.SQLite

Partial Public Class clsTortetix
    ''' <summary>
    ''' Creates every table of the main data file that is missing, and the rows that a fresh file
    ''' needs, then copies Config.db's currencies, which the cheque-table searches read from here.
    ''' Safe to run on every start.
    ''' </summary>
    Public Function CheckDBSchema() As Boolean
        ' Every failure below reaches the caller as an exception, so the function either returns
        ' True or throws; it never returns False.
        Try
            ' Every CREATE uses IF NOT EXISTS, so a table that already exists is left exactly as
            ' it is. A column added to one of these definitions therefore reaches only newly
            ' created files, and an existing file needs a separate ALTER step. Identifiers such as
            ' "Desc", "Key", "Left" and "Right" are double-quoted because they are SQL keywords,
            ' and each doubled quote in the VB literal becomes one quote in the SQL. The indexes
            ' on (NotebookNo, idno) and (bankid, ChequeNo) serve lookups by notebook and by bank.
            ExecuteCommand("CREATE TABLE IF NOT EXISTS schema (
  schemano     INTEGER,
  createdate   INTEGER,
  updatedate   INTEGER,
  schemaid     TEXT DEFAULT '',
  email        TEXT DEFAULT '',
  name         TEXT DEFAULT '',
  companyname  TEXT DEFAULT '',
  mobile       TEXT DEFAULT '',
  IPAddress    TEXT DEFAULT '',
  FollowUp     INTEGER DEFAULT 1,
  RefFollowUp  TEXT DEFAULT '',
  notify       INTEGER DEFAULT 0
);
CREATE TABLE IF NOT EXISTS users (
  id        INTEGER PRIMARY KEY AUTOINCREMENT,
  username  TEXT NOT NULL,
  password  TEXT DEFAULT '',
  level     INTEGER DEFAULT 1
);
CREATE TABLE IF NOT EXISTS RegisterCheques (
  id               INTEGER PRIMARY KEY AUTOINCREMENT,
  idno             INTEGER DEFAULT 0,
  NotebookNo       INTEGER DEFAULT 1,
  bankid           INT DEFAULT 0,
  BankName         TEXT DEFAULT '',
  ChequeNo         INTEGER,
  CheqDate         INTEGER DEFAULT 0,
  issuedate        INTEGER DEFAULT 0,
  duedate          INTEGER DEFAULT 0,
  implementeddate  INTEGER,
  Place            TEXT DEFAULT '',
  BeneficiaryName  TEXT DEFAULT '',
  Amount           REAL DEFAULT 0,
  currencyid       INT DEFAULT 0,
  Checkstatement   TEXT DEFAULT '',
  Underlinecheck   TEXT DEFAULT '',
  CkBUnderline     INTEGER DEFAULT 0,
  signaturename    TEXT DEFAULT '',
  AccountNo        TEXT DEFAULT '',
  ChequeStatus     INTEGER DEFAULT 0,
  Notes            TEXT DEFAULT '',
  CostCenter       INTEGER DEFAULT 0,
  VoucherID        INTEGER DEFAULT 0,
  Printed          INTEGER DEFAULT 0,
  deleted          INTEGER DEFAULT 0,
  deleteddate      INTEGER,
  deletedby        TEXT DEFAULT ''
);
CREATE INDEX IF NOT EXISTS ix_RegisterCheques_nb   ON RegisterCheques(NotebookNo, idno);
CREATE INDEX IF NOT EXISTS ix_RegisterCheques_bank ON RegisterCheques(bankid, ChequeNo);
CREATE TABLE IF NOT EXISTS ReceivableCheques (
  id               INTEGER PRIMARY KEY AUTOINCREMENT,
  idno             INTEGER DEFAULT 0,
  NotebookNo       INTEGER DEFAULT 1,
  bankid           INT DEFAULT 0,
  BankName         TEXT DEFAULT '',
  ChequeNo         INTEGER,
  CheqDate         INTEGER DEFAULT 0,
  issuedate        INTEGER DEFAULT 0,
  duedate          INTEGER DEFAULT 0,
  implementeddate  INTEGER,
  Place            TEXT DEFAULT '',
  BeneficiaryName  TEXT DEFAULT '',
  ClientName       TEXT DEFAULT '',
  Amount           REAL DEFAULT 0,
  currencyid       INT DEFAULT 0,
  Checkstatement   TEXT DEFAULT '',
  Underlinecheck   TEXT DEFAULT '',
  CkBUnderline     INTEGER DEFAULT 0,
  signaturename    TEXT DEFAULT '',
  AccountNo        TEXT DEFAULT '',
  ChequeStatus     INTEGER DEFAULT 0,
  Notes            TEXT DEFAULT '',
  CostCenter       INTEGER DEFAULT 0,
  VoucherID        INTEGER DEFAULT 0,
  ChqKeeping       INTEGER DEFAULT 0,
  ChqKeepingDesc   TEXT DEFAULT '',
  Printed          INTEGER DEFAULT 0,
  deleted          INTEGER DEFAULT 0,
  deleteddate      INTEGER,
  deletedby        TEXT DEFAULT ''
);
CREATE INDEX IF NOT EXISTS ix_ReceivableCheques_nb   ON ReceivableCheques(NotebookNo, idno);
CREATE INDEX IF NOT EXISTS ix_ReceivableCheques_bank ON ReceivableCheques(bankid, ChequeNo);
CREATE TABLE IF NOT EXISTS PayableCheques (
  id               INTEGER PRIMARY KEY AUTOINCREMENT,
  idno             INTEGER DEFAULT 0,
  NotebookNo       INTEGER DEFAULT 1,
  bankid           INT DEFAULT 0,
  BankName         TEXT DEFAULT '',
  ChqNo            INTEGER,
  ChqStatus        INTEGER DEFAULT 0,
  Notes            TEXT DEFAULT '',
  ChqDate          INTEGER DEFAULT 0,
  DateIssued       INTEGER DEFAULT 0,
  ClientName       TEXT DEFAULT '',
  Amount           REAL DEFAULT 0,
  currencyid       INT DEFAULT 0,
  ChqDesc          TEXT DEFAULT '',
  ChqCrossing      INTEGER DEFAULT 0,
  ChqCrossingDesc  TEXT DEFAULT '',
  ChqKeeping       INTEGER DEFAULT 0,
  ChqKeepingDesc   TEXT DEFAULT '',
  VoucherID        INTEGER DEFAULT 0
);
CREATE INDEX IF NOT EXISTS ix_PayableCheques_nb ON PayableCheques(NotebookNo, idno);
CREATE TABLE IF NOT EXISTS PaymentVouchers (
  id          INTEGER PRIMARY KEY AUTOINCREMENT,
  idno        INTEGER DEFAULT 0,
  NotebookNo  INTEGER DEFAULT 1,
  VoucherNo   INTEGER DEFAULT 0,
  VoucherDate INTEGER DEFAULT 0,
  PayTo       INTEGER DEFAULT 0,
  PayName     TEXT DEFAULT '',
  PayDesc     INTEGER DEFAULT 0,
  Amount      REAL DEFAULT 0,
  currencyid  INT DEFAULT 0,
  Payby       INTEGER DEFAULT 0,
  ""Desc""      TEXT DEFAULT '',
  LegalInfo   TEXT DEFAULT '',
  transferno  TEXT DEFAULT '',
  bankid      INT,
  bankname    TEXT DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ReceivableVouchers (
  id          INTEGER PRIMARY KEY AUTOINCREMENT,
  idno        INTEGER DEFAULT 0,
  NotebookNo  INTEGER DEFAULT 1,
  VoucherNo   INTEGER DEFAULT 0,
  VoucherDate INTEGER DEFAULT 0,
  ClientName  TEXT DEFAULT '',
  PayTo       INTEGER DEFAULT 0,
  PayName     TEXT DEFAULT '',
  PayDesc     INTEGER DEFAULT 0,
  Amount      REAL DEFAULT 0,
  currencyid  INT DEFAULT 0,
  Payby       INTEGER DEFAULT 0,
  ""Desc""      TEXT DEFAULT '',
  transferno  TEXT DEFAULT '',
  bankid      INT,
  bankname    TEXT DEFAULT '',
  ChqKeeping  INTEGER DEFAULT 0
);
CREATE TABLE IF NOT EXISTS ReceiptVouchers (
  id          INTEGER PRIMARY KEY AUTOINCREMENT,
  idno        INTEGER DEFAULT 0,
  NotebookNo  INTEGER DEFAULT 1,
  VoucherNo   INTEGER DEFAULT 0,
  VoucherDate INTEGER DEFAULT 0,
  ReceiptFrom INTEGER DEFAULT 0,
  ReceiptName TEXT DEFAULT '',
  ReceiptDesc INTEGER DEFAULT 0,
  Amount      REAL DEFAULT 0,
  currencyid  INT DEFAULT 0,
  Receiptby   INTEGER DEFAULT 0,
  ""Desc""      TEXT DEFAULT '',
  transferno  TEXT DEFAULT '',
  bankid      INT,
  bankname    TEXT DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Payees     (id INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL, PayeeID TEXT DEFAULT '');
CREATE TABLE IF NOT EXISTS CostCenter (id INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL, CostCenterID TEXT DEFAULT '');
CREATE TABLE IF NOT EXISTS Clients    (id INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT NOT NULL);
CREATE TABLE IF NOT EXISTS book                  (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT);
CREATE TABLE IF NOT EXISTS Payablebook           (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT);
CREATE TABLE IF NOT EXISTS Receivablebook        (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT);
CREATE TABLE IF NOT EXISTS VoucherPaymentBook    (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT);
CREATE TABLE IF NOT EXISTS VoucherReceiptBook    (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT);
CREATE TABLE IF NOT EXISTS VoucherReceivableBook (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT);
CREATE TABLE IF NOT EXISTS ChqKeeping       (id INTEGER PRIMARY KEY AUTOINCREMENT, ar_name TEXT, en_name TEXT, fr_name TEXT);
CREATE TABLE IF NOT EXISTS PayableChqStatus (id INTEGER PRIMARY KEY AUTOINCREMENT, ar_name TEXT, en_name TEXT, fr_name TEXT);
CREATE TABLE IF NOT EXISTS currencyRec (
  id INT PRIMARY KEY, countryid INT,
  ar_name TEXT, en_name TEXT, fr_name TEXT,
  abbreviation TEXT, Installed TEXT, parts INTEGER,
  ar_parts TEXT, en_parts TEXT, fr_parts TEXT
);
CREATE TABLE IF NOT EXISTS ConfigDefualt           (""Key"" TEXT PRIMARY KEY, Value TEXT DEFAULT '');
CREATE TABLE IF NOT EXISTS ReceivableConfigDefualt (""Key"" TEXT PRIMARY KEY, Value TEXT DEFAULT '');
CREATE TABLE IF NOT EXISTS Crossingdefault (
  id INTEGER PRIMARY KEY,
  Val1_AR TEXT DEFAULT '', Val2_AR TEXT DEFAULT '', Val3_AR TEXT DEFAULT '',
  Val1_EN TEXT DEFAULT '', Val2_EN TEXT DEFAULT '', Val3_EN TEXT DEFAULT '',
  Val1_FR TEXT DEFAULT '', Val2_FR TEXT DEFAULT '', Val3_FR TEXT DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ReceivableCrossingdefault (
  id INTEGER PRIMARY KEY,
  Val1_AR TEXT DEFAULT '', Val2_AR TEXT DEFAULT '', Val3_AR TEXT DEFAULT '',
  Val1_EN TEXT DEFAULT '', Val2_EN TEXT DEFAULT '', Val3_EN TEXT DEFAULT '',
  Val1_FR TEXT DEFAULT '', Val2_FR TEXT DEFAULT '', Val3_FR TEXT DEFAULT ''
);
CREATE TABLE IF NOT EXISTS PayCheqTableFont        (id INTEGER PRIMARY KEY, screenFont TEXT DEFAULT 'Arial, 12pt', ReoprtFont TEXT DEFAULT 'Arial, 12pt');
CREATE TABLE IF NOT EXISTS ReceivableCheqTableFont (id INTEGER PRIMARY KEY, screenFont TEXT DEFAULT 'Arial, 12pt', ReoprtFont TEXT DEFAULT 'Arial, 12pt');
CREATE TABLE IF NOT EXISTS CompanyLogo (id INTEGER PRIMARY KEY, logoPath TEXT DEFAULT '', CompanyName TEXT DEFAULT '');
CREATE TABLE IF NOT EXISTS PaymentSettings (
  id INTEGER PRIMARY KEY,
  AutoComp INTEGER DEFAULT 0, AlignDate INTEGER DEFAULT 0, DescPrint INTEGER DEFAULT 0,
  ThousandComma INTEGER DEFAULT 1,
  ThousandcommaTable INTEGER DEFAULT 0, PrintRight INTEGER DEFAULT 0,
  HideCurrency INTEGER DEFAULT 0, HideCountry INTEGER DEFAULT 0, Hide_letter_s INTEGER DEFAULT 0,
  Symbol TEXT DEFAULT '#', Sign TEXT DEFAULT '', Sign2 TEXT DEFAULT '', Place TEXT DEFAULT '',
  MaxNodigits TEXT DEFAULT '',
  HindiNumber INTEGER DEFAULT 0, UpdateDateP INTEGER DEFAULT 0, ShowDateIntermittently INTEGER DEFAULT 0,
  MaaaTafqeet INTEGER DEFAULT 0, Symboltafqeet TEXT DEFAULT '', FontName TEXT DEFAULT 'Arial',
  FullCurrencyName INTEGER DEFAULT 0, fieldmandatory INTEGER DEFAULT 0, CurrencyParts INTEGER DEFAULT 0,
  FontColorName TEXT DEFAULT 'Black', PrintSpecial INTEGER DEFAULT 0, DateSeparator TEXT DEFAULT '/',
  DontEmptyChqCross INTEGER DEFAULT 0, ReverseBeginPrint INTEGER DEFAULT 0,
  ShowSignCheqTable INTEGER DEFAULT 0, ShowNameCostCenter INTEGER DEFAULT 0, ShowCodeCostCenter INTEGER DEFAULT 0,
  ShowIssuancedate INTEGER DEFAULT 0, ShowExecutiondate INTEGER DEFAULT 0, ShowCurrency INTEGER DEFAULT 0,
  PrinterName TEXT,
  ""Left"" INTEGER DEFAULT 0, Top INTEGER DEFAULT 0, Bottom INTEGER DEFAULT 0, ""Right"" INTEGER DEFAULT 0,
  PaperSize TEXT DEFAULT '', Landscape INTEGER DEFAULT 1
);
CREATE TABLE IF NOT EXISTS ReceivableSettings (
  id INTEGER PRIMARY KEY,
  AutoComp INTEGER DEFAULT 0, AlignDate INTEGER DEFAULT 0, DescPrint INTEGER DEFAULT 0,
  ThousandComma INTEGER DEFAULT 1, ThousandcommaTable INTEGER DEFAULT 0, PrintRight INTEGER DEFAULT 0,
  HideCurrency INTEGER DEFAULT 0, HideCountry INTEGER DEFAULT 0,
  Symbol TEXT DEFAULT '#', Sign TEXT DEFAULT '', Sign2 TEXT DEFAULT '', Place TEXT DEFAULT '',
  MaxNodigits TEXT DEFAULT '',
  HindiNumber INTEGER DEFAULT 0, UpdateDateP INTEGER DEFAULT 0, ShowDateIntermittently INTEGER DEFAULT 0,
  MaaaTafqeet INTEGER DEFAULT 0, Symboltafqeet TEXT DEFAULT '', FontName TEXT DEFAULT 'Arial',
  FullCurrencyName INTEGER DEFAULT 0, fieldmandatory INTEGER DEFAULT 0, CurrencyParts INTEGER DEFAULT 0,
  FontColorName TEXT DEFAULT 'Black', PrintSpecial INTEGER DEFAULT 0, DateSeparator TEXT DEFAULT '/',
  DontEmptyChqCross INTEGER DEFAULT 0, ReverseBeginPrint INTEGER DEFAULT 0, OldFormReceipt INTEGER DEFAULT 0,
  ShowSignCheqTable INTEGER DEFAULT 0, ShowNameCostCenter INTEGER DEFAULT 0, ShowCodeCostCenter INTEGER DEFAULT 0,
  ShowIssuancedate INTEGER DEFAULT 0, ShowExecutiondate INTEGER DEFAULT 0, ShowCurrency INTEGER DEFAULT 0,
  ShowBeneficiaryName INTEGER DEFAULT 0,
  PrinterName TEXT,
  ""Left"" INTEGER DEFAULT 0, Top INTEGER DEFAULT 0, Bottom INTEGER DEFAULT 0, ""Right"" INTEGER DEFAULT 0,
  PaperSize TEXT DEFAULT '', Landscape INTEGER DEFAULT 1
);
CREATE TABLE IF NOT EXISTS PrintSpecialPaper (
  id INTEGER PRIMARY KEY, BankID INTEGER NOT NULL UNIQUE,
  ""Left"" INTEGER DEFAULT 0, Top INTEGER DEFAULT 0, Bottom INTEGER DEFAULT 0, ""Right"" INTEGER DEFAULT 0,
  PaperSize TEXT DEFAULT '', Landscape INTEGER DEFAULT 1
);
CREATE TABLE IF NOT EXISTS bankrecfield (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  bankrecid INTEGER NOT NULL, Fieldname TEXT NOT NULL,
  fontsize REAL, Lineweight INTEGER,
  horizontaldimension REAL, Verticaldimension REAL,
  width INTEGER, Linespacing REAL, Alignment INTEGER,
  DateSeparated INTEGER DEFAULT 0, DisplacementV REAL DEFAULT 0, DisplacementH REAL DEFAULT 0
);
CREATE INDEX IF NOT EXISTS ix_bankrecfield ON bankrecfield(bankrecid, Fieldname);
CREATE TABLE IF NOT EXISTS PaymentVoucherSettings (
  id INTEGER PRIMARY KEY, VocherName TEXT DEFAULT '', CkBLine INTEGER DEFAULT 0,
  CompanyInfo TEXT DEFAULT '', CompanyInfoFont TEXT DEFAULT 'Arial, 12pt',
  HeaderMargin REAL DEFAULT 0, FooterMargin REAL DEFAULT 0,
  AddMr INTEGER DEFAULT 0, phrase TEXT DEFAULT ''
);
CREATE TABLE IF NOT EXISTS ReceiptVoucherSettings (
  id INTEGER PRIMARY KEY, VocherName TEXT DEFAULT '', CkBLine INTEGER DEFAULT 0,
  CompanyInfo TEXT DEFAULT '', CompanyInfoFont TEXT DEFAULT 'Arial, 12pt',
  HeaderMargin REAL DEFAULT 0, FooterMargin REAL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS PaymentVoucherHeader (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  txt1 TEXT DEFAULT '', txt2 TEXT DEFAULT '', txt3 TEXT DEFAULT '', txt4 TEXT DEFAULT '',
  txtFont1 TEXT, txtFont2 TEXT, txtFont3 TEXT, txtFont4 TEXT,
  txtAlign1 INTEGER DEFAULT 2, txtAlign2 INTEGER DEFAULT 2, txtAlign3 INTEGER DEFAULT 2, txtAlign4 INTEGER DEFAULT 2,
  logoPath TEXT DEFAULT '', LogoAlign INTEGER DEFAULT 2
);
CREATE TABLE IF NOT EXISTS ReceiptVoucherHeader (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  txt1 TEXT DEFAULT '', txt2 TEXT DEFAULT '', txt3 TEXT DEFAULT '', txt4 TEXT DEFAULT '',
  txtFont1 TEXT, txtFont2 TEXT, txtFont3 TEXT, txtFont4 TEXT,
  txtAlign1 INTEGER DEFAULT 2, txtAlign2 INTEGER DEFAULT 2, txtAlign3 INTEGER DEFAULT 2, txtAlign4 INTEGER DEFAULT 2,
  logoPath TEXT DEFAULT '', LogoAlign INTEGER DEFAULT 2
);
CREATE TABLE IF NOT EXISTS PaymentVoucherFooter (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  txt1 TEXT DEFAULT '', txt2 TEXT DEFAULT '', txt3 TEXT DEFAULT '', txt4 TEXT DEFAULT '',
  txtFont1 TEXT, txtFont2 TEXT, txtFont3 TEXT, txtFont4 TEXT,
  txtAlign1 INTEGER DEFAULT 2, txtAlign2 INTEGER DEFAULT 2, txtAlign3 INTEGER DEFAULT 2, txtAlign4 INTEGER DEFAULT 2
);
CREATE TABLE IF NOT EXISTS ReceiptVoucherFooter (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  txt1 TEXT DEFAULT '', txt2 TEXT DEFAULT '', txt3 TEXT DEFAULT '', txt4 TEXT DEFAULT '',
  txtFont1 TEXT, txtFont2 TEXT, txtFont3 TEXT, txtFont4 TEXT,
  txtAlign1 INTEGER DEFAULT 2, txtAlign2 INTEGER DEFAULT 2, txtAlign3 INTEGER DEFAULT 2, txtAlign4 INTEGER DEFAULT 2
);
INSERT INTO schema (schemano, createdate, updatedate, schemaid, email, name, companyname, mobile, IPAddress, FollowUp, RefFollowUp, notify)
  SELECT 1, CAST(strftime('%Y%m%d','now','localtime') AS INTEGER), CAST(strftime('%Y%m%d','now','localtime') AS INTEGER), '', '', '', '', '', '', 1, '', 0
  WHERE NOT EXISTS (SELECT 1 FROM schema);
INSERT OR IGNORE INTO PaymentSettings (id) VALUES (1);
INSERT OR IGNORE INTO ReceivableSettings (id) VALUES (1);
INSERT OR IGNORE INTO Crossingdefault (id, Val1_AR, Val2_AR, Val3_AR, Val1_EN, Val2_EN, Val3_EN, Val1_FR, Val2_FR, Val3_FR)
  VALUES (1, 'يصرف للمستفيد الأول', 'غير قابل للتداول', 'لحساب المستفيد', 'A/C Payee Only', 'Not Negotiable', 'A/C Payee', 'Non endossable', 'Non négociable', 'Au compte du bénéficiaire');
INSERT OR IGNORE INTO ReceivableCrossingdefault (id, Val1_AR, Val2_AR, Val3_AR, Val1_EN, Val2_EN, Val3_EN, Val1_FR, Val2_FR, Val3_FR)
  VALUES (1, 'يصرف للمستفيد الأول', 'غير قابل للتداول', 'لحساب المستفيد', 'A/C Payee Only', 'Not Negotiable', 'A/C Payee', 'Non endossable', 'Non négociable', 'Au compte du bénéficiaire');
INSERT OR IGNORE INTO ConfigDefualt (""Key"", Value) VALUES ('MultiAddBank', '');
INSERT OR IGNORE INTO ReceivableConfigDefualt (""Key"", Value) VALUES ('MultiAddBank', '');
INSERT OR IGNORE INTO PayCheqTableFont (id, screenFont, ReoprtFont) VALUES (1, 'Arial, 12pt', 'Arial, 12pt');
INSERT OR IGNORE INTO ReceivableCheqTableFont (id, screenFont, ReoprtFont) VALUES (1, 'Arial, 12pt', 'Arial, 12pt');
INSERT OR IGNORE INTO PayableChqStatus (id, ar_name, en_name, fr_name) VALUES
  (1, 'معلق', 'Pending',   'En attente'),
  (2, 'منفذ', 'Paid',      'Payé'),
  (3, 'مجير', 'Endorsed',  'Endossé'),
  (4, 'ملغى', 'Cancelled', 'Annulé');
INSERT OR IGNORE INTO ChqKeeping (id, ar_name, en_name, fr_name) VALUES (1, 'في الصندوق', 'In the safe', 'Dans le coffre');
INSERT OR IGNORE INTO book                  (id, name) VALUES (1, 'الدفتر الأساسي');
INSERT OR IGNORE INTO Payablebook           (id, name) VALUES (1, 'الدفتر الأساسي');
INSERT OR IGNORE INTO Receivablebook        (id, name) VALUES (1, 'الدفتر الأساسي');
INSERT OR IGNORE INTO VoucherPaymentBook    (id, name) VALUES (1, 'الدفتر الأساسي');
INSERT OR IGNORE INTO VoucherReceiptBook    (id, name) VALUES (1, 'الدفتر الأساسي');
INSERT OR IGNORE INTO VoucherReceivableBook (id, name) VALUES (1, 'الدفتر الأساسي');
INSERT OR IGNORE INTO PaymentVoucherSettings (id) VALUES (1);
INSERT OR IGNORE INTO ReceiptVoucherSettings (id) VALUES (1);")
            ' The currency list is read before Connect, so this read happens outside the
            ' connection that the copy loop uses. An empty table copies nothing and leaves any
            ' currencyRec rows from earlier runs in place.
            Dim dtCurrency As DataTable = objTools.GetcurrencyRec()
            ' This opens con for the per-row commands below, and the Finally block closes it
            ' again. Disconnect also runs when the schema script or the currency read fails before
            ' this line is reached.
            Connect()
            ' Each currency is written with INSERT OR REPLACE keyed on id, the INT PRIMARY KEY. A
            ' rerun therefore overwrites the local copy with the source values, so edits made to
            ' currencyRec in this file do not survive. A currency that has been removed from the
            ' source stays here, because nothing deletes rows. The searches read the name column
            ' for the current language from this table through a subquery on currencyid.
            For Each row As DataRow In dtCurrency.Rows
                ' A fresh command is built for each row, so its Parameters collection starts
                ' empty. Reusing a single command with AddWithValue would keep adding @id,
                ' @countryid and the rest on every pass, and the names would then be duplicated.
                SqliteCmd = New SQLiteCommand("INSERT OR REPLACE INTO currencyRec (id,countryid,ar_name,en_name,fr_name,abbreviation,Installed,parts,ar_parts,en_parts,fr_parts) VALUES (@id,@countryid,@ar_name,@en_name,@fr_name,@abbreviation,@Installed,@parts,@ar_parts,@en_parts,@fr_parts)", con)
                ' This array has to stay in step with both the VALUES list above and the source
                ' table's column names. Each entry is used as the DataRow column to read and, with
                ' "@" prepended, as the parameter to bind. For example, "en_name" reads
                ' row("en_name") and binds @en_name. If a name is missing from the source table,
                ' row(col) throws and the copy stops.
                For Each col As String In New String() {"id", "countryid", "ar_name", "en_name", "fr_name", "abbreviation", "Installed", "parts", "ar_parts", "en_parts", "fr_parts"}
                    ' AddWithValue takes its parameter type from the value it is given. A DBNull
                    ' from the source row is bound as SQL NULL, so a source currency with no parts
                    ' name stores NULL in that column, not an empty string.
                    SqliteCmd.Parameters.AddWithValue("@" & col, row(col))
                Next
                ' A failing row ends the loop at this point, and its exception goes through the
                ' Catch to the caller. Currencies after that row are not copied in this run.
                SqliteCmd.ExecuteNonQuery()
            Next
            ' True is returned only after the whole schema script has run and every source
            ' currency row has been written.
            Return True
        Catch ex As Exception
            ' The exception is rethrown to the caller. Before that happens, the Finally block
            ' below still closes the connection.
            Throw ex
        Finally
            ' This runs on success and on failure alike, so the connection opened by Connect is
            ' not left open after a thrown error.
            Disconnect()
        End Try
    End Function
End Class
