' Builds filtered SQL over the RegisterCheques and ReceivableCheques tables and returns either
' per-currency amount totals or a row listing for a report. Each method appends conditions to a
' where-string, and sAnd stays empty until the first condition is added. Every query then gets
' deleted=0 put in front. The sum methods group by currencyid. When the class's thousand-comma
' flag for that table is set, they copy each total into a new table whose Amount column is
' formatted text.
Imports System.Globalization

Imports System.Security.Cryptography
Imports System.Data.SQLite
Imports GemBox.Spreadsheet
Imports System.Data.OleDb
Imports Tortetix.ArchSetup.clsArchSetup
Imports System.Management

Partial Public Class clsTortetix

	''' <summary>
	''' Totals non-deleted RegisterCheques per currency, optionally narrowed to beneficiaries whose
	''' name contains sPayee; an empty or Nothing sPayee totals every currency.
	''' </summary>
	Public Function GetChequesbyValueSumBeneficiaryName(sPayee As String) As DataTable
		Try

			' sWhere collects the conditions, and sAnd is the joiner placed before the next one,
			' so the first condition gets no leading "and".
			Dim sWhere As String = ""
			Dim sAnd As String = ""

			If Not String.IsNullOrEmpty(sPayee) Then
				' Single quotes are doubled so a name such as O'Neil stays inside the literal, and
				' the % wildcards match the text anywhere in BeneficiaryName.
				sWhere &= sAnd & " BeneficiaryName like'%" & sPayee.Replace("'", "''") & "%'"
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(sWhere) Then
				' deleted=0 is always the first condition, so soft-deleted cheques never reach a
				' total, with or without other filters.
				sWhere = " where  deleted=0 and " & sWhere
			Else
				sWhere = " where  deleted=0 "
			End If

			' The formatted branch returns a table with a String Amount column and an Integer
			' currencyid column, one row per currency group.
			If bThousandcommaTable Then
				Dim dt As New DataTable
				' IFNULL makes the sum 0 rather than NULL, so assigning drNew("Amount") to a
				' String below does not meet DBNull.
				dt = GetDataTable("select   IFNULL(sum(Amount), 0) as Amount,currencyid from RegisterCheques " & sWhere & "  group by currencyid")

				Dim dtNew As New DataTable
				dtNew.Columns.Add(New DataColumn("Amount", GetType(String)))
				dtNew.Columns.Add(New DataColumn("currencyid", GetType(Integer)))
				For Each drNew As DataRow In dt.Rows
					Dim dataroww As DataRow = dtNew.NewRow
					' Rows whose amount text is empty are copied through unchanged.
					Dim tempdata As String = drNew("Amount")
					If Not String.IsNullOrEmpty(tempdata) Then
						If CheckValInt(tempdata) Then

							' Splits the total's text at the current culture's decimal separator
							' to inspect the fractional digits.
							Dim tempdatasplit As String() = tempdata.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
							If tempdatasplit.Length > 1 Then
								If Not IsNothing(tempdatasplit(1)) AndAlso tempdatasplit(1) <> "" Then
									' When the fraction is all zeros, for example "1500.00", the
									' integer part is grouped and the zero digits are put back,
									' giving "1,500.00".
									If CInt(tempdatasplit(1)) = 0 Then
										tempdata = String.Format("{0:#,##0}", CDbl(tempdata)) & NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & tempdatasplit(1)
									Else
										' A non-zero fraction is formatted with "#,##0", which
										' rounds to a whole number: "1500.25" becomes "1,500" and
										' "1500.75" becomes "1,501".
										tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
									End If
								Else
									tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
								End If
							Else
								tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
							End If


						Else
							Try
								' sDigit is spliced into the pattern after the decimal point to
								' set the fractional digits. If the conversion or formatting
								' throws, the exception is swallowed and the raw total text is
								' kept.
								tempdata = String.Format("{0:#,##0." & sDigit & "}", CDbl(tempdata))
							Catch ex As Exception

							End Try
						End If
					End If
					dataroww("Amount") = tempdata
					dataroww("currencyid") = drNew("currencyid")
					dtNew.Rows.Add(dataroww)
				Next
				' Marks the built rows as unchanged so the returned table carries no pending
				' additions.
				dtNew.AcceptChanges()

				Return dtNew
			Else
				' The sum has no alias here, unlike the formatted branch's "Amount". The two
				' branches therefore return different column names and types for the total.
				Return GetDataTable("select   IFNULL(sum(Amount), 0),currencyid from RegisterCheques " & sWhere & "  group by currencyid")
			End If


		Catch ex As Exception
			Throw ex
		End Try

	End Function

	''' <summary>
	''' Same flow as the RegisterCheques version, but it reads ReceivableCheques and uses
	''' bThousandcommaTableReceivable to choose whether to format.
	''' </summary>
	Public Function GetReceivableChequesbyValueSumBeneficiaryName(sPayee As String) As DataTable
		Try

			Dim sWhere As String = ""
			Dim sAnd As String = ""

			If Not String.IsNullOrEmpty(sPayee) Then
				sWhere &= sAnd & " BeneficiaryName like'%" & sPayee.Replace("'", "''") & "%'"
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(sWhere) Then
				sWhere = " where  deleted=0 and " & sWhere
			Else
				sWhere = " where  deleted=0 "
			End If

			' Selects the receivable table's own formatting flag, so payable and receivable totals
			' can be formatted independently.
			If bThousandcommaTableReceivable Then
				Dim dt As New DataTable
				dt = GetDataTable("select   IFNULL(sum(Amount), 0) as Amount,currencyid from ReceivableCheques " & sWhere & "  group by currencyid")

				Dim dtNew As New DataTable
				dtNew.Columns.Add(New DataColumn("Amount", GetType(String)))
				dtNew.Columns.Add(New DataColumn("currencyid", GetType(Integer)))
				For Each drNew As DataRow In dt.Rows
					Dim dataroww As DataRow = dtNew.NewRow
					Dim tempdata As String = drNew("Amount")
					If Not String.IsNullOrEmpty(tempdata) Then
						If CheckValInt(tempdata) Then

							Dim tempdatasplit As String() = tempdata.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
							If tempdatasplit.Length > 1 Then
								If Not IsNothing(tempdatasplit(1)) AndAlso tempdatasplit(1) <> "" Then
									If CInt(tempdatasplit(1)) = 0 Then
										tempdata = String.Format("{0:#,##0}", CDbl(tempdata)) & NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & tempdatasplit(1)
									Else
										tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
									End If
								Else
									tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
								End If
							Else
								tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
							End If


						Else
							Try
								tempdata = String.Format("{0:#,##0." & sDigit & "}", CDbl(tempdata))
							Catch ex As Exception

							End Try
						End If
					End If
					dataroww("Amount") = tempdata
					dataroww("currencyid") = drNew("currencyid")
					dtNew.Rows.Add(dataroww)
				Next
				dtNew.AcceptChanges()

				Return dtNew
			Else
				Return GetDataTable("select   IFNULL(sum(Amount), 0),currencyid from ReceivableCheques " & sWhere & "  group by currencyid")
			End If


		Catch ex As Exception
			Throw ex
		End Try

	End Function

	''' <summary>
	''' Totals RegisterCheques per currency under the full filter set. A zero or negative id,
	''' status, cost center or currency adds no condition, and neither does an empty string.
	''' </summary>
	Public Function GetChequesbyValueSum(idBank As Integer, sPayee As String, sDateStart As Integer, sDateEnd As Integer, sDesc As String, IssuedDateStart As Integer, IssuedDateEnd As Integer, NotebookNo As String, iChequeStatus As Integer, signaturename As String, iCostCenter As Integer, CurrencyID As Integer, Amount As String) As DataTable
		Try

			Dim sWhere As String = ""
			Dim sAnd As String = ""

			If idBank > 0 Then
				' This is the only condition that can come first without sAnd, so it is appended
				' bare.
				sWhere &= " bankid= " & idBank
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(sPayee) Then
				sWhere &= sAnd & " BeneficiaryName like'%" & sPayee.Replace("'", "''") & "%'"
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(NotebookNo) Then
				sWhere &= sAnd & " NotebookNo ='" & NotebookNo.Replace("'", "''") & "'"
				sAnd = " and "
			End If

			' The issue-date range is applied as in GetChequesbyValue, so the totals match its rows.
			If IssuedDateStart > 0 Then
				sWhere &= sAnd & " (issuedate between " & IssuedDateStart & " and " & IssuedDateEnd & ") "
				sAnd = " and "
			End If
			' The date range is applied when either bound is non-zero.
			If sDateStart > 0 OrElse sDateEnd > 0 Then
				' Cheques with CheqDate=0 always pass the date filter. With sDateStart=0 and
				' sDateEnd=20, the range is 0 to 20. With a start above 0 and an end of 0,
				' "between" matches nothing, so only CheqDate=0 rows pass.
				sWhere &= sAnd & " (CheqDate between " & sDateStart & " and " & sDateEnd & " or (CheqDate=0)) "
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(sDesc) Then
				sWhere &= sAnd & " Checkstatement like'%" & sDesc.Replace("'", "''") & "%'"
				sAnd = " and "
			End If

			If iChequeStatus > 0 Then
				' The status argument is offset by one so that 0 can mean "any status". For
				' example, iChequeStatus=3 filters on ChequeStatus=2.
				sWhere &= sAnd & " ChequeStatus= " & iChequeStatus - 1
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(signaturename) Then
				sWhere &= sAnd & " signaturename like'%" & signaturename.Replace("'", "''") & "%'"
				sAnd = " and "
			End If

			If iCostCenter > 0 Then
				sWhere &= sAnd & " CostCenter=" & iCostCenter
				sAnd = " and "
			End If

			If CurrencyID > 0 Then
				sWhere &= sAnd & " currencyid =" & CurrencyID
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(Amount) Then
				' Val reads the leading number of the text, and invariant formatting writes it
				' with a "." decimal point whatever the UI culture. "12.5" becomes Amount=12.5,
				' and text with no leading number becomes Amount=0.
				sWhere &= sAnd & " Amount=" & Val(Amount).ToString(CultureInfo.InvariantCulture) & ""
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(sWhere) Then
				' The where-string is prefixed after all filters are in place, so deleted=0
				' precedes them and an unfiltered call still excludes deleted rows.
				sWhere = " where deleted=0 and " & sWhere
			Else
				sWhere = " where  deleted=0 "
			End If
			If bThousandcommaTable Then
				Dim dt As New DataTable
				dt = GetDataTable("select   IFNULL(sum(Amount), 0) as Amount,currencyid from RegisterCheques " & sWhere & "  group by currencyid")

				Dim dtNew As New DataTable
				dtNew.Columns.Add(New DataColumn("Amount", GetType(String)))
				dtNew.Columns.Add(New DataColumn("currencyid", GetType(Integer)))
				For Each drNew As DataRow In dt.Rows
					Dim dataroww As DataRow = dtNew.NewRow
					Dim tempdata As String = drNew("Amount")
					If Not String.IsNullOrEmpty(tempdata) Then
						If CheckValInt(tempdata) Then

							Dim tempdatasplit As String() = tempdata.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
							If tempdatasplit.Length > 1 Then
								If Not IsNothing(tempdatasplit(1)) AndAlso tempdatasplit(1) <> "" Then
									If CInt(tempdatasplit(1)) = 0 Then
										tempdata = String.Format("{0:#,##0}", CDbl(tempdata)) & NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & tempdatasplit(1)
									Else
										tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
									End If
								Else
									tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
								End If
							Else
								tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
							End If


						Else
							Try
								tempdata = String.Format("{0:#,##0." & sDigit & "}", CDbl(tempdata))
							Catch ex As Exception

							End Try
						End If
					End If
					dataroww("Amount") = tempdata
					dataroww("currencyid") = drNew("currencyid")
					dtNew.Rows.Add(dataroww)
				Next
				dtNew.AcceptChanges()

				Return dtNew
			Else
				Return GetDataTable("select   IFNULL(sum(Amount), 0),currencyid from RegisterCheques " & sWhere & "  group by currencyid")
			End If

		Catch ex As Exception
			Throw ex
		End Try

	End Function

	''' <summary>
	''' Receivable counterpart of GetChequesbyValueSum. It takes an extra ClientName filter and
	''' reads ReceivableCheques under bThousandcommaTableReceivable.
	''' </summary>
	Public Function GetReceivableChequesbyValueSum(idBank As Integer, sPayee As String, sDateStart As Integer, sDateEnd As Integer, sDesc As String, IssuedDateStart As Integer, IssuedDateEnd As Integer, NotebookNo As String, iChequeStatus As Integer, signaturename As String, iCostCenter As Integer, CurrencyID As Integer, Amount As String, ClientName As String) As DataTable
		Try

			Dim sWhere As String = ""
			Dim sAnd As String = ""

			If idBank > 0 Then
				sWhere &= " bankid= " & idBank
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(sPayee) Then
				sWhere &= sAnd & " BeneficiaryName like'%" & sPayee.Replace("'", "''") & "%'"
				sAnd = " and "
			End If
			If Not String.IsNullOrEmpty(ClientName) Then
				' ClientName is matched as a substring, with quotes doubled as for the other text
				' filters.
				sWhere &= sAnd & " ClientName like'%" & ClientName.Replace("'", "''") & "%'"
				sAnd = " and "
			End If
			If Not String.IsNullOrEmpty(NotebookNo) Then
				sWhere &= sAnd & " NotebookNo ='" & NotebookNo.Replace("'", "''") & "'"
				sAnd = " and "
			End If

			If IssuedDateStart > 0 Then
				sWhere &= sAnd & " (issuedate between " & IssuedDateStart & " and " & IssuedDateEnd & ") "
				sAnd = " and "
			End If
			If sDateStart > 0 OrElse sDateEnd > 0 Then
				' Same date rule as the payable sum: CheqDate=0 rows are always included once
				' either bound is non-zero.
				sWhere &= sAnd & " (CheqDate between " & sDateStart & " and " & sDateEnd & " or (CheqDate=0)) "
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(sDesc) Then
				sWhere &= sAnd & " Checkstatement like'%" & sDesc.Replace("'", "''") & "%'"
				sAnd = " and "
			End If

			If iChequeStatus > 0 Then
				sWhere &= sAnd & " ChequeStatus= " & iChequeStatus - 1
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(signaturename) Then
				sWhere &= sAnd & " signaturename like'%" & signaturename.Replace("'", "''") & "%'"
				sAnd = " and "
			End If

			If iCostCenter > 0 Then
				sWhere &= sAnd & " CostCenter=" & iCostCenter
				sAnd = " and "
			End If

			If CurrencyID > 0 Then
				sWhere &= sAnd & " currencyid =" & CurrencyID
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(Amount) Then
				sWhere &= sAnd & " Amount=" & Val(Amount).ToString(CultureInfo.InvariantCulture) & ""
				sAnd = " and "
			End If


			If Not String.IsNullOrEmpty(sWhere) Then
				sWhere = " where deleted=0 and " & sWhere
			Else
				sWhere = " where  deleted=0 "
			End If
			If bThousandcommaTableReceivable Then
				Dim dt As New DataTable
				' Formatting below mirrors the other sum methods, so the caller receives Amount as
				' text per currencyid.
				dt = GetDataTable("select   IFNULL(sum(Amount), 0) as Amount,currencyid from ReceivableCheques " & sWhere & "  group by currencyid")

				Dim dtNew As New DataTable
				dtNew.Columns.Add(New DataColumn("Amount", GetType(String)))
				dtNew.Columns.Add(New DataColumn("currencyid", GetType(Integer)))
				For Each drNew As DataRow In dt.Rows
					Dim dataroww As DataRow = dtNew.NewRow
					Dim tempdata As String = drNew("Amount")
					If Not String.IsNullOrEmpty(tempdata) Then
						If CheckValInt(tempdata) Then

							Dim tempdatasplit As String() = tempdata.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
							If tempdatasplit.Length > 1 Then
								If Not IsNothing(tempdatasplit(1)) AndAlso tempdatasplit(1) <> "" Then
									If CInt(tempdatasplit(1)) = 0 Then
										tempdata = String.Format("{0:#,##0}", CDbl(tempdata)) & NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & tempdatasplit(1)
									Else
										tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
									End If
								Else
									tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
								End If
							Else
								tempdata = String.Format("{0:#,##0}", CDbl(tempdata))
							End If


						Else
							Try
								tempdata = String.Format("{0:#,##0." & sDigit & "}", CDbl(tempdata))
							Catch ex As Exception

							End Try
						End If
					End If
					dataroww("Amount") = tempdata
					dataroww("currencyid") = drNew("currencyid")
					dtNew.Rows.Add(dataroww)
				Next
				dtNew.AcceptChanges()

				Return dtNew
			Else
				Return GetDataTable("select   IFNULL(sum(Amount), 0),currencyid from ReceivableCheques " & sWhere & "  group by currencyid")
			End If

		Catch ex As Exception
			Throw ex
		End Try

	End Function

	''' <summary>
	''' Lists non-deleted RegisterCheques for a report and hands the exact query text back through
	''' sSql. The caller can therefore rerun or reuse the same select.
	''' </summary>
	Public Function GetChequesbyValueReport(idBank As Integer, sPayee As String, sDateStart As Integer, sDateEnd As Integer, sDesc As String, ByRef sSql As String, IssuedDateStart As Integer, IssuedDateEnd As Integer, NotebookNo As String, iChequeStatus As Integer) As DataTable
		Try

			Dim sWhere As String = ""
			Dim sAnd As String = ""

			If idBank > 0 Then
				Dim dtBank As New DataTable
				Dim sbankid As String = ""
				' Expands the chosen bank into the ids returned by GetBranchBankBymainbank, read
				' from each row's first column.
				dtBank = objTools.GetBranchBankBymainbank(idBank)


				Dim listArrayIDs As New List(Of String)

				For Each drBank As DataRow In dtBank.Rows
					listArrayIDs.Add(drBank(0))
				Next
				If listArrayIDs.Count > 0 Then
					' Ids returned as 4 and 7 give "bankid in (4,7)". An empty result adds no bank
					' condition, so every bank is listed.
					sbankid = String.Join(",", listArrayIDs.ToArray())
					sWhere &= "bankid in (" & sbankid & ") "
					sAnd = " and "
				End If
			End If

			If Not String.IsNullOrEmpty(sPayee) Then
				sWhere &= sAnd & " BeneficiaryName like'%" & sPayee.Replace("'", "''") & "%'"
				sAnd = " and "
			End If



			If Not String.IsNullOrEmpty(NotebookNo) Then
				sWhere &= sAnd & " NotebookNo ='" & NotebookNo.Replace("'", "''") & "'"
				sAnd = " and "
			End If
			If IssuedDateStart > 0 Then
				' With an issue date, both the issue-date range and the cheque-date range apply.
				' Unlike the sum methods, this range does not let CheqDate=0 rows through.
				sWhere &= sAnd & " (issuedate between " & IssuedDateStart & " and " & IssuedDateEnd & ") and (CheqDate between " & sDateStart & " and " & sDateEnd & ")"
				sAnd = " and "
			Else
				' sDateStart is an Integer, so its text is never empty and this range is always
				' added when no issue date is given. With both bounds 0, only CheqDate=0 rows
				' match.
				If Not String.IsNullOrEmpty(sDateStart) Then
					sWhere &= sAnd & " CheqDate between " & sDateStart & " and " & sDateEnd
					sAnd = " and "
				End If
			End If

			If Not String.IsNullOrEmpty(sDesc) Then
				sWhere &= sAnd & " Checkstatement like'%" & sDesc.Replace("'", "''") & "%'"
				sAnd = " and "
			End If


			If iChequeStatus > 0 Then
				sWhere &= sAnd & " ChequeStatus= " & iChequeStatus - 1
				sAnd = " and "
			End If

			If Not String.IsNullOrEmpty(sWhere) Then
				sWhere = " where deleted=0 and " & sWhere
			Else
				sWhere = " where  deleted=0 "
			End If

			' CheqDate is cut into 4-2-2 digit pieces joined with "/", so 12345678 is shown as
			' "1234/56/78". ChequeStatus 0 to 3 is mapped to fixed text labels, and any other
			' value yields NULL.
			sSql = "select  id,ChequeNo,BankName,BeneficiaryName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement, case ChequeStatus" & vbCrLf &
				"                 WHEN 0 THEN 'معلق' " & vbCrLf &
				"                 WHEN 1 THEN 'منفذ' " & vbCrLf &
				"                 WHEN 2 THEN 'مجير' " & vbCrLf &
				"                 WHEN 3 THEN 'ملغى' END as ChequeStatus from RegisterCheques " & sWhere
			' The query in sSql is the one executed here, so the returned rows and the handed-back
			' text always agree.
			Return GetDataTable(sSql)

		Catch ex As Exception
			Throw ex
		End Try

	End Function

End Class
