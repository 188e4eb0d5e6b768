' Reads VAT-related figures from an accounting database for a VAT filer: lists of liability GL
' accounts and tax rate codes, a period amount for one account or tax code, and EC sales lines per
' customer transaction. Every query follows the same sequence: build a provider-neutral command
' through DataAccessLayer, attach string parameters with AddParameter, store the caller's
' connection string in the shared _sqlConnectionString, run the command, then turn any non-empty
' DataAccessLayer.ErrorMessage into an exception. GetVATAmount is the single entry point that
' routes an amount request either to the GL-account sum or to the tax-rate breakdown.
Imports System.Data.Common

Public Class clsEvolution

    ''' <summary>
    ''' Returns AccountLink and Master_Sub_Account for 'Current Liability' accounts only, sorted by
    ''' Master_Sub_Account, as the choices for a GL-based VAT figure.
    ''' </summary>
    Public Function GetAllGLAccounts(ByVal _connectionString As String) As DataTable

        Try

            Dim cmdSelect As DbCommand
            Dim tblResults As DataTable = Nothing

            cmdSelect = DataAccessLayer.GetCommand(_sqlProviderName)
            cmdSelect.CommandText = "select Accounts.AccountLink,Accounts.Master_Sub_Account from Accounts " & _
                                    " where Account_Type = 'Current Liability' ORDER BY Master_Sub_Account ASC"
            ' A timeout of 0 lets the command run with no time limit, as in every query here.
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            ' The connection string is placed in shared state rather than passed to the call, so
            ' it must be assigned before GetTable runs.
            _sqlConnectionString = _connectionString
            tblResults = DataAccessLayer.GetTable(cmdSelect, _sqlProviderName)
            ' Failures are reported through ErrorMessage instead of being thrown, so a non-empty
            ' message is converted to an exception here.
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)
            Return tblResults

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' strGLaccount carries an account link when bIsTaxType is 0 and a tax rate code for any other
    ''' value; _bReturnExclusiveValue only affects the tax-rate path.
    ''' </summary>
    Public Function GetVATAmount(ByVal _connectionString As String, strGLaccount As String, strStartdate As String, strEnddate As String, bIsTaxType As Integer, _bReturnExclusiveValue As Boolean) As Decimal
        Try
            If bIsTaxType = 0 Then
                'GL Account
                Return GetVATAmountforGLAccounts(_connectionString, strGLaccount, strStartdate, strEnddate)
            Else
                'TaxRate Code
                Return GetVATAmountforTaxRates(_connectionString, strGLaccount, strStartdate, strEnddate, _bReturnExclusiveValue)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Net movement of one GL account over the period: total debits minus total credits, rounded to
    ''' 2 places, with both date bounds inclusive through BETWEEN. For example, debits of 1200.50
    ''' and credits of 300.25 give 900.25, and an account with no postings gives 0 because ISNULL
    ''' replaces each empty sum.
    ''' </summary>
    Public Function GetVATAmountforGLAccounts(ByVal _connectionString As String, strGLaccount As String, strStartdate As String, strEnddate As String) As Decimal

        Try

            Dim cmdSelect As DbCommand
            Dim decAmount As Decimal

            cmdSelect = DataAccessLayer.GetCommand(_sqlProviderName)
            cmdSelect.CommandText = "select Round(ISNULL(SUM(debit),0) - ISNULL(SUM(credit),0),2) " & _
                                    " from PostGL " & _
                                    " where AccountLink = @GLAccount" & _
                                    " and TxDate Between @StartDate and @EndDate "
            ' All three values are bound as strings, so the database has to convert the account
            ' link and the dates to its column types.
            AddParameter(cmdSelect, "@GLAccount", strGLaccount)
            AddParameter(cmdSelect, "@StartDate", strStartdate)
            AddParameter(cmdSelect, "@EndDate", strEnddate)
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            _sqlConnectionString = _connectionString
            decAmount = DataAccessLayer.ExecuteScalar(cmdSelect, _sqlProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)
            Return decAmount

        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Code and Description are aliased to AccountLink and Master_Sub_Account so this table has the
    ''' same column names as GetAllGLAccounts.
    ''' </summary>
    Public Function GetTaxRates(ByVal _connectionString As String) As DataTable

        Try

            Dim cmdSelect As DbCommand
            Dim tblResults As DataTable = Nothing

            cmdSelect = DataAccessLayer.GetCommand(_sqlProviderName)
            cmdSelect.CommandText = "Select Code as AccountLink, Description as Master_Sub_Account " & _
                                    " from TaxRate"
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            _sqlConnectionString = _connectionString
            tblResults = DataAccessLayer.GetTable(cmdSelect, _sqlProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)
            Return tblResults

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Sums exclusive, tax and inclusive amounts for one tax code over four transaction sources
    ''' combined with UNION ALL: customer (AR), supplier (AP), stock and selected GL journal types.
    ''' Rows with TaxTypeID 0 are left out. The outer query groups by TaxCode, and only the first
    ''' row's ExclAmount or TaxAmount is returned.
    ''' </summary>
    Public Function GetVATAmountforTaxRates(ByVal _connectionString As String, _strTaxType As String, _ScheduleStartdate As String, _ScheduleEndDate As String, _bReturnExclusiveValue As Boolean) As Decimal
        Try

            Dim cmdSelect As DbCommand
            Dim tblResults As DataTable = Nothing

            cmdSelect = DataAccessLayer.GetCommand(_sqlProviderName)
            Dim strSQL As String
            ' The sign conventions differ by source. An AR or AP row with Debit 115 and Tax_Amount
            ' 15 gives Excl -100, Tax -15 and Incl -115, while a credit gives the same values
            ' positive. A stock row with Debit 100, fAdditionalCost 10 and Tax_Amount -14 gives
            ' Excl 90, Tax 14 and Incl 104, and GL rows follow the stock signs without the cost
            ' deduction.
            strSQL = " Select min (PostTbls.TaxCode) as TaxCode, " & _
                     "min (PostTbls.TaxDescription) as TaxDescription, " & _
                     "min (PostTbls.TaxRate) as TaxRate, " & _
                     "sum (PostTbls.ExclAmount) as ExclAmount, " & _
                     "sum (PostTbls.TaxAmount) as TaxAmount, " & _
                     "sum (PostTbls.InclAmount) as InclAmount From (" & _
                     "(SELECT P.TxDate, P.Id, P.TrCodeID, P.TrCode, P.Description as TrDescription, P.TaxTypeId, P.Reference, P.Order_No, " & _
                     "P.Project, P.DTStamp, T.Code as TaxCode, T.Description as TaxDescription, T.TaxRate as TaxRate , " & _
                     "ExclAmount = case when (P.Debit>0) then -(Debit - Tax_Amount) when (P.Credit>0) then (Credit - Tax_Amount) else 0 end, " & _
                     "TaxAmount = case when (P.Debit>0) then -(Tax_Amount) when (P.Credit>0) then Tax_Amount else 0 end, " & _
                     "InclAmount = case when (P.Debit>0) then -(Debit) when (P.Credit>0) then (Credit) else 0 end , " & _
                     "A.Account, A.Name as AccountName " & _
                     "FROM _bvARTransactionsFull P, Client A, TaxRate T WHERE (P.AccountLink = A.DCLink) " & _
                     "AND (P.TaxTypeID = T.idTaxRate) AND (P.TaxTypeID > 0) AND (T.Code in (@TaxType)) " & _
                     "AND (TxDate>=@StartDate) AND (TxDate<=@EndDate) ) " & _
                     "UNION ALL " & _
                     "(SELECT P.TxDate, P.Id, P.TrCodeID, P.TrCode, P.Description as TrDescription, P.TaxTypeId, " & _
                     "P.Reference, P.Order_No, P.Project, P.DTStamp, T.Code as TaxCode, T.Description as TaxDescription, " & _
                     "T.TaxRate as TaxRate , " & _
                     "ExclAmount = case when (P.Debit>0) then -(Debit - Tax_Amount) when (P.Credit>0) then (Credit - Tax_Amount) else 0 end, " & _
                     "TaxAmount = case when (P.Debit>0) then -(Tax_Amount) when (P.Credit>0) then Tax_Amount else 0 end, " & _
                     "InclAmount = case when (P.Debit>0) then -(Debit) when (P.Credit>0) then (Credit) else 0 end , " & _
                     "A.Account, A.Name as AccountName " & _
                     "FROM _bvAPTransactionsFull P, Vendor A, TaxRate T WHERE (P.AccountLink = A.DCLink) " & _
                     "AND (P.TaxTypeID = T.idTaxRate) AND (P.TaxTypeID > 0) AND (T.Code in (@TaxType)) " & _
                     "AND (TxDate>=@StartDate) AND (TxDate<=@EndDate) )" & _
                     "UNION ALL " & _
                     "(SELECT P.TxDate, P.Id, P.TrCodeID, P.TrCode, P.Description as TrDescription, P.TaxTypeId, " & _
                     "P.Reference, P.Order_No, P.Project, P.DTStamp, T.Code as TaxCode, T.Description as TaxDescription, " & _
                     "T.TaxRate as TaxRate , " & _
                     "ExclAmount = case when (P.Debit>0) then (Debit - fAdditionalCost) when (P.Credit>0) then -(Credit - fAdditionalCost) else 0 end, " & _
                     "TaxAmount = case when (P.Debit>0) then abs(Tax_Amount) when (P.Credit>0) then -(abs(Tax_Amount)) else 0 end, " & _
                     "InclAmount = case when (P.Debit>0) then ((Debit - fAdditionalCost) + abs(Tax_Amount)) when (P.Credit>0) then -((Credit - fAdditionalCost) + abs(Tax_Amount)) else 0 end , " & _
                     "P.Account, AccountName = " & _
                     "case when (P.Module = 'AR') then " & _
                     "(select Name from CLIENT where P.DrCrAccount = DCLink) when (P.Module = 'AP') then " & _
                     "(select Name from VENDOR where P.DrCrAccount = DCLink) End  " & _
                     "FROM _bvSTTransactionsFull P, TaxRate T WHERE (P.TaxTypeID = T.idTaxRate) " & _
                     "AND (P.TaxTypeID > 0) AND (T.Code in (@TaxType)) AND (TxDate>=@StartDate) AND (TxDate<=@EndDate) ) " & _
                     "UNION ALL " & _
                     "(SELECT P.TxDate, P.Id, P.TrCodeID, P.TrCode, P.Description as TrDescription, P.TaxTypeId, P.Reference, P.Order_No, " & _
                     "P.Project, P.DTStamp, T.Code as TaxCode, T.Description as TaxDescription, " & _
                     "T.TaxRate as TaxRate , " & _
                     "ExclAmount = case when (P.Debit>0) then (Debit) when (P.Credit>0) then -(Credit) else 0 end," & _
                     "TaxAmount = case when (P.Debit>0) then abs(Tax_Amount) when (P.Credit>0) then -(abs(Tax_Amount)) else 0 end, " & _
                     "InclAmount = case when (P.Debit>0) then ((Debit) + abs(Tax_Amount)) when (P.Credit>0) then -((Credit) + abs(Tax_Amount)) else 0 end , " & _
                     "A.Master_Sub_Account as Account, A.Account as AccountName  " & _
                     "FROM _bvGLTransactionsFull P, Accounts A, TaxRate T WHERE (P.AccountLink = A.AccountLink) " & _
                     "AND (Id in ('Bnk','Oth','JL','CB','AcPrf', 'Inv','OInv','POSI','JCI', " & _
                     "'Crn','POSC','Grv' ,'OGrv','Rts','JCG', 'POS')) AND (P.TaxTypeID = T.idTaxRate) " & _
                     "AND (P.TaxTypeID > 0) AND (T.Code in (@TaxType)) AND (TxDate>=@StartDate) " & _
                     "AND (TxDate<=@EndDate) ) ) " & _
                     "as PostTbls Group By TaxCode Order By TaxCode "

            cmdSelect.CommandText = strSQL
            ' @TaxType is a single parameter inside IN, so it matches exactly one code; a
            ' comma-separated list would be compared as one value.
            AddParameter(cmdSelect, "@TaxType", _strTaxType)
            AddParameter(cmdSelect, "@StartDate", _ScheduleStartdate)
            AddParameter(cmdSelect, "@EndDate", _ScheduleEndDate)
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            _sqlConnectionString = _connectionString
            tblResults = DataAccessLayer.GetTable(cmdSelect, _sqlProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)
            ' Because the query groups by the single matching code, it yields at most one row;
            ' when there is no activity, the result is 0.
            If tblResults.Rows.Count > 0 Then
                If _bReturnExclusiveValue Then
                    Return tblResults.Rows(0)("ExclAmount")
                Else
                    Return tblResults.Rows(0)("TaxAmount")
                End If
            Else
                Return 0.0
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function


    ''' <summary>
    ''' Returns one row per qualifying customer transaction rather than a total per customer. Only
    ''' customers with an EU country id other than GB count, and only the listed transaction codes,
    ''' with both date bounds inclusive.
    ''' </summary>
    Public Function GetECSalesAmount(ByVal _connectionString As String, _ScheduleStartdate As String, _ScheduleEndDate As String) As DataTable
        Try

            Dim cmdSelect As DbCommand
            Dim tblResults As DataTable = Nothing

            cmdSelect = DataAccessLayer.GetCommand(_sqlProviderName)
            Dim strSQL As String
            ' TotalSale casts Debit minus Credit to INTEGER, which drops the fraction: 1234.99
            ' becomes 1234 and -50.75 becomes -50. The constants 2 and 0 add iIndicator and
            ' bIsValidEntry columns with the same value on every row. Although the join is a left
            ' join, the WHERE tests on AR columns drop any transaction without a matching account.
            strSQL = "SELECT AR.Account as CustomerCode  " & _
                    ", AR.Name as CustomerDesc  " & _
                    ", AR.cEUCountryCode as CountryCode  " & _
                    ", AR.cEUCountryName as EUCountryName  " & _
                    ", AR.Tax_Number as VatReg  " & _
                    ", cast((P.Debit - P.Credit) as INTEGER) as TotalSale, " & _
                    "2 as iIndicator, " & _
                    "0 as bIsValidEntry " & _
                    " FROM _bvARTransactionsFull P left join _bvARAccountsFull AR on P.AccountLink = AR.DCLink " & _
                    " WHERE (AR.iEUCountryId > 0) AND (P.TxDate>=@StartDate) AND (P.TxDate<=@EndDate) AND (P.TrCode in ('CN', 'CRN', 'IN', 'INV', 'IS', 'RC', 'ST')) AND (AR.cEUCountryCode NOT IN ('GB')) "

            cmdSelect.CommandText = strSQL
            AddParameter(cmdSelect, "@StartDate", _ScheduleStartdate)
            AddParameter(cmdSelect, "@EndDate", _ScheduleEndDate)
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            _sqlConnectionString = _connectionString
            tblResults = DataAccessLayer.GetTable(cmdSelect, _sqlProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)
            Return tblResults

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds a parameter through the command's own factory so it fits whatever provider created
    ''' the command. A Nothing value is sent as an empty string, never as a database null.
    ''' </summary>
    Private Shared Sub AddParameter(ByVal cmd As DbCommand, ByVal name As String, ByVal value As String)
        Dim prm As DbParameter = cmd.CreateParameter()
        prm.ParameterName = name
        prm.Value = If(value, String.Empty)
        cmd.Parameters.Add(prm)
    End Sub

End Class
