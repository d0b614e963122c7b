' Reads and writes the print-layout and display settings held in the SQLite database. These cover
' four-line header and footer texts, with fonts and alignments, for payment and receipt vouchers,
' plus cheque table fonts, the company logo, crossing defaults and table column switches. The
' parameterised members call Connect, build a command on the shared SqliteCmd over con, execute it
' and call Disconnect in Finally, so the connection is closed on both success and error. The
' shorter members build a literal SQL string and hand it to ExecuteCommand or GetDataTable,
' returning that call's result. Update statements without an id clause rewrite every row of their
' table at once.
Imports System.Data.SQLite

Partial Public Class clsTortetix

    '*******************************************
    'Functions For table PaymentVoucherHeader
    '*******************************************
    Public Function AddPaymentVoucherHeader(ByVal txt1 As [String], ByVal txt2 As [String], ByVal txt3 As [String], ByVal txt4 As [String], ByVal txtFont1 As [String], ByVal txtFont2 As [String], ByVal txtFont3 As [String], ByVal txtFont4 As [String], ByVal txtAlign1 As Integer, ByVal txtAlign2 As Integer, ByVal txtAlign3 As Integer, ByVal txtAlign4 As Integer, ByVal LogoAlign As Integer, ByVal sLogoPath As String) As Boolean
        ' Inserts one payment header row; each of the four txt values pairs with the font and
        ' alignment of the same index. LogoAlign comes before sLogoPath in this signature, but
        ' UpdatePaymentVoucherHeader takes sLogoPath before LogoAlign, so positional callers must
        ' follow each signature separately.
        Try
            ' Connect has to run before the command is built, because con is handed to the
            ' SQLiteCommand constructor on the next line.
            Connect()
            ' The column list and the VALUES list are in the same order, but each @name is bound
            ' by name below, so the order of the AddWithValue calls does not have to match.
            SqliteCmd = New SQLiteCommand("INSERT INTO PaymentVoucherHeader (txt1,txt2,txt3,txt4,txtFont1,txtFont2,txtFont3,txtFont4,txtAlign1,txtAlign2,txtAlign3,txtAlign4,logoPath,LogoAlign) VALUES (@txt1,@txt2,@txt3,@txt4,@txtFont1,@txtFont2,@txtFont3,@txtFont4,@txtAlign1,@txtAlign2,@txtAlign3,@txtAlign4,@logoPath,@LogoAlign)", con)
            SqliteCmd.Parameters.AddWithValue("@txt1", txt1)
            SqliteCmd.Parameters.AddWithValue("@txt2", txt2)
            SqliteCmd.Parameters.AddWithValue("@txt3", txt3)
            SqliteCmd.Parameters.AddWithValue("@txt4", txt4)
            SqliteCmd.Parameters.AddWithValue("@txtFont1", txtFont1)
            SqliteCmd.Parameters.AddWithValue("@txtFont2", txtFont2)
            SqliteCmd.Parameters.AddWithValue("@txtFont3", txtFont3)
            SqliteCmd.Parameters.AddWithValue("@txtFont4", txtFont4)
            SqliteCmd.Parameters.AddWithValue("@txtAlign1", txtAlign1)
            SqliteCmd.Parameters.AddWithValue("@txtAlign2", txtAlign2)
            SqliteCmd.Parameters.AddWithValue("@txtAlign3", txtAlign3)
            SqliteCmd.Parameters.AddWithValue("@txtAlign4", txtAlign4)
            SqliteCmd.Parameters.AddWithValue("@logoPath", sLogoPath)
            SqliteCmd.Parameters.AddWithValue("@LogoAlign", LogoAlign)
            ' Return True is reached only after ExecuteNonQuery succeeds; any failure jumps to
            ' Catch, so this method never returns False.
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' The exception is passed on to the caller; Finally still runs before it leaves the
            ' method.
            Throw ex
        Finally
            ' Runs on both paths, after the return value is already fixed, so the connection
            ' opened by Connect does not stay open after an insert or an error.
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Rewrites all fourteen layout columns of the row whose id matches. When no row matches,
    ''' ExecuteNonQuery affects nothing and the method still returns True, because the affected-row
    ''' count is not checked.
    ''' </summary>
    Public Function UpdatePaymentVoucherHeader(ByVal txt1 As [String], ByVal txt2 As [String], ByVal txt3 As [String], ByVal txt4 As [String], ByVal txtFont1 As [String], ByVal txtFont2 As [String], ByVal txtFont3 As [String], ByVal txtFont4 As [String], ByVal txtAlign1 As Integer, ByVal txtAlign2 As Integer, ByVal txtAlign3 As Integer, ByVal txtAlign4 As Integer, ByVal sLogoPath As String, ByVal LogoAlign As Integer, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update PaymentVoucherHeader set txt1=@txt1,txt2=@txt2,txt3=@txt3,txt4=@txt4,txtFont1=@txtFont1,txtFont2=@txtFont2,txtFont3=@txtFont3,txtFont4=@txtFont4,txtAlign1=@txtAlign1,txtAlign2=@txtAlign2,txtAlign3=@txtAlign3,txtAlign4=@txtAlign4 ,logoPath=@logoPath,LogoAlign=@LogoAlign where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@txt1", txt1)
            SqliteCmd.Parameters.AddWithValue("@txt2", txt2)
            SqliteCmd.Parameters.AddWithValue("@txt3", txt3)
            SqliteCmd.Parameters.AddWithValue("@txt4", txt4)
            SqliteCmd.Parameters.AddWithValue("@txtFont1", txtFont1)
            SqliteCmd.Parameters.AddWithValue("@txtFont2", txtFont2)
            SqliteCmd.Parameters.AddWithValue("@txtFont3", txtFont3)
            SqliteCmd.Parameters.AddWithValue("@txtFont4", txtFont4)
            SqliteCmd.Parameters.AddWithValue("@txtAlign1", txtAlign1)
            SqliteCmd.Parameters.AddWithValue("@txtAlign2", txtAlign2)
            SqliteCmd.Parameters.AddWithValue("@txtAlign3", txtAlign3)
            SqliteCmd.Parameters.AddWithValue("@txtAlign4", txtAlign4)
            SqliteCmd.Parameters.AddWithValue("@logoPath", sLogoPath)
            SqliteCmd.Parameters.AddWithValue("@LogoAlign", LogoAlign)
            ' id is used only in the where clause, so it picks the row and is never written.
            SqliteCmd.Parameters.AddWithValue("@id", id)

            SqliteCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns every header row with no filter or order, so the caller must choose the row it
    ''' needs, for example the id to pass to UpdatePaymentVoucherHeader.
    ''' </summary>
    Public Function GetPaymentVoucherHeader() As DataTable
        Try
            Return GetDataTable("select * from  PaymentVoucherHeader")

        Catch ex As Exception
            Throw ex
        Finally
            ' Disconnect runs after GetDataTable has produced the table, whether or not it threw.
            Disconnect()
        End Try
    End Function
    '*******************************************
    'Functions For table ReceiptVoucherHeader
    '*******************************************
    Public Function AddReceiptVoucherHeader(ByVal txt1 As [String], ByVal txt2 As [String], ByVal txt3 As [String], ByVal txt4 As [String], ByVal txtFont1 As [String], ByVal txtFont2 As [String], ByVal txtFont3 As [String], ByVal txtFont4 As [String], ByVal txtAlign1 As Integer, ByVal txtAlign2 As Integer, ByVal txtAlign3 As Integer, ByVal txtAlign4 As Integer, ByVal LogoAlign As Integer, ByVal sLogoPath As String) As Boolean
        ' Receipt counterpart of AddPaymentVoucherHeader, writing the same fourteen columns to
        ' ReceiptVoucherHeader, with the same LogoAlign-before-sLogoPath parameter order that
        ' differs from the update method.
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO ReceiptVoucherHeader (txt1,txt2,txt3,txt4,txtFont1,txtFont2,txtFont3,txtFont4,txtAlign1,txtAlign2,txtAlign3,txtAlign4,logoPath,LogoAlign) VALUES (@txt1,@txt2,@txt3,@txt4,@txtFont1,@txtFont2,@txtFont3,@txtFont4,@txtAlign1,@txtAlign2,@txtAlign3,@txtAlign4,@logoPath,@LogoAlign)", con)
            SqliteCmd.Parameters.AddWithValue("@txt1", txt1)
            SqliteCmd.Parameters.AddWithValue("@txt2", txt2)
            SqliteCmd.Parameters.AddWithValue("@txt3", txt3)
            SqliteCmd.Parameters.AddWithValue("@txt4", txt4)
            SqliteCmd.Parameters.AddWithValue("@txtFont1", txtFont1)
            SqliteCmd.Parameters.AddWithValue("@txtFont2", txtFont2)
            SqliteCmd.Parameters.AddWithValue("@txtFont3", txtFont3)
            SqliteCmd.Parameters.AddWithValue("@txtFont4", txtFont4)
            SqliteCmd.Parameters.AddWithValue("@txtAlign1", txtAlign1)
            SqliteCmd.Parameters.AddWithValue("@txtAlign2", txtAlign2)
            SqliteCmd.Parameters.AddWithValue("@txtAlign3", txtAlign3)
            SqliteCmd.Parameters.AddWithValue("@txtAlign4", txtAlign4)
            SqliteCmd.Parameters.AddWithValue("@logoPath", sLogoPath)
            SqliteCmd.Parameters.AddWithValue("@LogoAlign", LogoAlign)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Receipt counterpart of UpdatePaymentVoucherHeader; the id selects the row, and a missing id
    ''' still yields True.
    ''' </summary>
    Public Function UpdateReceiptVoucherHeader(ByVal txt1 As [String], ByVal txt2 As [String], ByVal txt3 As [String], ByVal txt4 As [String], ByVal txtFont1 As [String], ByVal txtFont2 As [String], ByVal txtFont3 As [String], ByVal txtFont4 As [String], ByVal txtAlign1 As Integer, ByVal txtAlign2 As Integer, ByVal txtAlign3 As Integer, ByVal txtAlign4 As Integer, ByVal sLogoPath As String, ByVal LogoAlign As Integer, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update ReceiptVoucherHeader set txt1=@txt1,txt2=@txt2,txt3=@txt3,txt4=@txt4,txtFont1=@txtFont1,txtFont2=@txtFont2,txtFont3=@txtFont3,txtFont4=@txtFont4,txtAlign1=@txtAlign1,txtAlign2=@txtAlign2,txtAlign3=@txtAlign3,txtAlign4=@txtAlign4 ,logoPath=@logoPath,LogoAlign=@LogoAlign where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@txt1", txt1)
            SqliteCmd.Parameters.AddWithValue("@txt2", txt2)
            SqliteCmd.Parameters.AddWithValue("@txt3", txt3)
            SqliteCmd.Parameters.AddWithValue("@txt4", txt4)
            SqliteCmd.Parameters.AddWithValue("@txtFont1", txtFont1)
            SqliteCmd.Parameters.AddWithValue("@txtFont2", txtFont2)
            SqliteCmd.Parameters.AddWithValue("@txtFont3", txtFont3)
            SqliteCmd.Parameters.AddWithValue("@txtFont4", txtFont4)
            SqliteCmd.Parameters.AddWithValue("@txtAlign1", txtAlign1)
            SqliteCmd.Parameters.AddWithValue("@txtAlign2", txtAlign2)
            SqliteCmd.Parameters.AddWithValue("@txtAlign3", txtAlign3)
            SqliteCmd.Parameters.AddWithValue("@txtAlign4", txtAlign4)
            SqliteCmd.Parameters.AddWithValue("@logoPath", sLogoPath)
            SqliteCmd.Parameters.AddWithValue("@LogoAlign", LogoAlign)
            SqliteCmd.Parameters.AddWithValue("@id", id)

            SqliteCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    Public Function GetReceiptVoucherHeader() As DataTable
        Try
            ' Unfiltered read of ReceiptVoucherHeader; the caller chooses the row.
            Return GetDataTable("select * from  ReceiptVoucherHeader")

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    '*******************************************
    'Functions For table PaymentVoucherFooter
    '*******************************************
    Public Function AddPaymentVoucherFooter(ByVal txt1 As [String], ByVal txt2 As [String], ByVal txt3 As [String], ByVal txt4 As [String], ByVal txtFont1 As [String], ByVal txtFont2 As [String], ByVal txtFont3 As [String], ByVal txtFont4 As [String], ByVal txtAlign1 As Integer, ByVal txtAlign2 As Integer, ByVal txtAlign3 As Integer, ByVal txtAlign4 As Integer) As Boolean
        ' Footer rows have no logo, so this insert binds only the twelve text, font and alignment
        ' columns.
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO PaymentVoucherFooter (txt1,txt2,txt3,txt4,txtFont1,txtFont2,txtFont3,txtFont4,txtAlign1,txtAlign2,txtAlign3,txtAlign4) VALUES (@txt1,@txt2,@txt3,@txt4,@txtFont1,@txtFont2,@txtFont3,@txtFont4,@txtAlign1,@txtAlign2,@txtAlign3,@txtAlign4)", con)
            SqliteCmd.Parameters.AddWithValue("@txt1", txt1)
            SqliteCmd.Parameters.AddWithValue("@txt2", txt2)
            SqliteCmd.Parameters.AddWithValue("@txt3", txt3)
            SqliteCmd.Parameters.AddWithValue("@txt4", txt4)
            SqliteCmd.Parameters.AddWithValue("@txtFont1", txtFont1)
            SqliteCmd.Parameters.AddWithValue("@txtFont2", txtFont2)
            SqliteCmd.Parameters.AddWithValue("@txtFont3", txtFont3)
            SqliteCmd.Parameters.AddWithValue("@txtFont4", txtFont4)
            SqliteCmd.Parameters.AddWithValue("@txtAlign1", txtAlign1)
            SqliteCmd.Parameters.AddWithValue("@txtAlign2", txtAlign2)
            SqliteCmd.Parameters.AddWithValue("@txtAlign3", txtAlign3)
            SqliteCmd.Parameters.AddWithValue("@txtAlign4", txtAlign4)

            ' With one insert per call, calling this twice adds two footer rows, and
            ' GetPaymentVoucherFooter then returns both.
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Updates the twelve footer columns of the row with the given id; like the header updates, it
    ''' returns True even when zero rows match.
    ''' </summary>
    Public Function UpdatePaymentVoucherFooter(ByVal txt1 As [String], ByVal txt2 As [String], ByVal txt3 As [String], ByVal txt4 As [String], ByVal txtFont1 As [String], ByVal txtFont2 As [String], ByVal txtFont3 As [String], ByVal txtFont4 As [String], ByVal txtAlign1 As Integer, ByVal txtAlign2 As Integer, ByVal txtAlign3 As Integer, ByVal txtAlign4 As Integer, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update PaymentVoucherFooter set txt1=@txt1,txt2=@txt2,txt3=@txt3,txt4=@txt4,txtFont1=@txtFont1,txtFont2=@txtFont2,txtFont3=@txtFont3,txtFont4=@txtFont4,txtAlign1=@txtAlign1,txtAlign2=@txtAlign2,txtAlign3=@txtAlign3,txtAlign4=@txtAlign4 where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@txt1", txt1)
            SqliteCmd.Parameters.AddWithValue("@txt2", txt2)
            SqliteCmd.Parameters.AddWithValue("@txt3", txt3)
            SqliteCmd.Parameters.AddWithValue("@txt4", txt4)
            SqliteCmd.Parameters.AddWithValue("@txtFont1", txtFont1)
            SqliteCmd.Parameters.AddWithValue("@txtFont2", txtFont2)
            SqliteCmd.Parameters.AddWithValue("@txtFont3", txtFont3)
            SqliteCmd.Parameters.AddWithValue("@txtFont4", txtFont4)
            SqliteCmd.Parameters.AddWithValue("@txtAlign1", txtAlign1)
            SqliteCmd.Parameters.AddWithValue("@txtAlign2", txtAlign2)
            SqliteCmd.Parameters.AddWithValue("@txtAlign3", txtAlign3)
            SqliteCmd.Parameters.AddWithValue("@txtAlign4", txtAlign4)
            ' Bound last because it only filters the where clause.
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns all payment footer rows unfiltered.
    ''' </summary>
    Public Function GetPaymentVoucherFooter() As DataTable
        Try
            Return GetDataTable("select * from  PaymentVoucherFooter")

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    '*******************************************
    'Functions For table ReceiptVoucherFooter
    '*******************************************
    Public Function AddReceiptVoucherFooter(ByVal txt1 As [String], ByVal txt2 As [String], ByVal txt3 As [String], ByVal txt4 As [String], ByVal txtFont1 As [String], ByVal txtFont2 As [String], ByVal txtFont3 As [String], ByVal txtFont4 As [String], ByVal txtAlign1 As Integer, ByVal txtAlign2 As Integer, ByVal txtAlign3 As Integer, ByVal txtAlign4 As Integer) As Boolean
        ' Receipt counterpart of AddPaymentVoucherFooter, writing twelve columns to
        ' ReceiptVoucherFooter.
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO ReceiptVoucherFooter (txt1,txt2,txt3,txt4,txtFont1,txtFont2,txtFont3,txtFont4,txtAlign1,txtAlign2,txtAlign3,txtAlign4) VALUES (@txt1,@txt2,@txt3,@txt4,@txtFont1,@txtFont2,@txtFont3,@txtFont4,@txtAlign1,@txtAlign2,@txtAlign3,@txtAlign4)", con)
            SqliteCmd.Parameters.AddWithValue("@txt1", txt1)
            SqliteCmd.Parameters.AddWithValue("@txt2", txt2)
            SqliteCmd.Parameters.AddWithValue("@txt3", txt3)
            SqliteCmd.Parameters.AddWithValue("@txt4", txt4)
            SqliteCmd.Parameters.AddWithValue("@txtFont1", txtFont1)
            SqliteCmd.Parameters.AddWithValue("@txtFont2", txtFont2)
            SqliteCmd.Parameters.AddWithValue("@txtFont3", txtFont3)
            SqliteCmd.Parameters.AddWithValue("@txtFont4", txtFont4)
            SqliteCmd.Parameters.AddWithValue("@txtAlign1", txtAlign1)
            SqliteCmd.Parameters.AddWithValue("@txtAlign2", txtAlign2)
            SqliteCmd.Parameters.AddWithValue("@txtAlign3", txtAlign3)
            SqliteCmd.Parameters.AddWithValue("@txtAlign4", txtAlign4)

            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Receipt counterpart of UpdatePaymentVoucherFooter, keyed by id.
    ''' </summary>
    Public Function UpdateReceiptVoucherFooter(ByVal txt1 As [String], ByVal txt2 As [String], ByVal txt3 As [String], ByVal txt4 As [String], ByVal txtFont1 As [String], ByVal txtFont2 As [String], ByVal txtFont3 As [String], ByVal txtFont4 As [String], ByVal txtAlign1 As Integer, ByVal txtAlign2 As Integer, ByVal txtAlign3 As Integer, ByVal txtAlign4 As Integer, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update ReceiptVoucherFooter set txt1=@txt1,txt2=@txt2,txt3=@txt3,txt4=@txt4,txtFont1=@txtFont1,txtFont2=@txtFont2,txtFont3=@txtFont3,txtFont4=@txtFont4,txtAlign1=@txtAlign1,txtAlign2=@txtAlign2,txtAlign3=@txtAlign3,txtAlign4=@txtAlign4 where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@txt1", txt1)
            SqliteCmd.Parameters.AddWithValue("@txt2", txt2)
            SqliteCmd.Parameters.AddWithValue("@txt3", txt3)
            SqliteCmd.Parameters.AddWithValue("@txt4", txt4)
            SqliteCmd.Parameters.AddWithValue("@txtFont1", txtFont1)
            SqliteCmd.Parameters.AddWithValue("@txtFont2", txtFont2)
            SqliteCmd.Parameters.AddWithValue("@txtFont3", txtFont3)
            SqliteCmd.Parameters.AddWithValue("@txtFont4", txtFont4)
            SqliteCmd.Parameters.AddWithValue("@txtAlign1", txtAlign1)
            SqliteCmd.Parameters.AddWithValue("@txtAlign2", txtAlign2)
            SqliteCmd.Parameters.AddWithValue("@txtAlign3", txtAlign3)
            SqliteCmd.Parameters.AddWithValue("@txtAlign4", txtAlign4)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns all receipt footer rows unfiltered.
    ''' </summary>
    Public Function GetReceiptVoucherFooter() As DataTable
        Try
            Return GetDataTable("select * from  ReceiptVoucherFooter")

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    '*******************************************
    'Functions For table bankrecfield
    '*******************************************
    Public Function deletebankrecfield(ByVal bankrecid As Integer, Optional ByVal Fieldname As String = "") As Boolean
        ' Deletes field rows belonging to one bankrecid. Leaving Fieldname at its default removes
        ' every field of that bankrecid, while a name removes only the matching row. In VB,
        ' Nothing compared with "" is True, so passing Nothing also takes the delete-all branch.
        Try
            Connect()
            If Fieldname = "" Then
                ' Example: bankrecid 5 with no Fieldname deletes every row where bankrecid = 5,
                ' whatever its Fieldname.
                SqliteCmd = New SQLiteCommand("delete from bankrecfield where bankrecid=@bankrecid ", con)
                SqliteCmd.Parameters.AddWithValue("@bankrecid", bankrecid)

                SqliteCmd.ExecuteNonQuery()
            Else
                ' Both conditions must hold, so bankrecid 5 with Fieldname "Amount" removes only
                ' that field and leaves the other fields of bankrecid 5 in place.
                SqliteCmd = New SQLiteCommand("delete from bankrecfield where bankrecid=@bankrecid And Fieldname=@Fieldname", con)
                SqliteCmd.Parameters.AddWithValue("@bankrecid", bankrecid)
                SqliteCmd.Parameters.AddWithValue("@Fieldname", Fieldname)

                SqliteCmd.ExecuteNonQuery()
            End If


            ' True is returned even when no row matched, because the affected count is ignored;
            ' only an exception signals failure.
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    '**********************************************
    '     PayCheqTableFont
    '**********************************************
    Public Function GetPayCheqTableFont() As DataTable
        Try
            ' Returns every row of PayCheqTableFont; this member does not call Connect or
            ' Disconnect itself.
            Return GetDataTable("select * from PayCheqTableFont")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    '**********************************************
    '     ReceivableCheqTableFont
    '**********************************************
    Public Function GetReceivableCheqTableFont() As DataTable
        Try
            ' Returns every row of ReceivableCheqTableFont, with the same direct pass-through to
            ' GetDataTable.
            Return GetDataTable("select * from ReceivableCheqTableFont")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    '**********************************************
    '     ReceivableCheqTableFont
    '**********************************************
    Public Function UpdateReceivableCheqTableFont(sFont As String) As Boolean
        Try
            ' Writes the same font string to both screenFont and ReoprtFont in every row, since
            ' there is no where clause. Each single quote is doubled so the value stays one SQL
            ' string literal: A'B becomes 'A''B'.
            Return ExecuteCommand("update ReceivableCheqTableFont set screenFont='" & Replace(sFont, "'", "''") & "',ReoprtFont='" & Replace(sFont, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    '**********************************************
    '     PayCheqTableFont
    '**********************************************
    Public Function UpdatePayCheqTableFont(sFont As String) As Boolean
        Try
            ' Payment counterpart of UpdateReceivableCheqTableFont; it sets both columns of every
            ' PayCheqTableFont row to sFont, with quotes doubled the same way.
            Return ExecuteCommand("update PayCheqTableFont set screenFont='" & Replace(sFont, "'", "''") & "',ReoprtFont='" & Replace(sFont, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    '**********************************************
    '     CompanyLogo
    '**********************************************
    Public Function UpdateCompanyLogo(logoPath As String, CompanyName As String) As Boolean
        Try
            ' Has no where clause, so if CompanyLogo holds more than one row, each row gets the
            ' same logoPath and CompanyName. Both values have their quotes doubled before being
            ' embedded.
            Return ExecuteCommand("update CompanyLogo set logoPath='" & Replace(logoPath, "'", "''") & "',CompanyName='" & Replace(CompanyName, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function AddCompanyLogo(logoPath As String, CompanyName As String) As Boolean
        Try
            ' Always inserts a new row. Calling it when a row already exists leaves two rows, and
            ' UpdateCompanyLogo would then rewrite both.
            Return ExecuteCommand("insert into  CompanyLogo(logoPath,CompanyName) values('" & Replace(logoPath, "'", "''") & "','" & Replace(CompanyName, "'", "''") & "')")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetCrossingdefault() As DataTable
        Try
            ' Returns every Crossingdefault row for the caller to read its nine Val columns.
            Return GetDataTable("select * from Crossingdefault")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetReceivableCrossingdefault() As DataTable
        Try
            ' Returns every ReceivableCrossingdefault row.
            Return GetDataTable("select * from ReceivableCrossingdefault")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function UpdateCrossingdefault(Val1_AR As String, Val2_AR As String, Val3_AR As String, Val1_EN As String, Val2_EN As String, Val3_EN As String, Val1_FR As String, Val2_FR As String, Val3_FR As String) As Boolean
        Try
            ' Sets the nine Val columns, three for each of the _AR, _EN and _FR suffixes, in every
            ' Crossingdefault row. Each value is quote-doubled separately, so a quote in one
            ' argument cannot end another column's literal.
            Return ExecuteCommand("update Crossingdefault set Val1_AR='" & Replace(Val1_AR, "'", "''") & "',Val2_AR='" & Replace(Val2_AR, "'", "''") & "',Val3_AR='" & Replace(Val3_AR, "'", "''") & "',Val1_EN='" & Replace(Val1_EN, "'", "''") & "',Val2_EN='" & Replace(Val2_EN, "'", "''") & "',Val3_EN='" & Replace(Val3_EN, "'", "''") & "',Val1_FR='" & Replace(Val1_FR, "'", "''") & "',Val2_FR='" & Replace(Val2_FR, "'", "''") & "',Val3_FR='" & Replace(Val3_FR, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function UpdateReceivableCrossingdefault(Val1_AR As String, Val2_AR As String, Val3_AR As String, Val1_EN As String, Val2_EN As String, Val3_EN As String, Val1_FR As String, Val2_FR As String, Val3_FR As String) As Boolean
        Try
            ' Same nine-column update as UpdateCrossingdefault, applied to every
            ' ReceivableCrossingdefault row.
            Return ExecuteCommand("update ReceivableCrossingdefault set Val1_AR='" & Replace(Val1_AR, "'", "''") & "',Val2_AR='" & Replace(Val2_AR, "'", "''") & "',Val3_AR='" & Replace(Val3_AR, "'", "''") & "',Val1_EN='" & Replace(Val1_EN, "'", "''") & "',Val2_EN='" & Replace(Val2_EN, "'", "''") & "',Val3_EN='" & Replace(Val3_EN, "'", "''") & "',Val1_FR='" & Replace(Val1_FR, "'", "''") & "',Val2_FR='" & Replace(Val2_FR, "'", "''") & "',Val3_FR='" & Replace(Val3_FR, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetPaymentSettings() As DataTable
        Try
            ' Returns all PaymentSettings rows.
            Return GetDataTable("select * from PaymentSettings")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetReceivableSettings() As DataTable
        Try
            ' Returns all ReceivableSettings rows.
            Return GetDataTable("select * from ReceivableSettings")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function UpdatePaymentTableSettings(ThousandcommaTable As Integer, iShowSignCheqTable As Integer, iShowNameCostCenter As Integer, iShowCodeCostCenter As Integer, iShowIssuancedate As Integer, iShowExecutiondate As Integer, iShowCurrency As Integer) As Boolean
        Try
            ' The integers are joined into the SQL text as plain digits, with no quotes or
            ' escaping needed. For example, ThousandcommaTable 1, iShowSignCheqTable 0 and the
            ' rest 1 give "update PaymentSettings set
            ' ThousandcommaTable=1,ShowSignCheqTable=0,ShowNameCostCenter=1,..." and apply it to
            ' every row.
            Return ExecuteCommand("update PaymentSettings set ThousandcommaTable=" & ThousandcommaTable & ",ShowSignCheqTable=" & iShowSignCheqTable & ",ShowNameCostCenter=" & iShowNameCostCenter & ",ShowCodeCostCenter=" & iShowCodeCostCenter & ",ShowIssuancedate=" & iShowIssuancedate & ",ShowExecutiondate=" & iShowExecutiondate & ",ShowCurrency=" & iShowCurrency)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function UpdateReceivableTableSettings(ThousandcommaTable As Integer, iShowSignCheqTable As Integer, iShowNameCostCenter As Integer, iShowCodeCostCenter As Integer, iShowIssuancedate As Integer, iShowExecutiondate As Integer, iShowCurrency As Integer, iShowBeneficiaryName As Integer) As Boolean
        Try
            ' Same as the payment settings update, plus an eighth switch, ShowBeneficiaryName,
            ' which only ReceivableSettings receives here. Every row of the table is updated.
            Return ExecuteCommand("update ReceivableSettings set ThousandcommaTable=" & ThousandcommaTable & ",ShowSignCheqTable=" & iShowSignCheqTable & ",ShowNameCostCenter=" & iShowNameCostCenter & ",ShowCodeCostCenter=" & iShowCodeCostCenter & ",ShowIssuancedate=" & iShowIssuancedate & ",ShowExecutiondate=" & iShowExecutiondate & ",ShowCurrency=" & iShowCurrency & ",ShowBeneficiaryName=" & iShowBeneficiaryName)
        Catch ex As Exception
            Throw ex
        End Try
    End Function


End Class
