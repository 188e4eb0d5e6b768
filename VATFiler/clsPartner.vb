''' <summary>
''' Computes VAT return figures from a Pervasive SQL ledger database and a tax box matrix file in
''' the partner company folder. GetVATAmount routes a tax box request to GetVATAmountforTaxBoxes and
''' any other request to GetVATAmountforTaxRates. A tax box is turned into an Etype/TaxType filter
''' by ReadBinaryFile_GenerateQuery. If the box has no cells in that matrix, GetNestedTaxBoxTotal
''' evaluates its stored formula and calls back into GetVATAmountforTaxBoxes for each term, so
''' nested boxes resolve recursively. Most ledger sums filter on period IDs that GetPeriod builds
''' from the ledger's period dates. Each method opens its own connection and shares no state with
''' the others.
''' </summary>
Public Class clsPartner
    ''' <summary>
    ''' Returns AccNumber, AccDesc, FinCode and FinDesc for every ledger account whose financial
    ''' category description contains "Other Current Liabilities", sorted by category description.
    ''' </summary>
    Public Function GetAllGLAccounts(ByVal _connectionString As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Dim adp As Pervasive.Data.SqlClient.PsqlDataAdapter = Nothing
        Try
            cmd.Connection = cn
            cn.Open()
            cmd.CommandText = "select LM.AccNumber,LM.AccDesc,FC.FinCode,FC.FinDesc " _
                            & "from LedgerMaster AS LM INNER JOIN FinancialCategories AS FC ON FC.FinCode = LM.FinancialCategory " _
                            & "where FinancialCategory in (select FInCode from FinancialCategories where findesc like '%Other Current Liabilities%') ORDER by FC.FinDesc"
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            ' The adapter is built from the command text and the connection, so it runs its own
            ' select command and cmd only supplies the SQL string.
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here whether the fill succeeded or threw, so each call
            ' leaves no open connection behind.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            adp = Nothing
        End Try
    End Function
    ''' <summary>
    ''' This method will calculate the total of vat amount either for Tax box if tax type argument is 0 or 
    ''' simply transactions total for tax rate otherwise.
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <param name="strGLaccount">tax box or tax rate for which vat amount is excepted</param>
    ''' <param name="strStartdate">Start of period for which VAT amount is to be calculated</param>
    ''' <param name="strEnddate">End of period for which VAT amount is to be calculated</param>
    ''' <param name="bIsTaxType">Stores whether tax type is tax box or tax rate</param>
    ''' <returns>calculated vat amount.</returns>
    ''' <remarks></remarks>
    Public Function GetVATAmount(ByVal _connectionString As String, ByVal strGLaccount As String, ByVal strStartdate As String, ByVal strEnddate As String, ByVal bIsTaxType As Integer, ByVal strPartnerComapnyPath As String, ByVal bNetValue As Boolean) As Decimal
        Try
            ' A tax type of 0 means a tax box, which needs the company path and the net flag. Any
            ' other value goes to the four-argument tax rate sum, and those two arguments are
            ' ignored.
            If bIsTaxType = 0 Then
                Return GetVATAmountforTaxBoxes(_connectionString, strGLaccount, strStartdate, strEnddate, strPartnerComapnyPath, bNetValue)
            Else
                Return GetVATAmountforTaxRates(_connectionString, strGLaccount, strStartdate, strEnddate)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' This method will calculate the balance (amount less tax amount) of the ledger transactions
    ''' of a GL account dated within the given period.
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <param name="strGLaccount">GL account for which the balance is excepted</param>
    ''' <param name="strStartdate">Start of period for which VAT amount is to be calculated</param>
    ''' <param name="strEnddate">End of period for which VAT amount is to be calculated</param>
    ''' <returns>calculated balance.</returns>
    ''' <remarks></remarks>
    Public Function GetVATAmountforGLAccounts(ByVal _connectionString As String, ByVal strGLaccount As String, ByVal strStartdate As String, ByVal strEnddate As String) As Decimal
        ' Unlike the tax box and tax rate sums, this one filters on the transaction date column
        ' Ddate rather than on period IDs from GetPeriod. The dates are therefore compared exactly
        ' as the caller passes them.
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Try
            cmd.Connection = cn
            cn.Open()
            ' Each single quote in the account and the dates is doubled before being put into the
            ' literal. Each row adds Amount minus taxAmt, treating a null as 0, and the total is
            ' rounded to 2 places. For example, rows of (120, 20) and (60, 10) give 100 + 50 =
            ' 150.
            cmd.CommandText = " select Round(ISNULL(SUM(ISNULL(Amount,0) - ISNULL(taxAmt,0)),0) , 2) as Balance " _
                                        & " from LedgerTransactions " _
                                        & " where accNumber = '" + Replace(strGLaccount, "'", "''") + "' and  Ddate Between  '" + Replace(strStartdate, "'", "''") + "' and '" + Replace(strEnddate, "'", "''") + "' "
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            cmd.Connection = cn

            ' ExecuteScalar returns the summed balance. With no rows ISNULL makes it 0.
            Dim result As Decimal = CType(cmd.ExecuteScalar(), Decimal)
            Return result

        Catch ex As Exception
            Throw ex
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cmd = Nothing
        End Try
    End Function
    ''' <summary>
    ''' This method will calculate the total of vat amount for magic box.
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <param name="strTaxBoxNumber">tax box for which vat amount is excepted</param>
    ''' <param name="strStartdate">Start of period for which VAT amount is to be calculated</param>
    ''' <param name="strEnddate">End of period for which VAT amount is to be calculated</param>
    ''' <returns>calculated vat amount.</returns>
    ''' <remarks></remarks>
    Public Function GetVATAmountforTaxBoxes(ByVal _connectionString As String, ByVal strTaxBoxNumber As String, ByVal strStartdate As String, ByVal strEnddate As String, ByVal strPartnerCompanyPath As String, ByVal bNetValue As Boolean) As Decimal
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        'partner code
        Dim result As Decimal
        Dim strQuery As String = ""
        ' The matrix file is read before the connection opens. An empty result means the box has
        ' no direct cells, and it is then computed from its formula further down.
        strQuery = ReadBinaryFile_GenerateQuery(strPartnerCompanyPath, strTaxBoxNumber.ToString())
        Try
            cmd.Connection = cn
            cn.Open()
            ' A non-empty filter is a chain of "(Etype = n and TaxType = m)" terms joined with OR.
            ' It is wrapped in brackets below so that the AND on PPeriod applies to the whole
            ' chain.
            If strQuery.Trim() <> "" Then

                ' With bNetValue the sums use the net amount CurrAmt - ThisCurrTaxAmount;
                ' otherwise they use ThisCurrTaxAmount alone. In both modes a first COUNT query
                ' decides the sign convention of the second.
                If bNetValue Then
                    result = 0
                    ' This counts credit rows in the box whose net amount is negative. A count
                    ' above zero switches the sum to the convention where credits are negated.
                    cmd.CommandText = "select Count (*) " _
                    & "from LedgerTransactions  " _
                    & " where ( " + strQuery + " ) AND PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ") and  GDC ='C' and (CurrAmt-ThisCurrTaxAmount) <0"
                    cmd.CommandTimeout = 0
                    cmd.CommandType = System.Data.CommandType.Text
                    cmd.Connection = cn

                    ' ExecuteScalar returns the COUNT, stored in the same Decimal that later holds
                    ' the money total.
                    result = CType(cmd.ExecuteScalar(), Decimal)

                    If result > 0 Then
                        result = 0
                        ' Credit net amounts are negated and other rows add their net amount. A
                        ' credit with net -100 and a debit with net 30 give 100 + 30 = 130.
                        cmd.CommandText = "select Round(ISNULL(SUM(case when ( GDC ='C' ) then (0-(CurrAmt-ThisCurrTaxAmount)) else (CurrAmt-ThisCurrTaxAmount) end),0),2) " _
                        & "from LedgerTransactions  " _
                        & " where ( " + strQuery + " ) AND PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ")"
                        cmd.CommandTimeout = 0
                        cmd.CommandType = System.Data.CommandType.Text
                        cmd.Connection = cn

                        result = CType(cmd.ExecuteScalar(), Decimal)
                    Else
                        result = 0
                        ' With no negative-net credits, credits keep their sign and other rows are
                        ' negated. For example, a credit with net 100 and a debit with net 30 give
                        ' 100 - 30 = 70.
                        cmd.CommandText = "select Round(ISNULL(SUM(case when ( GDC ='C' ) then ((CurrAmt-ThisCurrTaxAmount)) else (0-(CurrAmt-ThisCurrTaxAmount)) end),0),2) " _
                        & "from LedgerTransactions  " _
                        & " where ( " + strQuery + " ) AND PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ")"
                        cmd.CommandTimeout = 0
                        cmd.CommandType = System.Data.CommandType.Text
                        cmd.Connection = cn

                        result = CType(cmd.ExecuteScalar(), Decimal)
                    End If
                Else
                    ' This is the tax-only counterpart of the count above: it counts credit rows
                    ' whose tax amount is below zero.
                    cmd.CommandText = "select Count (*) " _
                    & "from LedgerTransactions  " _
                    & " where ( " + strQuery + " ) AND PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ") and  GDC ='C' and ThisCurrTaxAmount <0"
                    cmd.CommandTimeout = 0
                    cmd.CommandType = System.Data.CommandType.Text
                    cmd.Connection = cn

                    result = CType(cmd.ExecuteScalar(), Decimal)

                    ' When some credit tax is negative, credit tax is negated and other rows are
                    ' added. For example, credit tax -20 and debit tax 5 give 20 + 5 = 25.
                    If result > 0 Then
                        result = 0
                        cmd.CommandText = "select Round(ISNULL(SUM(case when ( GDC ='C' ) then (0-ThisCurrTaxAmount) else ThisCurrTaxAmount end),0),2) " _
                        & "from LedgerTransactions  " _
                        & " where ( " + strQuery + " ) AND PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ")"
                        cmd.CommandTimeout = 0
                        cmd.CommandType = System.Data.CommandType.Text
                        cmd.Connection = cn

                        result = CType(cmd.ExecuteScalar(), Decimal)
                    Else
                        result = 0
                        ' With no negative credit tax, every row's tax is summed as stored, with
                        ' no GDC case at all.
                        cmd.CommandText = "select Round(ISNULL(SUM(ThisCurrTaxAmount),0),2) " _
                        & "from LedgerTransactions  " _
                        & " where ( " + strQuery + " ) AND PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ")"
                        cmd.CommandTimeout = 0
                        cmd.CommandType = System.Data.CommandType.Text
                        cmd.Connection = cn

                        result = CType(cmd.ExecuteScalar(), Decimal)
                    End If

                End If

                Return result

            Else
                ' This path is taken when the matrix has no cell for the box. The result is then
                ' whatever the box's formula in TaxParameters evaluates to, which can recurse back
                ' into this method.
                Return GetNestedTaxBoxTotal(_connectionString, strTaxBoxNumber, strStartdate, strEnddate, strPartnerCompanyPath, bNetValue)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing in Finally also covers the early Return statements inside the Try block.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cmd = Nothing
        End Try

    End Function
    ''' <summary>
    ''' This method will calculate the total of vat amount for tax rate. 
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <param name="strGLaccount">tax rate for which vat amount is excepted</param>
    ''' <param name="strStartdate">Start of period for which VAT amount is to be calculated</param>
    ''' <param name="strEnddate">End of period for which VAT amount is to be calculated</param>
    ''' <returns>calculated total transaction amount.</returns>
    ''' <remarks></remarks>
    Public Function GetVATAmountforTaxRates(ByVal _connectionString As String, ByVal strGLaccount As String, ByVal strStartdate As String, ByVal strEnddate As String) As Decimal
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Try

            cmd.Connection = cn
            cn.Open()
            ' Rows with GDC 'C' or 'D' have their tax negated and any other GDC value is added as
            ' is. strGLaccount is put into the SQL as a bare number, so it must be a numeric tax
            ' type.
            cmd.CommandText = "select Round(ISNULL(SUM(case when ( GDC ='C' OR GDC ='D' ) then (0-ThisCurrTaxAmount) else ThisCurrTaxAmount end),0),2) " _
                                   & "from LedgerTransactions " _
                                   & "where TaxType= " + strGLaccount + " and PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ")"
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            cmd.Connection = cn

            Dim result As Decimal = CType(cmd.ExecuteScalar(), Decimal)
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cmd = Nothing
        End Try
    End Function
    ''' <summary>
    ''' This overload adds a net mode. GetNestedTaxBoxTotal calls it for percentage formulas and
    ''' passes its bNetValue through.
    ''' </summary>
    Public Function GetVATAmountforTaxRates(ByVal _connectionString As String, ByVal strGLaccount As String, ByVal strStartdate As String, ByVal strEnddate As String, ByVal bNetValue As Boolean) As Decimal
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Try

            cmd.Connection = cn
            cn.Open()

            ' Without the net flag this runs the same query as the four-argument overload.
            If Not bNetValue Then
                cmd.CommandText = "select Round(ISNULL(SUM(case when ( GDC ='C' OR GDC ='D' ) then (0-ThisCurrTaxAmount) else ThisCurrTaxAmount end),0),2) " _
                                       & "from LedgerTransactions " _
                                       & "where TaxType= " + strGLaccount + " and PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ")"

            Else
                ' In net mode only 'C' and 'D' rows switch to the negated net amount CurrAmt -
                ' ThisCurrTaxAmount. Rows with any other GDC still add their tax amount.
                cmd.CommandText = "select Round(ISNULL(SUM(case when ( GDC ='C' OR GDC ='D' ) then (0-(CurrAmt-ThisCurrTaxAmount)) else ThisCurrTaxAmount end),0),2) " _
                                   & "from LedgerTransactions " _
                                   & "where TaxType= " + strGLaccount + " and PPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ")"

            End If

            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            cmd.Connection = cn
            Dim result As Decimal = CType(cmd.ExecuteScalar(), Decimal)
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cmd = Nothing
        End Try
    End Function
    ''' <summary>
    ''' This method will fetch the periods for selected start date and end date.
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <param name="strStartdate">Start of period for which VAT amount is to be calculated</param>
    ''' <param name="strEnddate">End of period for which VAT amount is to be calculated</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPeriod(ByVal _connectionString As String, ByVal strStartdate As String, ByVal strEnddate As String) As String
        Dim dt As New DataTable
        Dim dtEnd As New DataTable
        Dim dtTable As New DataTable
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Dim adp As Pervasive.Data.SqlClient.PsqlDataAdapter = Nothing
        Dim strPeriodID As String = ""
        Dim dvPeriods As DataView
        Try
            cmd.Connection = cn
            cn.Open()

            ' Only the first row of LedgerParameters is used below. It holds twelve period start
            ' dates in columns 01 to 12, matched by position with the twelve end dates read next.
            cmd.CommandText = " Select PerStartThis01,PerStartThis02,PerStartThis03,PerStartThis04,PerStartThis05,PerStartThis06, " _
            & " PerStartThis07, PerStartThis08, PerStartThis09, PerStartThis10, PerStartThis11, PerStartThis12 from LedgerParameters "

            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dt)

            ' The new command carries only the SQL text. The adapter built from it reuses the
            ' connection opened above.
            cmd = New Pervasive.Data.SqlClient.PsqlCommand
            cmd.CommandText = " Select PerEndThis01,PerEndThis02,PerEndThis03,PerEndThis04,PerEndThis05,PerEndThis06, " _
            & " PerEndThis07,PerEndThis08,PerEndThis09,PerEndThis10,PerEndThis11,PerEndThis12 from LedgerParameters "
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dtEnd)

            ' This in-memory table pairs each period ID with its start and end dates, so a
            ' DataView filter can pick the periods that fall in the requested range.
            dtTable.Columns.Add("PeriodID", Type.GetType("System.String"))
            dtTable.Columns.Add("PeriodStart", Type.GetType("System.DateTime"))
            dtTable.Columns.Add("PeriodEnd", Type.GetType("System.DateTime"))

            Dim drPeriods As DataRow
            ' The loop runs once per start column, so the IDs are 101 to 112. The same column
            ' index is used in dtEnd, so both queries must list their columns in the same order.
            For iRow As Integer = 0 To dt.Columns.Count - 1
                drPeriods = dtTable.NewRow
                ' The ID is 100 plus the one-based column position. For example, PerStartThis04
                ' becomes period 104, which is the value that PPeriod is compared with in the
                ' ledger queries.
                drPeriods("PeriodID") = 100 + iRow + 1
                drPeriods("PeriodStart") = Convert.ToDateTime(dt.Rows(0)(dt.Columns(iRow).Caption))
                drPeriods("PeriodEnd") = Convert.ToDateTime(dtEnd.Rows(0)(dtEnd.Columns(iRow).Caption))
                dtTable.Rows.Add(drPeriods)
            Next

            dvPeriods = dtTable.DefaultView
            ' The caller's dates are placed into the filter as text, so they must be in a form the
            ' DataView expression can compare with DateTime columns. A period is kept when it
            ' starts within the range and ends on or after the start date.
            dvPeriods.RowFilter = "PeriodStart >= '" + strStartdate + "' and PeriodStart <= '" + strEnddate + "' And PeriodEnd >= '" + strStartdate + "' and PeriodStart <= '" + strEnddate + "'"

            If dvPeriods.Count > 0 Then
                For iRow As Integer = 0 To dvPeriods.Count - 1
                    strPeriodID = strPeriodID & dvPeriods(iRow)("PeriodID") & ","
                Next
                ' This drops the trailing comma, for example "104,105,106," becomes "104,105,106",
                ' ready for an "in (...)" clause.
                strPeriodID = strPeriodID.Remove(strPeriodID.Length - 1, 1)
            End If
            If (strPeriodID.Trim() <> "") Then
                Return strPeriodID
            Else
                ' When no period matches, the method returns "999" instead of an empty string, so
                ' callers' "PPeriod in (...)" clauses still hold a value.
                Return "999"
            End If

        Catch ex As Exception
            Throw ex
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            adp = Nothing
        End Try
    End Function
    ''' <summary>
    '''  This method will fetch the list of tax descriptions used in company.
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <returns>tax descriptions</returns>
    ''' <remarks></remarks>
    Public Function GetTaxTypes(ByVal _connectionString As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Dim adp As Pervasive.Data.SqlClient.PsqlDataAdapter = Nothing
        Try

            cmd.Connection = cn
            cn.Open()
            ' The result is a single row with 99 description columns, TaxDesc01 to TaxDesc99, one
            ' per tax type number.
            cmd.CommandText = "Select TaxDesc01,TaxDesc02,TaxDesc03,TaxDesc04,TaxDesc05,TaxDesc06,TaxDesc07,TaxDesc08,TaxDesc09,TaxDesc10,TaxDesc11,TaxDesc12,TaxDesc13,TaxDesc14,TaxDesc15,TaxDesc16,TaxDesc17,TaxDesc18,TaxDesc19,TaxDesc20, " _
                & "TaxDesc21,TaxDesc22,TaxDesc23,TaxDesc24,TaxDesc25,TaxDesc26,TaxDesc27,TaxDesc28,TaxDesc29,TaxDesc30,TaxDesc31,TaxDesc32,TaxDesc33,TaxDesc34,TaxDesc35,TaxDesc36,TaxDesc37,TaxDesc38,TaxDesc39,TaxDesc40, " _
                & "TaxDesc41,TaxDesc42,TaxDesc43,TaxDesc44,TaxDesc45,TaxDesc46,TaxDesc47,TaxDesc48,TaxDesc49,TaxDesc50,TaxDesc51,TaxDesc52,TaxDesc53,TaxDesc54,TaxDesc55,TaxDesc56,TaxDesc57,TaxDesc58,TaxDesc59,TaxDesc60, " _
                & "TaxDesc61,TaxDesc62,TaxDesc63,TaxDesc64,TaxDesc65,TaxDesc66,TaxDesc67,TaxDesc68,TaxDesc69,TaxDesc70,TaxDesc71,TaxDesc72,TaxDesc73,TaxDesc74,TaxDesc75,TaxDesc76,TaxDesc77,TaxDesc78,TaxDesc79,TaxDesc80, " _
                & "TaxDesc81,TaxDesc82,TaxDesc83,TaxDesc84,TaxDesc85,TaxDesc86,TaxDesc87,TaxDesc88,TaxDesc89,TaxDesc90,TaxDesc91,TaxDesc92,TaxDesc93,TaxDesc94,TaxDesc95,TaxDesc96,TaxDesc97,TaxDesc98,TaxDesc99 from TaxDescription"
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dt)

            Return dt
        Catch ex As Exception
            Throw ex
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            adp = Nothing
        End Try
    End Function
    ''' <summary>
    '''  This method will fetch the list of tax percentages from tax parameters table.
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <returns>tax percentages</returns>
    ''' <remarks></remarks>
    Public Function GetTaxPercentage(ByVal _connectionString As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Dim adp As Pervasive.Data.SqlClient.PsqlDataAdapter = Nothing
        Try

            cmd.Connection = cn
            cn.Open()
            ' Like the description query, this returns one row with 99 columns, TaxPercent01 to
            ' TaxPercent99, in tax type order.
            cmd.CommandText = "Select TaxPercent01,TaxPercent02,TaxPercent03,TaxPercent04,TaxPercent05,TaxPercent06,TaxPercent07,TaxPercent08,TaxPercent09,TaxPercent10,TaxPercent11,TaxPercent12,TaxPercent13,TaxPercent14,TaxPercent15,TaxPercent16,TaxPercent17,TaxPercent18,TaxPercent19,TaxPercent20, " _
                & "TaxPercent21,TaxPercent22,TaxPercent23,TaxPercent24,TaxPercent25,TaxPercent26,TaxPercent27,TaxPercent28,TaxPercent29,TaxPercent30,TaxPercent31,TaxPercent32,TaxPercent33,TaxPercent34,TaxPercent35,TaxPercent36,TaxPercent37,TaxPercent38,TaxPercent39,TaxPercent40, " _
                & "TaxPercent41,TaxPercent42,TaxPercent43,TaxPercent44,TaxPercent45,TaxPercent46,TaxPercent47,TaxPercent48,TaxPercent49,TaxPercent50,TaxPercent51,TaxPercent52,TaxPercent53,TaxPercent54,TaxPercent55,TaxPercent56,TaxPercent57,TaxPercent58,TaxPercent59,TaxPercent60, " _
                & "TaxPercent61,TaxPercent62,TaxPercent63,TaxPercent64,TaxPercent65,TaxPercent66,TaxPercent67,TaxPercent68,TaxPercent69,TaxPercent70,TaxPercent71,TaxPercent72,TaxPercent73,TaxPercent74,TaxPercent75,TaxPercent76,TaxPercent77,TaxPercent78,TaxPercent79,TaxPercent80, " _
                & "TaxPercent81,TaxPercent82,TaxPercent83,TaxPercent84,TaxPercent85,TaxPercent86,TaxPercent87,TaxPercent88,TaxPercent89,TaxPercent90,TaxPercent91,TaxPercent92,TaxPercent93,TaxPercent94,TaxPercent95,TaxPercent96,TaxPercent97,TaxPercent98,TaxPercent99 from TaxParameters"

            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dt)

            Return dt
        Catch ex As Exception
            Throw ex
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            adp = Nothing
        End Try

    End Function
    ''' <summary>
    '''  This method will fetch tax box and its current enabled status.
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <returns>tax box id and its current enabled status</returns>
    ''' <remarks></remarks>
    Public Function GetTaxBox(ByVal _connectionString As String) As DataSet
        ' The DataSet gets three single-row tables, TaxBoxName, TaxBoxOption and TaxBoxFormula,
        ' each with 32 columns indexed by box number. GetNestedTaxBoxTotal reads the option and
        ' formula columns one box at a time.
        Dim dt As New DataTable
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Dim adp As Pervasive.Data.SqlClient.PsqlDataAdapter = Nothing
        Dim dsTaxBox As New DataSet
        Try

            cmd.Connection = cn

            ' No Open is called in this method; the connection is left to the data adapters that
            ' fill each table.
            cmd.CommandText = "Select TaxBoxDesc01,TaxboxDesc02,TaxBoxDesc03,TaxBoxDesc04,TaxBoxDesc05,TaxBoxDesc06,TaxBoxDesc07,TaxBoxDesc08, " _
            & " TaxBoxDesc09,TaxBoxDesc10,TaxBoxDesc11,TaxBoxdesc12,TaxBoxDesc13,TaxBoxDesc14,TaxBoxDesc15,TaxBoxDesc16, " _
            & " TaxBoxDesc17,TaxBoxDesc18,TaxBoxDesc19,TaxBOxDesc20,TaxBOxDesc21,TaxBOxDesc22,TaxBoxDesc23,TaxBoxDesc24, " _
            & " TaxBoxDesc25,taxBOxDesc26,TaxBoxDesc27,TaxBoxDesc28,TaxBoxDesc29,TaxBoxDesc30,TaxBoxDesc31,TaxBoxDesc32 " _
            & " from TaxDescription "
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dt)
            ' The table names are how callers find each of the three result sets in the DataSet.
            dt.TableName = "TaxBoxName"
            dsTaxBox.Tables.Add(dt)
            dt = New DataTable
            cmd = New Pervasive.Data.SqlClient.PsqlCommand
            cmd.Connection = cn
            ' The option value chooses how a box is evaluated in GetNestedTaxBoxTotal: 1 means a
            ' +/- formula of other boxes, 2 means a percentage of a tax rate, and anything else
            ' gives 0.
            cmd.CommandText = "Select TaxBoxOption01,TaxBoxOption02,TaxBoxOption03,TaxBoxOption04,TaxBoxOption05,TaxBoxOption06,TaxBoxOption07,TaxBoxOption08, " _
            & " TaxBoxOption09,TaxBoxOption10,TaxBoxOption11,TaxBoxOption12,TaxBoxOption13,TaxBoxOption14,TaxBoxOption15,TaxBoxOption16, " _
            & " TaxBoxOption17,TaxBoxOption18,TaxBoxOption19,TaxBoxOption20,TaxBoxOption21,TaxBoxOption22,TaxBoxOption23,TaxBoxOption24, " _
            & " TaxBoxOption25,TaxBoxOption26,TaxBoxOption27,TaxBoxOption28,TaxBoxOption29,TaxBoxOption30,TaxBoxOption31,TaxBoxOption32 " _
            & " from TaxParameters "

            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dt)
            dt.TableName = "TaxBoxOption"
            dsTaxBox.Tables.Add(dt)

            dt = New DataTable
            ' The previous command object is reused with only its text changed; the adapter below
            ' is again built from that text.
            cmd.CommandText = "Select TaxBoxFormula01,TaxBoxFormula02,TaxBoxFormula03,TaxBoxFormula04,TaxBoxFormula05,TaxBoxFormula06,TaxBoxFormula07,TaxBoxFormula08, " _
            & " TaxBoxFormula09,TaxBoxFormula10,TaxBoxFormula11,TaxBoxFormula12,TaxBoxFormula13,TaxBoxFormula14,TaxBoxFormula15,TaxBoxFormula16, " _
            & " TaxBoxFormula17,TaxBoxFormula18,TaxBoxFormula19,TaxBoxFormula20,TaxBoxFormula21,TaxBoxFormula22,TaxBoxFormula23,TaxBoxFormula24, " _
            & " TaxBoxFormula25,TaxBoxFormula26,TaxBoxFormula27,TaxBoxFormula28,TaxBoxFormula29,TaxBoxFormula30,TaxBoxFormula31,TaxBoxFormula32 " _
            & " from TaxParameters "
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dt)
            dt.TableName = "TaxBoxFormula"
            dsTaxBox.Tables.Add(dt)

            Return dsTaxBox
        Catch ex As Exception
            Throw ex
        Finally
            adp = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds an SQL filter for the ledger from the Acctxrep.DAT matrix in the company folder.
    ''' Every cell whose byte value, written as decimal text, equals TaxBoxNumber contributes one
    ''' Etype/TaxType pair, and the pairs are joined with OR. An empty string means no cell matched.
    ''' </summary>
    Public Function ReadBinaryFile_GenerateQuery(ByVal strPathname As String, ByVal TaxBoxNumber As String) As String
        Try
            Dim iCounter As Integer = 0

            '1. Read binary file Acctxrep.dat
            Dim Contents() As Byte = FileToByte(strPathname + "\Acctxrep.DAT")

            '2. Read each byte one by one. Ascii stands for which row, Value represents column
            Dim xStart(,) As Byte
            ' The array is sized 91 by 100, but only indices 1 to 90 and 1 to 99 are filled, so
            ' row 0 and column 0 stay unused.
            xStart = New Byte(90, 99) {}
            Dim ixRow As Integer
            Dim iyValue As Integer
            ' Each row consumes 99 bytes and then skips 2, so row r starts at byte (r - 1) * 101.
            ' The last byte read is at offset 9087, and a file shorter than 9088 bytes throws
            ' IndexOutOfRangeException, which is rethrown.
            For ixRow = 1 To 90
                For iyValue = 1 To 99
                    xStart(ixRow, iyValue) = CType(Contents(iCounter), Byte)
                    iCounter += 1
                Next
                iCounter += 2
            Next
            '3. Put values for the user given TaxBoxNumber declared earlier
            Dim TaxBoxval As String = ""
            TaxBoxval = TaxBoxNumber

            '4. Evaluate prepare query as we find expected tax box value in the matrix.
            Dim CellArray As ArrayList = New ArrayList()
            For i As Integer = 1 To 90
                For j As Integer = 1 To 99
                    ' Convert.ToString on a byte gives its decimal text. So box "12" matches a
                    ' cell holding 12, while "012" would match nothing.
                    If Convert.ToString(xStart(i, j)) = TaxBoxval Then
                        ' Tax Box Value found so add it to the collection with ascii value in the correct major
                        If i Mod 2 = 0 Then
                            ' Rows come in pairs that share one Etype, and the column gives the
                            ' TaxType. For example, row 6, column 7 is stored as "3,7".
                            CellArray.Add(CStr(i / 2) + "," + CStr(j))
                        Else
                            ' An odd row shares the transaction type of the even row after it, so
                            ' row 5 also gives Etype 3.
                            CellArray.Add(CStr((i + 1) / 2) + "," + CStr(j))
                        End If
                    End If
                Next
            Next

            Dim strQuery As String = ""
            If CellArray.Count > 0 Then
                ' A cell of "3,7" adds " (Etype = 3 and TaxType = 7) OR " to the query.
                For iRow As Integer = 0 To CellArray.Count - 1 Step 1
                    ' Generate the query here
                    strQuery &= " (Etype = " + CellArray(iRow).ToString().Split(",")(0) + " and TaxType = " + CellArray(iRow).ToString().Split(",")(1) + ")"
                    strQuery += " OR "
                Next
                If strQuery.Trim() <> "" Then
                    ' This removes the final "OR " and leaves one trailing space. One cell gives "
                    ' (Etype = 3 and TaxType = 7) ".
                    strQuery = strQuery.Remove(strQuery.Length - 3)
                End If
                Return strQuery
            End If
            Return ""
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' The following function is used to convert a file to a byte array.
    Function FileToByte(ByVal FileName As String) As Byte()
        ' Reads the whole file into memory. The length comes from FileInfo before the stream
        ' opens, and the Using block disposes the stream even if the read fails.
        Try
            Dim buff() As Byte = Nothing
            Dim fs As System.IO.FileStream

            Dim info As New System.IO.FileInfo(FileName)

            Dim num As Long = info.Length
            fs = New System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            Using fs
                ' ReadBytes takes an Integer count, so the Long length is narrowed when it is
                ' passed in.
                Dim br As New IO.BinaryReader(fs)

                'reading the whole file into a byte array
                buff = br.ReadBytes(num)
            End Using

            Return buff
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    'This is the function which is used to calculate total amount of Nested Tax Boxes
    ''' <summary>
    '''  This method will calculate vat amount on nested tax boxes with recursive calls
    ''' </summary>
    ''' <param name="_connectionString">connection string for the database</param>
    ''' <param name="strTaxBoxNumber">tax box for which vat amount is excepted</param>
    ''' <param name="strStartdate">Start of period for which VAT amount is to be calculated</param>
    ''' <param name="strEnddate">End of period for which VAT amount is to be calculated</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNestedTaxBoxTotal(ByVal _connectionString As String, ByVal strTaxBoxNumber As String, ByVal strStartdate As String, ByVal strEnddate As String, ByVal strPartnerCompanyPath As String, ByVal bNetValue As Boolean) As Decimal
        ' Evaluates a tax box that has no matrix cells, using its TaxBoxOption and TaxBoxFormula
        ' columns in TaxParameters. Each formula term is fed back into GetVATAmountforTaxBoxes, so
        ' a term that is itself a formula box recurses again.
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Dim iTaxBoxoption As Integer = 0
        Dim retVal As Decimal = 0
        Dim strFormula As String
        Dim arrTaxBoxFormula As String()
        Dim arrTaxBox As String()
        Dim arrFinalStr As Char()
        Dim arrFinalStrP As Char()

        Try
            cmd.Connection = cn

            cn.Open()
            ' Single-digit box numbers are padded to two digits so they match the column names.
            ' For example, "3" selects TaxBoxOption03 and TaxBoxFormula03, while "12" is used
            ' unchanged.
            Dim dictNumber As New Dictionary(Of String, String)
            dictNumber.Add("1", "01")
            dictNumber.Add("2", "02")
            dictNumber.Add("3", "03")
            dictNumber.Add("4", "04")
            dictNumber.Add("5", "05")
            dictNumber.Add("6", "06")
            dictNumber.Add("7", "07")
            dictNumber.Add("8", "08")
            dictNumber.Add("9", "09")

            If (dictNumber.ContainsKey(strTaxBoxNumber)) Then
                strTaxBoxNumber = dictNumber(strTaxBoxNumber)
            End If

            ' Any failure reading the option, such as a column that does not exist, is swallowed.
            ' iTaxBoxoption then stays 0 and the method returns 0 further down.
            Try
                cmd.CommandText = "Select TaxBoxOption" + strTaxBoxNumber + " from TaxParameters"
                cmd.CommandTimeout = 0
                cmd.CommandType = System.Data.CommandType.Text
                cmd.Connection = cn

                iTaxBoxoption = CType(cmd.ExecuteScalar(), Integer)

            Catch ex As Exception

            End Try
            If iTaxBoxoption = 1 Then
                cmd.CommandText = "Select ltrim(rtrim(TaxBoxFormula" + strTaxBoxNumber + ")) from TaxParameters"
                cmd.CommandTimeout = 0
                cmd.CommandType = System.Data.CommandType.Text
                cmd.Connection = cn

                strFormula = CType(cmd.ExecuteScalar(), String)
                ' A blank formula yields 0 without touching the ledger.
                If strFormula.Trim() = "" Then
                    Return 0
                End If

                arrFinalStr = strFormula.ToCharArray()

                ' The formula is first split on "+". Each part is then either a bare box or a
                ' chain with "-". For example, "10+3-2" gives the parts "10" and "3-2".
                arrTaxBoxFormula = strFormula.Split("+")

                For Each strFormulaEach As String In arrTaxBoxFormula
                    Dim arrStr As Char() = strFormulaEach.ToCharArray()
                    ' A term that ends in a null character has it removed. Such a character can
                    ' remain at the end of the stored column value.
                    If arrStr(arrStr.Length() - 1) = vbNullChar Then
                        strFormulaEach = strFormulaEach.ToString().Remove(strFormulaEach.Length() - 1)
                    End If
                    ' Parts longer than two characters are treated as possible subtraction chains,
                    ' while one- or two-character parts are taken as a single box number and added
                    ' directly.
                    If strFormulaEach.Length() > 2 Then
                        arrTaxBox = Convert.ToString(strFormulaEach).Split("-")
                        For iEachBox As Integer = 0 To arrTaxBox.Count() - 1
                            Dim strSeparateFormula As String = arrTaxBox(iEachBox)
                            arrStr = strSeparateFormula.ToCharArray()
                            If arrStr(arrStr.Length() - 1) = vbNullChar Then
                                strSeparateFormula = strSeparateFormula.ToString().Remove(strSeparateFormula.Length() - 1)
                            End If
                            ' In a "-" chain only the first box is added and every later box is
                            ' subtracted. For example, "3-2-1" gives box3 - box2 - box1.
                            If iEachBox = 0 Then
                                retVal += GetVATAmountforTaxBoxes(_connectionString, strSeparateFormula, strStartdate, strEnddate, strPartnerCompanyPath, bNetValue)
                            Else
                                retVal -= GetVATAmountforTaxBoxes(_connectionString, strSeparateFormula, strStartdate, strEnddate, strPartnerCompanyPath, bNetValue)
                            End If
                        Next

                    Else
                        retVal += GetVATAmountforTaxBoxes(_connectionString, strFormulaEach, strStartdate, strEnddate, strPartnerCompanyPath, bNetValue)
                    End If
                Next
            Else
                ' The formula for option 2 has the form "percent%taxtype". For example, "20%5"
                ' gives 20% of the tax rate total for tax type 5.
                If iTaxBoxoption = 2 Then
                    cmd.CommandText = "Select ltrim(rtrim(TaxBoxFormula" + strTaxBoxNumber.ToString() + ")) from TaxParameters"
                    cmd.CommandTimeout = 0
                    cmd.CommandType = System.Data.CommandType.Text
                    cmd.Connection = cn

                    strFormula = CType(cmd.ExecuteScalar(), String)
                    If strFormula.ToString().Trim() = "" Then
                        Return 0
                    End If
                    arrFinalStr = Convert.ToString(strFormula).ToCharArray()
                    ' If the formula has no "%", or the text after it is blank, retVal stays 0.
                    arrTaxBox = Convert.ToString(strFormula).Split("%")
                    If arrTaxBox.Count > 1 Then
                        If arrTaxBox(1).ToString().Trim() <> "" Then
                            arrFinalStrP = arrTaxBox(1).ToCharArray()
                            'Remove the null character at the end
                            If (arrFinalStrP(arrFinalStrP.Length() - 1) = vbNullChar) Then
                                arrTaxBox(1) = arrTaxBox(1).ToString().Remove(arrTaxBox(1).Length() - 1)
                            End If

                            ' The percent part must parse as an integer. Since "/" is floating
                            ' division, 20 / 100 is 0.2, and a rate total of 150 becomes 30.
                            retVal = GetVATAmountforTaxRates(_connectionString, arrTaxBox(1).ToString(), strStartdate, strEnddate, bNetValue) * (Convert.ToInt32(arrTaxBox(0).ToString()) / 100)
                        End If
                    End If
                Else
                    ' Any option other than 1 or 2, including the 0 left by a failed read,
                    ' contributes nothing.
                    Return 0
                End If
            End If
            Return retVal
        Catch ex As Exception
            Throw ex
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cmd = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns a comma-separated list of the tax type numbers whose WithHoldingTax flag has
    ''' character code 1, for example "  3 , 7". An empty string means no tax type is flagged.
    ''' </summary>
    Public Function GetEUTaxTypes(ByVal _connectionString As String) As String
        Dim dt As New DataTable
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Dim adp As Pervasive.Data.SqlClient.PsqlDataAdapter = Nothing
        Dim strTaxString As String = ""
        Try
            cmd.Connection = cn
            ' ascii() turns each one-character flag into its character code, so the loop below
            ' compares numbers. Only the first row of TaXParameters is read.
            cmd.CommandText = "select ascii(WithHoldingTax01),ascii(WithHoldingTax02),ascii(WithHoldingTax03),ascii(WithHoldingTax04),ascii(WithHoldingTax05),ascii(WithHoldingTax06),ascii(WithHoldingTax07),ascii(WithHoldingTax08),ascii(WithHoldingTax09),ascii(WithHoldingTax10)," _
            & "ascii(WithHoldingTax11),ascii(WithHoldingTax12),ascii(WithHoldingTax13),ascii(WithHoldingTax14),ascii(WithHoldingTax15),ascii(WithHoldingTax16),ascii(WithHoldingTax17),ascii(WithHoldingTax18),ascii(WithHoldingTax19),ascii(WithHoldingTax20), " _
            & "ascii(WithHoldingTax21),ascii(WithHoldingTax22),ascii(WithHoldingTax23),ascii(WithHoldingTax24),ascii(WithHoldingTax25),ascii(WithHoldingTax26),ascii(WithHoldingTax27),ascii(WithHoldingTax28),ascii(WithHoldingTax29),ascii(WithHoldingTax30), " _
            & "ascii(WithHoldingTax31),ascii(WithHoldingTax32),ascii(WithHoldingTax33),ascii(WithHoldingTax34),ascii(WithHoldingTax35),ascii(WithHoldingTax36),ascii(WithHoldingTax37),ascii(WithHoldingTax38),ascii(WithHoldingTax39),ascii(WithHoldingTax40), " _
            & "ascii(WithHoldingTax41),ascii(WithHoldingTax42),ascii(WithHoldingTax43),ascii(WithHoldingTax44),ascii(WithHoldingTax45),ascii(WithHoldingTax46),ascii(WithHoldingTax47),ascii(WithHoldingTax48),ascii(WithHoldingTax49),ascii(WithHoldingTax50), " _
            & "ascii(WithHoldingTax51),ascii(WithHoldingTax52),ascii(WithHoldingTax53),ascii(WithHoldingTax54),ascii(WithHoldingTax55),ascii(WithHoldingTax56),ascii(WithHoldingTax57),ascii(WithHoldingTax58),ascii(WithHoldingTax59),ascii(WithHoldingTax60), " _
            & "ascii(WithHoldingTax61),ascii(WithHoldingTax62),ascii(WithHoldingTax63),ascii(WithHoldingTax64),ascii(WithHoldingTax65),ascii(WithHoldingTax66),ascii(WithHoldingTax67),ascii(WithHoldingTax68),ascii(WithHoldingTax69),ascii(WithHoldingTax70), " _
            & "ascii(WithHoldingTax71),ascii(WithHoldingTax72),ascii(WithHoldingTax73),ascii(WithHoldingTax74),ascii(WithHoldingTax75),ascii(WithHoldingTax76),ascii(WithHoldingTax77),ascii(WithHoldingTax78),ascii(WithHoldingTax79),ascii(WithHoldingTax80) " _
            & "from  TaXParameters"
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text
            adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
            adp.Fill(dt)
            dt.TableName = "EU"
            ' Column position plus one is the tax type number. For example, WithHoldingTax03, at
            ' index 2, adds " , 3".
            For iCol As Integer = 0 To dt.Columns.Count - 1
                If dt.Rows(0)(dt.Columns(iCol).Caption) = 1 Then
                    strTaxString &= " , " + CStr(iCol + 1)
                End If
            Next
            If strTaxString.Length > 0 Then
                ' This removes the comma at index 1 of the leading " , ". " , 3 , 7" becomes "  3
                ' , 7", and the leftover spaces do no harm inside an "in (...)" list.
                strTaxString = strTaxString.Remove(1, 1)
            End If
            Return strTaxString
        Catch ex As Exception
            Throw ex
        Finally
            adp = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Lists customer sales for the EC sales report. The flagged tax types from GetEUTaxTypes and
    ''' the period IDs from GetPeriod filter the ledger rows, which are joined to CustomerMaster by
    ''' account number.
    ''' </summary>
    Public Function GetECSalesReport(ByVal _connectionString As String, ByVal strStartdate As String, ByVal strEnddate As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As New Pervasive.Data.SqlClient.PsqlCommand
        Dim cn As New Pervasive.Data.SqlClient.PsqlConnection(_connectionString)
        Dim adp As Pervasive.Data.SqlClient.PsqlDataAdapter = Nothing
        Dim strTaxString As String = ""
        Try
            cmd.Connection = cn
            ' With no flagged tax types the query would have an empty IN list, so an empty
            ' DataTable is returned instead.
            strTaxString = GetEUTaxTypes(_connectionString)
            If (strTaxString.Length > 0) Then
                ' Only debit rows whose Country has a non-zero first character and is not 'GB' are
                ' included. CurrAmt is cast to INTEGER as TotalSale, and iIndicator and
                ' bIsValidEntry start at 0 in every row.
                cmd.CommandText = "Select Ltrim(RTrim(c.CustomerDesc)) as CustomerDesc ,Ltrim(Rtrim(c.CustomerCode)) as CustomerCode, LTrim(Rtrim(C.CountryCode)) as CountryCode , LTrim(Rtrim(c.ExemptRef)) as VatReg , cast(l.CurrAmt as INTEGER)  as TotalSale, 0 as iIndicator, 0 as bIsValidEntry  from CustomerMaster c inner join LedgerTransactions l on c.CustomerCode = l.AccNumber where l.gdc = 'D' and taxtype in (" + strTaxString + ") and pPeriod in (" + GetPeriod(_connectionString, strStartdate, strEnddate) + ") and ascii(l.Country) <> 0 and l.Country <> 'GB'"
                cmd.CommandTimeout = 0
                cmd.CommandType = System.Data.CommandType.Text
                adp = New Pervasive.Data.SqlClient.PsqlDataAdapter(cmd.CommandText, cn)
                adp.Fill(dt)
                dt.TableName = "EU"
                ' This filter uses the customer's CountryCode, not the transaction's Country. It
                ' affects only views over DefaultView and leaves dt.Rows unchanged.
                dt.DefaultView.RowFilter = "CountryCode <> 'GB'"
                Return dt
            End If
            Return New DataTable
        Catch ex As Exception
            ' A failure whose message contains "No connection" shows a message box and returns
            ' Nothing rather than an empty table. Callers must therefore check for Nothing. Any
            ' other error is rethrown.
            If (ex.Message.Contains("No connection")) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please start Pervasive SQL engine.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
            Throw ex
        Finally
            adp = Nothing
        End Try
    End Function
End Class
