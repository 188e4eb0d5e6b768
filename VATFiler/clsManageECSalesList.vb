' Stores EC sales lines in a local database, lists schedules and companies for the logged-in
' agent, and turns HMRC gateway submission and poll replies into stored status records. Query
' methods build SQL text, run it through DataAccessLayer and return DataTables; non-admin agents
' only see companies linked to them in TrnAgentCompany. Reply handling reads XML files into
' DataSets, shows the outcome, saves it to TrnECSalesSubmitted and logs it in TrnECActionHistory.
' After each database call DataAccessLayer.ErrorMessage is read, and a non-empty message becomes
' an exception. Once a reply carries the status response, every TrnECSales row of that schedule
' gets bIsProcessed = 1, and the schedule drops out of both schedule lists.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports VATFiler.Common
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions
Imports winDebit.AGlobal
Imports System.Xml

''' <summary>
''' Keeps no sales data of its own, only the dispose fields at the end. Every method reads the
''' connection string, provider name and logged-in agent name and ID from shared values declared
''' outside this class, so those must be set before any call.
''' </summary>
Public Class clsManageECSalesList : Implements IDisposable

    ''' <summary>
    ''' Returns the schedules still open for entry, one row per schedule, with a Yes or No in
    ''' cReturnSubmitted telling whether any sales line has been saved for it.
    ''' </summary>
    Public Function GetSchedulesListforEC() As DataTable
        Dim dtSchedules As New DataTable

        Try

            ' An unset or empty connection string ends the call with Nothing before any command is
            ' built, so callers must expect a Nothing table rather than an empty one.
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            Dim StrFilter As String = ""

            ' The LEFT JOIN yields one row per sales line, and DISTINCT folds them back into one
            ' row per schedule because every selected column is the same across a schedule's
            ' lines. Example: schedule 7 with three unprocessed lines gives one row with Yes,
            ' schedule 8 with no lines gives No, and schedule 9 with any line where bIsProcessed =
            ' 1 is left out by the NOT IN test.
            strQuery = "Select distinct PK_ECSheduleID," +
                                "cScheduleTitle," +
                                "FK_CompanyID," +
                                " dStartDate," +
                                "dEndDate,dDueDate,  cOtherDetails," +
                                "  MstCompany.cCompanyName as cCompanyName1,MstCompany.IsLinkToSageCompany, " +
                                " case when TrnECSales.FK_ECScheduleID > 0 then 'Yes' else 'No' end  as cReturnSubmitted " +
                                " from MstECSchedule " +
                                " INNER JOIN MstCompany on MstECSchedule.FK_CompanyID=MstCompany.PK_CompanyID  " +
                                " LEFT JOIN TrnECSales on MstECSchedule.PK_ECSheduleID = TrnECSales.FK_ECScheduleID  " +
                                " where PK_ECSheduleID  not in  (SELECT FK_ECScheduleID FROM TrnECSales where bIsProcessed = 1)"

            ' The agent name is lower-cased before comparing, so "Admin" or "SYSADMIN" also sees
            ' every company. Any other agent gets an extra AND clause limiting FK_CompanyID to the
            ' companies mapped to its numeric agent ID.
            If _logedInAgentName.ToLower <> "admin" And _logedInAgentName.ToLower <> "sysadmin" Then
                StrFilter = " and FK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " + CStr(_logedInAgentID) + ") "
            Else
                StrFilter = ""
            End If
            ' The filter has to be appended before ORDER BY, because SQL does not accept a
            ' condition after the ordering clause.
            strQuery = strQuery + StrFilter + "  order by dStartDate"
            objDbCommand.CommandText = strQuery
            ' A CommandTimeout of 0 tells ADO.NET to wait without limit for the query to finish.
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            dtSchedules = DataAccessLayer.GetTable(objDbCommand, _sqliteProviderName, True)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtSchedules

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the schedule has at least one TrnECSales row, whether or not it has been
    ''' processed, so "submitted" here means that sales lines have been saved.
    ''' </summary>
    Public Function CheckECSubMitted(ByVal intECScheduleID As Integer) As Boolean
        Dim blnSubmitted As Boolean
        Dim dtECSales As New DataTable
        Try


            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return False
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            Dim StrFilter As String = ""

            strQuery = "select Count(*) from TrnEcSales where FK_ECScheduleID = " + CStr(intECScheduleID)

            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            Dim intResult As Object = DataAccessLayer.ExecuteScalar(objDbCommand, _sqliteProviderName)

            ' intResult is typed Object and compared late-bound; Count(*) always returns a number,
            ' so a schedule with no lines gives 0 and therefore False.
            If intResult > 0 Then
                blnSubmitted = True
            Else
                blnSubmitted = False
            End If

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return blnSubmitted

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes every row of dt as a new TrnECSales line of the given schedule and returns True, or
    ''' Nothing when no connection string is set. Each row runs as its own command, so a failure on
    ''' row 5 throws after rows 0 to 4 have already been written.
    ''' </summary>
    Public Function InsertECSales(ByVal intECScheduleID As Integer, ByVal dt As DataTable, Optional ByVal isManualEntry As Boolean = False)

        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim strQuery As String = String.Empty
            ' The Boolean flag is turned into 1 or 0 because it is concatenated into the SQL text
            ' as the bIsManual value.
            Dim intIsManualEntry As Integer = If(isManualEntry, 1, 0)
            Dim strSubRef As String = String.Empty

            ' An empty table skips the loop and still returns True without writing anything.
            For introw As Integer = 0 To dt.Rows.Count - 1
                If isManualEntry Then
                    ' Schedule ID, manual flag and agent ID are written into the SQL text as
                    ' numbers, while the row's own values go through the parameters from
                    ' GetECSalesParameters. New lines always start with bIsProcessed = 0 and a
                    ' local-time timestamp from the SQLite DATETIME function.
                    strQuery = "INSERT INTO TrnECSales (FK_ECScheduleID," +
                                        "bIsManual," +
                                        "cSubRef," +
                                        "cCountryCode," +
                                        "cVatNo," +
                                        "fTotalSales," +
                                        "iIndicator," +
                                        "	bIsProcessed," +
                                        "FK_LastModifiedBy," +
                                        "	LastModifiedDate, cCustomerName, bIsValidEntry )" +
                                        "  VALUES(" + CStr(intECScheduleID) + ", " + CStr(intIsManualEntry) + ", @SubRef , @CountryCode, @VatNo, @TotalSale ,@Indicator, 0," _
                                        + CStr(_logedInAgentID) + " ,  DATETIME('NOW','localtime'), @CustomerName,@IsValidEntry  )"
                    ' Manual lines take the customer description plus the row index as their
                    ' reference, which keeps references apart inside one batch even when
                    ' descriptions repeat. Example: "Acme" in rows 2 and 3 becomes "Acme2" and
                    ' "Acme3".
                    strSubRef = dt.Rows(introw).Item("CustomerDesc").ToString + CStr(introw)
                Else
                    strQuery = "INSERT INTO TrnECSales (FK_ECScheduleID," +
                                        "bIsManual," +
                                        "cSubRef," +
                                        "cCountryCode," +
                                        "cVatNo," +
                                        "fTotalSales," +
                                        "iIndicator," +
                                        "	bIsProcessed," +
                                        "FK_LastModifiedBy," +
                                        "	LastModifiedDate, cCustomerName, bIsValidEntry )" +
                                        "  VALUES(" + CStr(intECScheduleID) + ", " + CStr(intIsManualEntry) + ", @SubRef , @CountryCode, @VatNo, @TotalSale ,@Indicator, 0," _
                                        + CStr(_logedInAgentID) + " ,  DATETIME('NOW','localtime'), @CustomerName,@IsValidEntry )"
                    ' Imported lines keep the customer code as their reference, so two rows with
                    ' the same code share a cSubRef and are summed into one line by
                    ' GetECSalesDetails when their indicator also matches.
                    strSubRef = dt.Rows(introw).Item("CustomerCode").ToString
                End If

                ' A fresh command is made per row and its parameters are rebuilt from that row, so
                ' no value carries over from the previous row.
                Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
                objDbCommand.CommandText = strQuery
                objDbCommand.CommandTimeout = 0
                objDbCommand.CommandType = CommandType.Text
                objDbCommand.Parameters.Clear()
                objDbCommand.Parameters.AddRange(GetECSalesParameters(dt.Rows(introw), strSubRef))
                DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

                If DataAccessLayer.ErrorMessage <> String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If
            Next

            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Saves an edited grid table: rows whose PK_ECSalesID is DBNull are inserted as new lines, and
    ''' all other rows update the stored line with that key. Returns True when every row is written,
    ''' or Nothing when no connection string is set.
    ''' </summary>
    Public Function UpdateECSales(ByVal dt As DataTable, Optional ByVal isManualEntry As Boolean = False)

        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim strQuery As String = String.Empty
            ' This value is never changed here, so rows inserted by this method store bIsManual =
            ' 0 in both branches, whatever isManualEntry says.
            Dim intIsManualEntry As Integer = 0
            Dim strSubRef As String = String.Empty
            For introw As Integer = 0 To dt.Rows.Count - 1
                ' A DBNull key marks a row added in the grid after loading; rows read by
                ' GetSavedECSalesDetails carry their stored key.
                If IsDBNull(dt.Rows(introw).Item("PK_ECSalesID")) Then
                    If isManualEntry Then
                        ' New rows take their schedule from the shared frmECSalesList.EcSchdId,
                        ' not from a parameter, so that value must name the schedule being edited
                        ' before this method runs.
                        strQuery = "INSERT INTO TrnECSales (FK_ECScheduleID," +
                                                "bIsManual," +
                                                "cSubRef," +
                                                "cCountryCode," +
                                                "cVatNo," +
                                                "fTotalSales," +
                                                "iIndicator," +
                                                "	bIsProcessed," +
                                                "FK_LastModifiedBy," +
                                                "	LastModifiedDate, cCustomerName, bIsValidEntry ) " +
                                                    " VALUES(" + CStr(frmECSalesList.EcSchdId) + ", " + CStr(intIsManualEntry) + ", @SubRef , @CountryCode, @VatNo, @TotalSale ,@Indicator, 0," _
                                                        + CStr(_logedInAgentID) + " ,  DATETIME('NOW','localtime'), @CustomerName,@IsValidEntry )"
                        ' Same reference rule as InsertECSales: description plus row index, e.g.
                        ' "Acme" in row 0 becomes "Acme0".
                        strSubRef = dt.Rows(introw).Item("CustomerDesc").ToString + CStr(introw)
                    Else
                        strQuery = "INSERT INTO TrnECSales (FK_ECScheduleID," +
                                                "bIsManual," +
                                                "cSubRef," +
                                                "cCountryCode," +
                                                "cVatNo," +
                                                "fTotalSales," +
                                                "iIndicator," +
                                                "	bIsProcessed," +
                                                "FK_LastModifiedBy," +
                                                "	LastModifiedDate, cCustomerName, bIsValidEntry )" +
                                                    "  VALUES(" + CStr(frmECSalesList.EcSchdId) + ", " + CStr(intIsManualEntry) + ", @SubRef , @CountryCode, @VatNo, @TotalSale ,@Indicator, 0," _
                                                        + CStr(_logedInAgentID) + " ,  DATETIME('NOW','localtime'), @CustomerName,@IsValidEntry)"
                        strSubRef = dt.Rows(introw).Item("CustomerCode").ToString
                    End If

                Else
                    ' The key is read as trimmed text and written into the WHERE clause;
                    ' FK_ECScheduleID, bIsManual, bIsProcessed and cCustomerName are left as
                    ' stored, and only the values bound to the listed placeholders change.
                    strQuery = "UPDATE TrnECSales set cVatNo= @VatNo, iIndicator = @Indicator , cCountryCode = @CountryCode, fTotalSales = @TotalSale, cSubRef = @SubRef  , bIsValidEntry = @IsValidEntry WHERE PK_ECSalesID = " + dt.Rows(introw).Item("PK_ECSalesID").ToString.Trim
                    ' Stored rows keep the cSubRef they were saved with, read back as
                    ' CustomerCode.
                    strSubRef = dt.Rows(introw).Item("CustomerCode").ToString
                End If

                Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
                objDbCommand.CommandText = strQuery
                objDbCommand.CommandTimeout = 0
                objDbCommand.CommandType = CommandType.Text
                objDbCommand.Parameters.Clear()
                objDbCommand.Parameters.AddRange(GetECSalesParameters(dt.Rows(introw), strSubRef))
                DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

                If DataAccessLayer.ErrorMessage <> String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If
            Next

            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds the seven parameters shared by the insert and update statements from one sales row.
    ''' The row must have the columns CountryCode, VatReg, TotalSale, iIndicator, CustomerDesc and
    ''' bIsValidEntry, which are the aliases that GetSavedECSalesDetails returns, so a table loaded
    ''' there can be passed back unchanged.
    ''' </summary>
    Private Function GetECSalesParameters(ByVal drSale As DataRow, ByVal strSubRef As String) As DbParameter()
        ' Seven parameter slots are requested from DataAccessLayer, one for each placeholder used
        ' in the insert statements.
        Dim Params As DbParameter() = DataAccessLayer.GetParameters(7, _sqliteProviderName)

        Params(0).ParameterName = "@SubRef"
        Params(0).Value = strSubRef

        Params(1).ParameterName = "@CountryCode"
        Params(1).Value = drSale.Item("CountryCode").ToString

        Params(2).ParameterName = "@VatNo"
        ' Only the VAT number is trimmed; the other text values are stored exactly as the row
        ' holds them.
        Params(2).Value = drSale.Item("VatReg").ToString.Trim

        Params(3).ParameterName = "@TotalSale"
        ' The sale total is passed as the cell's ToString text, so its decimal separator follows
        ' the current culture.
        Params(3).Value = drSale.Item("TotalSale").ToString

        Params(4).ParameterName = "@Indicator"
        ' The indicator and the valid-entry flag are passed as raw cell values, so a DBNull cell
        ' is bound as a database NULL.
        Params(4).Value = drSale.Item("iIndicator")

        Params(5).ParameterName = "@CustomerName"
        Params(5).Value = drSale.Item("CustomerDesc").ToString

        Params(6).ParameterName = "@IsValidEntry"
        Params(6).Value = drSale.Item("bIsValidEntry")

        Return Params
    End Function

    ''' <summary>
    ''' Returns the schedules that have saved but unprocessed sales lines, together with their
    ''' latest submission data, for choosing what to submit or resubmit.
    ''' </summary>
    Public Function GetECSalesList() As DataTable
        Dim dt As New DataTable

        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            Dim StrFilter As String = String.Empty

            ' bSelectRow is a constant false column. TrnECSalesSubmitted is joined on
            ' FK_ECSalesID, which holds a schedule ID. A schedule with no submission row shows
            ' 'Not Submitted'; one whose submission status is response in any letter case is left
            ' out. XMLColumn reads 'XML' only when a submitted XML is stored. DISTINCT folds the
            ' per-line rows of the inner join into one per schedule and submission.
            strQuery = "Select distinct " +
                                         " cast(0 as bit) as  bSelectRow," +
                                         " PK_ECSheduleID," +
                                        "cScheduleTitle," +
                                        "FK_CompanyID," +
                                        " dStartDate," +
                                        "dEndDate,dDueDate," +
                                        "cOtherDetails as cOtherDetails, " +
                                        " MstCompany.cCompanyName as cCompanyName1 ," +
                                        "MstCompany.IsLinkToSageCompany," +
                                        "TrnECSalesSubmitted.cCorrelationID, TrnECSalesSubmitted.PK_ECSalesSubmittedID as PK_ECSalesSubmittedID , " +
                                        "CASE WHEN TrnECSalesSubmitted.cStatus  is null then 'Not Submitted' else TrnECSalesSubmitted.cStatus end as cStatus," +
                                        "TrnECSalesSubmitted.cSubmitXML as cSubmitXML, CASE WHEN TrnECSalesSubmitted.cSubmitXML is not null " +
                                        "then 'XML' ELSE '' END as XMLColumn" +
                                        " from MstECSchedule " +
                                        " INNER JOIN MstCompany on MstECSchedule.FK_CompanyID=MstCompany.PK_CompanyID " +
                                        " INNER JOIN TrnECSales on MstECSchedule.PK_ECSheduleID = TrnECSales.FK_ECScheduleID " +
                                        " Left OUTER JOIN TrnECSalesSubmitted on TrnECSales.FK_ECScheduleID = TrnECSalesSubmitted.FK_ECSalesID " +
                                        " where TrnECSales.bIsProcessed = 0 " +
                                        " and (TrnECSalesSubmitted.cStatus is null OR lower(TrnECSalesSubmitted.cStatus) <> lower('response')) "

            If _logedInAgentName.ToLower <> "admin" And _logedInAgentName.ToLower <> "sysadmin" Then
                StrFilter = " and FK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " + CStr(_logedInAgentID) + ") "
            Else
                StrFilter = ""
            End If
            strQuery = strQuery + StrFilter + " order by dStartDate"
            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            dt = DataAccessLayer.GetTable(objDbCommand, _sqliteProviderName, True)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dt

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Looks up the correlation ID of a schedule's submission that has not reached the status
    ''' response, or returns an empty string when there is none or no connection string is set.
    ''' </summary>
    Public Function getCorrelationID(ByVal intECSalesID As Integer) As String
        Dim voResult As String = ""
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return ""
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            ' In SQL a NULL cStatus fails the <> test, so submission rows without a status are not
            ' returned either. When several rows match, ExecuteScalar gives the value from the
            ' first row returned.
            strQuery = "select cCorrelationID from TrnECSalesSubmitted where cStatus <> 'response' and FK_ECSalesID =  " + CStr(intECSalesID)
            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            voResult = DataAccessLayer.ExecuteScalar(objDbCommand, _sqliteProviderName)


            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            ' ExecuteScalar yields Nothing when no row matches, which is turned into an empty
            ' string for the caller.
            If voResult Is Nothing Then
                Return ""
            End If
            Return voResult
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Handles the gateway's reply to a submission. It reads the reply file, shows any error, and
    ''' on an acknowledgement polls once for the final result. A poll that ends in response, Error
    ''' or acknowledgement is stored as a new or overwritten TrnECSalesSubmitted row, logged in the
    ''' action history and, unless it is an acknowledgement, followed by a delete request. DtableVAt
    ''' must hold at least one row with FK_ECScheduleID, because that value keys every record
    ''' written. Returns the correlation ID, with ":status" added once a poll has been made.
    ''' </summary>
    Public Function ReadCoRelationID(ByVal filename As String, ByVal strFIlenamePrefix As String, ByVal intPK_ECSalesID As Integer, ByVal DtableVAt As DataTable, _
                                     ByVal intCompanyID As Integer, ByVal intReSubmit As String, ByVal strSubmitedXMLFile As String) As String
        Dim objHmrc As New clsHMRC
        Dim objList As New clsECSaleList

        ' Collects error text from either reply; whether it is empty later decides which text goes
        ' into the history record.
        Dim voResult As New System.Text.StringBuilder
        Dim dsResult As New DataSet
        Dim intErrorTableCount As Integer = 0, intErrorTables As Integer = 0
        Dim strErrorTable As String = "Error"
        Dim strStatus As String = "", strCorrelationID As String = "", strXMLFile As String = "", strCoMessage As String = ""
        Dim strOptions As String = "", strStatusMessage As String = ""
        ' Stays 0 unless a success response is parsed, and is stored as fVATTax either way.
        Dim dblTotalTax As Double
        Try

            ' ReadXml infers one DataTable per repeating element, so an error reply can produce
            ' more than one table named Error.
            dsResult.ReadXml(filename)

            ' Renames the Error tables in order so each can be addressed by name. Example: tables
            ' MessageDetails, Error, Body, Error become MessageDetails, Error0, Body, Error1, and
            ' intErrorTables ends at 2. intErrorTableCount runs in step with the loop index.
            For intRowIndex = 0 To dsResult.Tables.Count - 1
                If dsResult.Tables(intErrorTableCount).TableName = "Error" Then
                    dsResult.Tables(intErrorTableCount).TableName = "Error" & intErrorTables
                    intErrorTables = intErrorTables + 1
                End If
                intErrorTableCount = intErrorTableCount + 1
            Next

            Dim strMsgResponse As String = ""

            ' With any error table present, the first one, Error0, is reported; with none, the
            ' name "Error" matches no table and the success branch reads MessageDetails.
            If intErrorTables > 0 Then strErrorTable = "Error0"
            If dsResult.Tables(strErrorTable) Is Nothing Then
                If Not dsResult.Tables("MessageDetails") Is Nothing Then
                    ' Only the first MessageDetails row is read; its Qualifier decides below
                    ' whether a poll follows.
                    strCorrelationID = dsResult.Tables("MessageDetails").Rows(0).Item("CorrelationID")
                    strCoMessage = strCorrelationID
                    strStatus = dsResult.Tables("MessageDetails").Rows(0).Item("Qualifier")
                End If

            Else

                ' All four columns are read from the first error row without a column check, so a
                ' reply lacking one of them throws and goes to the outer Catch.
                voResult.Append("RaisedBy : " & dsResult.Tables(strErrorTable).Rows(0).Item("RaisedBy"))
                voResult.Append(vbCrLf & "Error Number : " & dsResult.Tables(strErrorTable).Rows(0).Item("Number"))
                voResult.Append(vbCrLf & "Error Type : " & dsResult.Tables(strErrorTable).Rows(0).Item("Type"))
                voResult.Append(vbCrLf & "Error Text : " & dsResult.Tables(strErrorTable).Rows(0).Item("Text"))
                ' Error number 1046 gets an extra hint about the login credentials and the VAT
                ' registration number appended to the shown text.
                If dsResult.Tables(strErrorTable).Rows(0).Item("Number".Trim) = "1046" Then voResult.Append("Check hmrc login credentials and company vat registration number. ")
                Common.ShowMessage(voResult.ToString, "Error")
            End If
            ' The poll runs only when the first reply was an acknowledgement carrying a
            ' correlation ID; an error or any other qualifier skips all saving and the function
            ' returns the bare correlation ID or an empty string.
            If strCorrelationID.Trim <> String.Empty And strStatus = "acknowledgement" Then

                ' The poll request is built from the file prefix and the correlation ID, and the
                ' value PollECSalesDetials returns is used as the path of the poll reply file.
                Dim strStatusXML As String = objList.GeneratePollXML(strFIlenamePrefix, strCorrelationID)
                strXMLFile = objList.PollECSalesDetials(strStatusXML)
                dsResult = New DataSet()
                dsResult.ReadXml(strXMLFile)
                ' Counters and the table name are reset so the poll reply is renamed from Error0
                ' again, independently of the first reply.
                intErrorTableCount = 0
                intErrorTables = 0
                strErrorTable = "Error"
                For intRow = 0 To dsResult.Tables.Count - 1
                    If dsResult.Tables(intErrorTableCount).TableName = "Error" Then
                        dsResult.Tables(intErrorTableCount).TableName = "Error" & intErrorTables
                        intErrorTables = intErrorTables + 1
                    End If
                    intErrorTableCount = intErrorTableCount + 1
                Next


                ' The poll reply is judged by its second Error table. When the reply holds exactly
                ' one Error table, that table is used.
                If intErrorTables > 0 Then strErrorTable = "Error1"
                If intErrorTables = 1 Then strErrorTable = "Error0"
                ' Text and Location are read only when present, since poll error replies do not
                ' always carry those columns.
                If Not IsNothing(dsResult.Tables(strErrorTable)) Then
                    voResult.Append("RaisedBy : " & dsResult.Tables(strErrorTable).Rows(0).Item("RaisedBy"))
                    voResult.Append(vbCrLf & "Error Number : " & dsResult.Tables(strErrorTable).Rows(0).Item("Number"))
                    voResult.Append(vbCrLf & "Error Type : " & dsResult.Tables(strErrorTable).Rows(0).Item("Type"))
                    If dsResult.Tables(strErrorTable).Columns.Contains("Text") Then
                        voResult.Append(vbCrLf & "Error Text : " & dsResult.Tables(strErrorTable).Rows(0).Item("Text"))
                    End If

                    If dsResult.Tables(strErrorTable).Columns.Contains("Location") AndAlso dsResult.Tables(strErrorTable).Rows(0).Item("Location") IsNot Nothing Then
                        voResult.Append(vbCrLf & "Error Text : " & dsResult.Tables(strErrorTable).Rows(0).Item("Location"))
                    End If
                    ' The status is stored as "Error" here, with a capital E, while CheckStatusNew
                    ' stores "error".
                    strStatusMessage = "Error"
                    Common.ShowMessage(voResult.ToString, "Error")
                Else

                    ' The qualifier is compared exactly after trimming, so "Response" in another
                    ' letter case falls to the acknowledgement branch.
                    If dsResult.Tables("MessageDetails").Rows(0).Item("Qualifier").ToString.Trim = "response" Then

                        Dim x_Doc As New XmlDocument
                        x_Doc.Load(strXMLFile)

                        Dim x_Root As XmlNode = x_Doc.DocumentElement
                        Dim x_suc As XmlNode
                        Dim x_ResponseDetail As XmlNode
                        Dim x_AcceptanceDetail As XmlNode

                        Dim intLine As Integer

                        Dim intSuc As Integer = 0
                        ' Walks the reply by position: inside Body, the first child must be
                        ' suc:SuccessResponse, whose first child holds a detail node with two
                        ' children; the second child is the acceptance detail read below.
                        For Each x_NodeBase As XmlNode In x_Root.ChildNodes
                            If x_NodeBase.Name = "Body" Then
                                x_suc = x_NodeBase.ChildNodes(0)
                                If x_suc.Name = "suc:SuccessResponse" Then
                                    x_suc = x_suc.ChildNodes(0)
                                    x_ResponseDetail = x_suc.ChildNodes(0).ChildNodes(0)
                                    x_AcceptanceDetail = x_suc.ChildNodes(0).ChildNodes(1)
                                    ' Acceptance detail children are read by index: 0 is the
                                    ' declaration reference, 2 the acknowledged line count and 3
                                    ' the total tax. A non-numeric value makes Parse throw, which
                                    ' the outer Catch rethrows.
                                    intLine = Integer.Parse(x_AcceptanceDetail.ChildNodes(2).InnerText)
                                    dblTotalTax = Double.Parse(x_AcceptanceDetail.ChildNodes(3).InnerText)
                                    strMsgResponse = "Total Tax : " + CStr(dblTotalTax)
                                    strMsgResponse = strMsgResponse + vbCrLf + "Declaration Reference Number: " & Integer.Parse(x_AcceptanceDetail.ChildNodes(0).InnerText)
                                    strMsgResponse = strMsgResponse + vbCrLf + "Total Acknowledged Lines: " & CStr(intLine)
                                End If
                                ' The status becomes response once a Body element is found, even
                                ' if its first child is not a success response and no totals were
                                ' read.
                                strStatusMessage = "response"
                            End If
                        Next
                        ' With no totals to show the DevExpress message box is used directly;
                        ' otherwise the totals go through Common.ShowMessage with a Success
                        ' caption.
                        If strMsgResponse.Trim = "" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("EC Sales details Submitted sucessfully." + vbCrLf + strMsgResponse, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Common.ShowMessage("EC Sales details Submitted sucessfully." + vbCrLf + strMsgResponse, "Success")
                        End If

                    Else
                        strStatusMessage = "acknowledgement"
                        If strMsgResponse.Trim = "" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Acknowledgement received from HMRC Gateway." + vbCrLf + strMsgResponse, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Common.ShowMessage("Acknowledgement received from HMRC Gateway." + strMsgResponse, "Acknowledgement")
                        End If

                    End If
                End If

                If Not strCorrelationID.Trim = String.Empty Then

                    ' When the success branch found no Body element, the status stays empty and
                    ' falls back to the first reply's qualifier, which is always acknowledgement
                    ' at this point.
                    If strStatusMessage = "" Then
                        strStatusMessage = strStatus
                    End If

                    ' The "id:status" form is split on the colon by InsertCorrelationID,
                    ' ResubmitCorrelationID and the delete step below. Example: "ABC123" with
                    ' status response becomes "ABC123:response".
                    strCorrelationID = strCorrelationID + ":" + strStatusMessage

                    ' intReSubmit is a String compared late-bound with 0, so "0" inserts a new
                    ' submission row and any other number is used as the PK_ECSalesSubmittedID of
                    ' the row to overwrite.
                    If intReSubmit = 0 Then
                        ' strOptions is still empty here, so the stored cMessage of the submission
                        ' row is empty.
                        InsertCorrelationID(DtableVAt.Rows(0).Item("FK_ECScheduleID"), strCorrelationID, strXMLFile, dblTotalTax, strOptions, strSubmitedXMLFile)
                    Else
                        ResubmitCorrelationID(DtableVAt.Rows(0).Item("FK_ECScheduleID"), strCorrelationID, strXMLFile, dblTotalTax, strOptions, intReSubmit, strSubmitedXMLFile)
                    End If
                End If

            End If

            ' Failures while sending the delete request or writing the history are caught and
            ' ignored, so the correlation ID is still returned to the caller.
            Try
                Dim strMessage As String
                ' Error text takes priority; with no error the success totals, possibly empty, are
                ' logged as the message.
                If voResult.ToString.Trim = "" Then
                    strMessage = strMsgResponse
                Else
                    strMessage = voResult.ToString
                End If
                Try
                    Dim objDeleteRequest As New clsDeleteRequest
                    ' No delete request is sent for an acknowledgement. A correlation ID without a
                    ' colon, such as the empty one after a first-reply error, makes the index 1
                    ' lookup throw, which the empty Catch swallows, so no request is sent.
                    If strCorrelationID.Split(":")(1) <> "acknowledgement" Then
                        objDeleteRequest.DeleteRequest(strFIlenamePrefix, "HMCE-ECSL-ORG-V101", strCorrelationID.Split(":")(0))
                    End If

                Catch ex As Exception

                End Try

                ' The history row gets the schedule ID in both its sales and schedule columns, the
                ' bytes of the first reply file rather than the poll reply, and a manual flag of
                ' True.
                InsertECActionHistory(intCompanyID, DtableVAt.Rows(0).Item("FK_ECScheduleID"), ReadFile(filename), DtableVAt.Rows(0).Item("FK_ECScheduleID"), True, strCorrelationID, strMessage, strStatusMessage)

            Catch ex As Exception

            End Try

            ' Examples of the returned value: "" after a first-reply error, "ABC123" when the
            ' first reply was not an acknowledgement, "ABC123:response" after a successful poll.
            Return strCorrelationID

        Catch ex As Exception
            ' A file held open elsewhere is recognised by its message text and shown, not thrown.
            ' The function then ends without reaching a Return and yields Nothing.
            If ex.Message.Contains("used by another process") Then
                ' This branch shows the message and ends without a Return, so the caller receives
                ' Nothing.
                Common.ShowMessage(ex.Message, "Error")
            Else
                Throw ex
            End If
        Finally
            ' Runs whether the method returns, shows a file-in-use message or rethrows.
            objHmrc = Nothing

        End Try
    End Function

    ''' <summary>
    ''' Returns a schedule's sales lines summed per reference and indicator, which is the grouping
    ''' GetTotalSale also uses to count lines.
    ''' </summary>
    Public Function GetECSalesDetails(ByVal intECScheduleID As Integer) As DataTable
        Dim dtECSales As New DataTable
        Try


            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty

            ' GROUP BY cSubRef, iIndicator merges lines sharing both values. Example: two lines
            ' with reference C1, indicator 0 and totals 100 and 50 give one row with
            ' AggregateSales 150. SQLite fills the other selected columns, such as PK_ECSalesID or
            ' cVatNo, from one row of each group.
            strQuery = "Select PK_ECSalesID," +
                                " FK_ECScheduleID," +
                                " bIsManual," +
                                " cSubRef " +
                                " ,cCountryCode ," +
                                " cVatNo ,  " +
                                "SUM(fTotalSales) as AggregateSales," +
                                " iIndicator," +
                                " bIsProcessed," +
                                " FK_LastModifiedBy," +
                                " LastModifiedDate, cCustomerName, bIsValidEntry  from TrnECSales  where FK_ECScheduleID = " + CStr(intECScheduleID) + " GROUP BY cSubRef, iIndicator"
            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            dtECSales = DataAccessLayer.GetTable(objDbCommand, _sqliteProviderName, True)


            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtECSales

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the company login details, VAT number, submitter details and schedule dates for one
    ''' schedule; an unknown schedule ID gives a table with no rows.
    ''' </summary>
    Public Function GetCompanyScheduleDetails(ByVal intECScheduleID As Integer) As DataTable
        Dim dtResult As New DataTable
        Try


            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty


            ' The inner join on the schedule's primary key yields at most one row, since each
            ' schedule belongs to one company.
            strQuery = "SELECT PK_CompanyID," +
                        "cECUserName," +
                        "cECPassword," +
                        "cVATRegNo," +
                        "cCompanyName," +
                        "MstECSchedule.dStartDate," +
                        "MstECSchedule.dEndDate, cSubmitterName, cPostCode, cBranchNo " +
                        " from MstCompany " +
                        " INNER JOIN MstECSchedule on MstCompany.PK_CompanyID = MstECSchedule.FK_CompanyID " +
                        " where MstECSchedule.PK_ECSheduleID = " + CStr(intECScheduleID)

            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            dtResult = DataAccessLayer.GetTable(objDbCommand, _sqliteProviderName, True)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtResult

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of MstCompany, limited for non-admin agents to the companies linked to
    ''' them.
    ''' </summary>
    Public Function GetCompanies() As DataTable
        Dim dt As New DataTable

        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            Dim StrFilter As String = String.Empty

            strQuery = "Select * from MstCompany"

            If _logedInAgentName.ToLower <> "admin" And _logedInAgentName.ToLower <> "sysadmin" Then
                ' Starts with WHERE because the base query has no condition yet, unlike the
                ' schedule queries that append AND.
                StrFilter = " where PK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " + CStr(_logedInAgentID) + ") "
            Else
                StrFilter = ""
            End If
            strQuery = strQuery + StrFilter
            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            dt = DataAccessLayer.GetTable(objDbCommand, _sqliteProviderName, True)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dt

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns a schedule's stored sales lines, one row per line, with columns renamed to the names
    ''' GetECSalesParameters and UpdateECSales read. Returns Nothing when no connection string is
    ''' set.
    ''' </summary>
    Public Function GetSavedECSalesDetails(ByVal intECScheduleID As Integer)
        Dim dt As New DataTable

        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            Dim StrFilter As String = String.Empty

            ' cSubRef comes back as CustomerCode, which is why UpdateECSales reads CustomerCode
            ' for rows that already have a key.
            strQuery = "Select PK_ECSalesID,cCustomerName as CustomerDesc,cSubRef as CustomerCode,cCountryCode as CountryCode, cVatNo as VatReg," +
                "fTotalSales as TotalSale, iIndicator, bIsValidEntry as bIsValidEntry from TrnECSales where FK_ECScheduleID = " + CStr(intECScheduleID)
            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            dt = DataAccessLayer.GetTable(objDbCommand, _sqliteProviderName, True)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dt

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Inserts a submission record for a schedule; intECSalesID receives the schedule ID from its
    ''' callers. strCorrelationID must be in the "id:status" form, and both files must exist because
    ''' their bytes are stored. Returns True, or Nothing without a connection string.
    ''' </summary>
    Public Function InsertCorrelationID(ByVal intECSalesID As Integer, ByVal strCorrelationID As String, ByVal filename As String, ByVal VATTax As Double, ByVal strMessage As String, ByVal strSubmitedXMLFile As String)
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            ' Apostrophes in the message become spaces, e.g. "can't" is stored as "can t".
            strMessage = Regex.Replace(strMessage, "'", " ")

            ' Five slots are filled out of index order below; each is tied to its placeholder by
            ' its ParameterName.
            Dim Params As DbParameter() = DataAccessLayer.GetParameters(5, _sqliteProviderName)

            ' The tax value is written into the SQL text in invariant culture, so 1234.5 always
            ' appears as 1234.5 and never with a comma separator.
            strQuery = "INSERT INTO TrnECSalesSubmitted (FK_ECSalesID,cCorrelationID,cStatus,LastModifiedDate,cVatXML,fVATTax,cMessage,cSubmitXML ) VALUES (" _
                        + CStr(intECSalesID) + " , @CorrelationID,@Status,DATETIME('NOW','localtime') ,@XML, " _
                        + VATTax.ToString(System.Globalization.CultureInfo.InvariantCulture) + ", @Message,@SubmitXML )"

            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            objDbCommand.Parameters.Clear()

            Params(2).ParameterName = "@CorrelationID"
            Params(2).Value = strCorrelationID.Split(":")(0)

            Params(3).ParameterName = "@Status"
            Params(3).Value = strCorrelationID.Split(":")(1)

            Params(4).ParameterName = "@Message"
            Params(4).Value = strMessage

            Params(0).ParameterName = "@XML"
            ' ReadFile throws when the file is missing, and the exception is rethrown by the
            ' Catch, so no row is inserted.
            Params(0).Value = ReadFile(filename)

            Params(1).ParameterName = "@SubmitXML"
            Params(1).Value = ReadFile(strSubmitedXMLFile)

            objDbCommand.Parameters.AddRange(Params)
            DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' A response status closes the schedule, so it no longer appears in
            ' GetSchedulesListforEC or GetECSalesList.
            If strCorrelationID.Split(":")(1).ToLower = "response" Then
                objDbCommand = Nothing
                objDbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
                ' The value passed as intECSalesID is used as FK_ECScheduleID, so every sales line
                ' of that schedule is marked processed.
                strQuery = " UPDATE TrnECSales set bIsProcessed = 1 where FK_ECScheduleID = " + CStr(intECSalesID)

                objDbCommand.CommandText = strQuery
                objDbCommand.CommandTimeout = 0
                objDbCommand.CommandType = CommandType.Text
                DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

                If DataAccessLayer.ErrorMessage <> String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If

            End If
            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Overwrites an existing submission record, chosen by its PK_ECSalesSubmittedID in
    ''' intReSubmit, with a new correlation ID, status, reply and submitted XML. On a response
    ''' status it closes the schedule in the same way as InsertCorrelationID.
    ''' </summary>
    Public Function ResubmitCorrelationID(ByVal intECSaleID As Integer, ByVal strCorrelationID As String, ByVal filename As String, ByVal TotalTax As Double, ByVal strMessage As String, ByVal intReSubmit As Integer, ByVal strSubmitedXMLFile As String)
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            strMessage = Regex.Replace(strMessage, "'", " ")
            Dim Params As DbParameter() = DataAccessLayer.GetParameters(5, _sqliteProviderName)

            ' Schedule ID, total tax and key are written into the SQL text; the tax uses CStr, so
            ' its format follows the current culture.
            strQuery = " UPDATE TrnECSalesSubmitted set  FK_ECSalesID = " + CStr(intECSaleID) + ", cCorrelationID = @CorrelationID , cStatus =  @Status" _
                + ",   LastModifiedDate = DATETIME('NOW','localtime') ,cVatXML = @XML , fVATTax = " + CStr(TotalTax) + ", cMessage = @Message , cSubmitXML =@SubmitXML " _
                    + " where PK_ECSalesSubmittedID = " + CStr(intReSubmit)

            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            objDbCommand.Parameters.Clear()

            Params(2).ParameterName = "@CorrelationID"
            Params(2).Value = strCorrelationID.Split(":")(0)

            Params(3).ParameterName = "@Status"
            Params(3).Value = strCorrelationID.Split(":")(1)

            Params(4).ParameterName = "@Message"
            Params(4).Value = strMessage

            Params(0).ParameterName = "@XML"
            Params(0).Value = ReadFile(filename)

            Params(1).ParameterName = "@SubmitXML"
            Params(1).Value = ReadFile(strSubmitedXMLFile)

            objDbCommand.Parameters.AddRange(Params)
            DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' Only the text after the colon is checked, in lower case, so "ID:Response" also marks
            ' the lines processed.
            If strCorrelationID.Split(":")(1).ToLower = "response" Then
                objDbCommand = Nothing
                objDbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
                strQuery = " UPDATE TrnECSales set bIsProcessed = 1 where FK_ECScheduleID = " + CStr(intECSaleID)

                objDbCommand.CommandText = strQuery
                objDbCommand.CommandTimeout = 0
                objDbCommand.CommandType = CommandType.Text
                DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

                If DataAccessLayer.ErrorMessage <> String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If

            End If
            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Adds one action history row for a schedule, with its sales total, its line count and the
    ''' reply file bytes. The status and message come from the reply handlers. Returns True, or
    ''' Nothing without a connection string.
    ''' </summary>
    Public Function InsertECActionHistory(ByVal intFKCompanyID As Integer, ByVal intFK_ECSalesID As Integer, ByVal SubmittedFileArr As Byte(), ByVal intECScheduleID As Integer, ByVal blnIsManual As Boolean, _
                                           ByVal strCorrelationID As String, ByVal strMessage As String, ByVal strStatus As String)
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim dTotalTax As Decimal, iTotalLines As Integer
            ' GetTotalSale fills both values by reference from the schedule's stored lines before
            ' the row is written.
            GetTotalSale(intECScheduleID, dTotalTax, iTotalLines)

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim Params As DbParameter() = DataAccessLayer.GetParameters(11, _sqliteProviderName)

            Dim strQuery As String = String.Empty
            Dim intIsManual As Integer
            ' The Boolean is stored as 1 or 0 in bIsManual.
            If blnIsManual = True Then intIsManual = 1 Else intIsManual = 0
            strMessage = Regex.Replace(strMessage, "'", " ")

            ' Every value except the timestamp is bound through the eleven parameters below.
            strQuery = "INSERT INTO TrnECActionHistory (FK_AgentID,FK_CompanyID, " _
                        + "FK_ECSalesID,cVatXML,cStatus,FK_ECScheduleID,bIsManual,iTotalTax,iLines,dProcessDate,cCorrelationID,cMessage) VALUES  (@FK_AgentID,@FK_CompanyID,@FK_ECSalesID,@cVatXML,@cStatus,  @FK_ECScheduleID,@bIsManual,@iTotalTax,@iLines, " _
                        + " DATETIME('NOW','localtime'),@cCorrelationID,@cMessage)"

            objDbCommand.CommandText = strQuery

            objDbCommand.Parameters.Clear()

            Params(0).ParameterName = "@FK_AgentID"
            Params(0).Value = _logedInAgentID

            Params(1).ParameterName = "@FK_CompanyID"
            Params(1).Value = intFKCompanyID

            Params(2).ParameterName = "@FK_ECSalesID"
            Params(2).Value = intFK_ECSalesID

            Params(3).ParameterName = "@cVatXML"
            Params(3).Value = SubmittedFileArr

            Params(4).ParameterName = "@FK_ECScheduleID"
            Params(4).Value = intECScheduleID

            Params(5).ParameterName = "@bIsManual"
            Params(5).Value = intIsManual

            Params(6).ParameterName = "@iTotalTax"
            ' The summed sales are rounded to a whole number with banker's rounding, so 2.5
            ' becomes 2 and 3.5 becomes 4.
            Params(6).Value = Convert.ToInt32(dTotalTax)

            Params(7).ParameterName = "@iLines"
            Params(7).Value = iTotalLines

            Params(8).ParameterName = "@cCorrelationID"
            Params(8).Value = strCorrelationID

            Params(9).ParameterName = "@cMessage"
            Params(9).Value = strMessage

            Params(10).ParameterName = "@cStatus"
            Params(10).Value = strStatus

            objDbCommand.Parameters.AddRange(Params)
            ' Timeout, command type and text are set after the parameters are attached; the text
            ' is set again to the same query.
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            objDbCommand.CommandText = strQuery
            DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sums fTotalSales of a schedule into dTotalSale and counts its distinct reference and
    ''' indicator pairs into iTotalLines. Returns True after both queries, or False without touching
    ''' the outputs when no connection string is set.
    ''' </summary>
    Public Function GetTotalSale(ByVal intECScheduleID As Integer, ByRef dTotalSale As Decimal, ByRef iTotalLines As Integer) As Boolean
        Dim dtCount As New DataTable
        Try


            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return False
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty

            strQuery = "select SUM(fTotalSales) from TrnECSales where FK_ECScheduleID = " + CStr(intECScheduleID)
            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            ' The scalar result of SUM is assigned to the Decimal output by implicit conversion.
            dTotalSale = DataAccessLayer.ExecuteScalar(objDbCommand, _sqliteProviderName)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            objDbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            ' The query returns one count per group, so the number of rows returned is the number
            ' of distinct lines. Example: lines (C1,0), (C1,0) and (C2,2) give two rows and
            ' iTotalLines = 2.
            strQuery = "select Count(*) from TrnECSales where FK_ECScheduleID = " + CStr(intECScheduleID) + " GROUP BY cSubRef, iIndicator "

            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            dtCount = DataAccessLayer.GetTable(objDbCommand, _sqliteProviderName, True)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' With no lines, iTotalLines keeps whatever value the caller passed in.
            If Not IsNothing(dtCount) AndAlso dtCount.Rows.Count > 0 Then
                iTotalLines = dtCount.Rows.Count
            End If



            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads a whole file into a byte array for storage in a blob column. A missing file makes
    ''' FileInfo.Length throw, and the exception is passed on to the caller.
    ''' </summary>
    Private Function ReadFile(ByVal sPath As String) As Byte()

        Try

            Dim data As Byte() = Nothing
                'Declare a new file info object
                Dim file_info As New FileInfo(sPath)

                'Find out how long the file is
                Dim file_length As Long = file_info.Length
                'Create a bindaryreader
                Dim br As System.IO.BinaryReader = Nothing
                ' The file is opened read-only, so the method can read a reply file that another
                ' process holds open only for reading.
                Dim fs As New System.IO.FileStream(sPath, FileMode.Open, FileAccess.Read)
                br = New System.IO.BinaryReader(fs)

                ' The length from FileInfo is converted implicitly to the Integer count that
                ' ReadBytes takes.
                data = br.ReadBytes(file_length)
                ' Closing the BinaryReader also closes the FileStream it wraps.
                br.Close()
            Return data

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Polls the gateway again for a stored correlation ID and saves the outcome. A response or an
    ''' error updates the matching TrnECSalesSubmitted row, while an acknowledgement only shows a
    ''' message. Each run logs a history record and, except after an acknowledgement, sends a delete
    ''' request. Returns the correlation ID, with ":response" or ":error" added when saved, or
    ''' Nothing after a file-in-use message.
    ''' </summary>
    Public Function CheckStatusNew(ByVal strCorrelation As String, ByVal intPK_ECScheduleID As Integer, ByVal strFileNamePrefix As String, ByVal intCompanyID As Integer)
        Dim objList As New clsECSaleList
        Dim dblTotalTax As Double
        Try
            Dim dsResult As New DataSet
            Dim intErrorTableCount As Integer = 0, intErrorTables As Integer = 0
            Dim strErrorTable As String = "Error"
            ' For a response this single quote is passed as the message, and UpdateCorrelationID
            ' turns it into one space.
            Dim strQuote As String = "'"
            Dim strMsgResponse As String = ""
            Dim strStatusMessage As String = ""
            Dim voResult As New System.Text.StringBuilder
            Dim strToSaveStatus As String


            ' The poll request is built from the file prefix and the stored correlation ID; the
            ' returned path is read as the reply.
            Dim strStatusXML As String = objList.GeneratePollXML(strFileNamePrefix, strCorrelation)
            Dim strStatusResult As String = objList.PollECSalesDetials(strStatusXML)
            dsResult = New DataSet()
            dsResult.ReadXml(strStatusResult)
            intErrorTableCount = 0
            intErrorTables = 0
            strErrorTable = "Error"
            ' Unlike ReadCoRelationID, the counter is raised before renaming, so the first Error
            ' table becomes Error1, the second Error2, and so on.
            For intRow = 0 To dsResult.Tables.Count - 1
                If dsResult.Tables(intErrorTableCount).TableName = "Error" Then
                    intErrorTables = intErrorTables + 1
                    dsResult.Tables(intErrorTableCount).TableName = "Error" & intErrorTables
                End If
                intErrorTableCount = intErrorTableCount + 1
            Next
            ' Any error table present means Error1, the first one, is reported.
            If intErrorTables > 0 Then strErrorTable = "Error1"
            If Not IsNothing(dsResult.Tables(strErrorTable)) Then
                strStatusMessage = "error"
                voResult.Append("RaisedBy : " & dsResult.Tables(strErrorTable).Rows(0).Item("RaisedBy"))
                voResult.Append(vbCrLf & "Error Number : " & dsResult.Tables(strErrorTable).Rows(0).Item("Number"))
                voResult.Append(vbCrLf & "Error Type : " & dsResult.Tables(strErrorTable).Rows(0).Item("Type"))
                voResult.Append(vbCrLf & "Error Text : " & dsResult.Tables(strErrorTable).Rows(0).Item("Text"))


                ' Per-line errors are read by table position: the table after EuropeanSaleResponse
                ' gives the country code and customer VAT number, and the table two after it gives
                ' the error text, matched row by row.
                Dim voError As New System.Text.StringBuilder
                For intRowIndex = 0 To dsResult.Tables.Count - 1
                    Dim strError As String

                    If dsResult.Tables(intRowIndex).TableName = "EuropeanSaleResponse" Then
                        ' The loop runs over the rows of the error table, so the line table must
                        ' have at least as many rows or the lookup throws.
                        For intErrIdC = 0 To dsResult.Tables(intRowIndex + 2).Rows.Count - 1
                            strError = "Error : for country " & dsResult.Tables(intRowIndex + 1).Rows(intErrIdC).Item("CountryCode") & " , VAT No. " & dsResult.Tables(intRowIndex + 1).Rows(intErrIdC).Item("CustomerVATRegistrationNumber")
                            strError = strError + vbCrLf & dsResult.Tables(intRowIndex + 2).Rows(intErrIdC).Item("Error")
                            voError.Append(vbCrLf & strError)
                        Next
                    End If
                Next

                ' When per-line errors were found, they replace the general error text, both in
                ' the message shown and in the message stored below.
                If voError.Length <> 0 Then
                    voResult = voError
                End If

                Common.ShowMessage(voResult.ToString, "Error")
            Else
                If Not IsNothing(dsResult.Tables("Error0")) Then
                    strStatusMessage = "error"
                    voResult.Append("RaisedBy : " & dsResult.Tables(strErrorTable).Rows(0).Item("RaisedBy"))
                    If dsResult.Tables(strErrorTable).Columns.Contains("Number") Then
                        voResult.Append(vbCrLf & "Error Number : " & dsResult.Tables(strErrorTable).Rows(0).Item("Number"))
                    End If
                    If dsResult.Tables(strErrorTable).Columns.Contains("Type") Then
                        voResult.Append(vbCrLf & "Error Type : " & dsResult.Tables(strErrorTable).Rows(0).Item("Type"))
                    End If
                    If dsResult.Tables(strErrorTable).Columns.Contains("Text") Then
                        voResult.Append(vbCrLf & "Error Text : " & dsResult.Tables(strErrorTable).Rows(0).Item("Text"))
                    End If
                    If dsResult.Tables(strErrorTable).Columns.Contains("Location") Then
                        voResult.Append(vbCrLf & "Error Text : " & dsResult.Tables(strErrorTable).Rows(0).Item("Location"))
                    End If

                    Common.ShowMessage(voResult.ToString, "Error")
                Else

                    ' Same exact-match test as in ReadCoRelationID: only a trimmed "response"
                    ' counts as success.
                    If dsResult.Tables("MessageDetails").Rows(0).Item("Qualifier").ToString.Trim = "response" Then

                        Dim x_Doc As New XmlDocument
                        x_Doc.Load(strStatusResult)

                        Dim x_Root As XmlNode = x_Doc.DocumentElement
                        Dim x_suc As XmlNode
                        Dim x_ResponseDetail As XmlNode
                        Dim x_AcceptanceDetail As XmlNode

                        Dim intLine As Integer

                        Dim intSuc As Integer = 0
                        For Each x_NodeBase As XmlNode In x_Root.ChildNodes
                            If x_NodeBase.Name = "Body" Then
                                x_suc = x_NodeBase.ChildNodes(0)
                                If x_suc.Name = "suc:SuccessResponse" Then
                                    x_suc = x_suc.ChildNodes(0)
                                    x_ResponseDetail = x_suc.ChildNodes(0).ChildNodes(0)
                                    x_AcceptanceDetail = x_suc.ChildNodes(0).ChildNodes(1)
                                    intLine = Integer.Parse(x_AcceptanceDetail.ChildNodes(2).InnerText)
                                    dblTotalTax = Double.Parse(x_AcceptanceDetail.ChildNodes(3).InnerText)
                                    strMsgResponse = "Total Tax : " + CStr(dblTotalTax)
                                    strMsgResponse = strMsgResponse + vbCrLf + "Declaration Reference Number: " & Integer.Parse(x_AcceptanceDetail.ChildNodes(0).InnerText)
                                    strMsgResponse = strMsgResponse + vbCrLf + "Total Acknowledged Lines: " & CStr(intLine)
                                End If
                                strStatusMessage = "response"
                            End If
                        Next
                        If strMsgResponse.Trim = "" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("EC Sales details Submitted sucessfully." + vbCrLf + strMsgResponse, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Common.ShowMessage("EC Sales details Submitted sucessfully." + vbCrLf + strMsgResponse, "Success")
                        End If

                    Else
                        ' An acknowledgement is shown but not saved, since the save step below
                        ' handles only response and error.
                        strStatusMessage = "acknowledgement"
                        If strMsgResponse.Trim = "" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Acknowledgement received from HMRC Gateway." + vbCrLf + strMsgResponse, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Common.ShowMessage("Acknowledgement received from HMRC Gateway." + vbCrLf + strMsgResponse, "Acknowledgement")
                        End If

                    End If
                End If
            End If

            ' The correlation ID gets the status suffix only when it is saved; after an
            ' acknowledgement it stays bare and the delete step below skips the request.
            If Not strCorrelation.Trim = String.Empty Then
                If strStatusMessage.Trim = "response" Then
                    strCorrelation = strCorrelation + ":" + strStatusMessage
                    ' A success stores the poll reply and the parsed total tax, with a quote as
                    ' the message that is stored as a single space.
                    UpdateCorrelationID(intPK_ECScheduleID, strCorrelation, strStatusResult, dblTotalTax, strQuote)
                ElseIf strStatusMessage.Trim = "error" Then
                    strCorrelation = strCorrelation + ":" + strStatusMessage

                    ' An error stores the poll reply and the collected error text as the message,
                    ' with the total tax left at 0.
                    UpdateCorrelationID(intPK_ECScheduleID, strCorrelation, strStatusResult, dblTotalTax, voResult.ToString)
                End If
            End If
            Try

                ' For an error the full error text goes into the history message; otherwise the
                ' status word is logged as the message.
                If strStatusMessage.Trim = "error" Then
                    strToSaveStatus = voResult.ToString
                Else
                    strToSaveStatus = strStatusMessage
                End If
                Try

                    Dim objDeleteRequest As New clsDeleteRequest
                    ' A bare correlation ID has no second part, so this lookup throws into the
                    ' empty Catch and no delete request is sent.
                    If strCorrelation.Split(":")(1) <> "acknowledgement" Then
                        objDeleteRequest.DeleteRequest(strFileNamePrefix, "HMCE-ECSL-ORG-V101", strCorrelation.Split(":")(0))
                    End If

                Catch ex As Exception

                End Try


                ' The history record stores the poll reply bytes, with the schedule ID in both its
                ' sales and schedule columns.
                InsertECActionHistory(intCompanyID, intPK_ECScheduleID, ReadFile(strStatusResult), intPK_ECScheduleID, True, strCorrelation, strToSaveStatus, strStatusMessage)
            Catch ex As Exception

            End Try


            Return strCorrelation

        Catch ex As Exception
            If ex.Message.Contains("used by another process") Then
                Common.ShowMessage(ex.Message, "Error")
            Else
                Throw ex
            End If
        Finally
            objList = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Updates the status, reply bytes, tax and message of the submission row matching both the
    ''' schedule ID and the correlation ID, then closes the schedule on a response. A pair with no
    ''' matching row updates nothing and raises no error.
    ''' </summary>
    Public Function UpdateCorrelationID(ByVal intECScheduleID As Integer, ByVal strCorrelationID As String, ByVal filename As String, ByVal TotalTax As Double, ByVal strMessage As String)
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim objDbCommand As DbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
            Dim strQuery As String = String.Empty
            ' Four single parameters are requested and added one at a time; each is bound by its
            ' name.
            Dim Params As DbParameter = DataAccessLayer.GetParameter(_sqliteProviderName)
            Dim prmStatus As DbParameter = DataAccessLayer.GetParameter(_sqliteProviderName)
            Dim prmMessage As DbParameter = DataAccessLayer.GetParameter(_sqliteProviderName)
            Dim prmCorrelationID As DbParameter = DataAccessLayer.GetParameter(_sqliteProviderName)

            strMessage.Replace("'", " ")
            strMessage = Regex.Replace(strMessage, "'", " ")
            ' The total tax is written into the SQL text with CStr, so its format follows the
            ' current culture; the correlation ID and status come from the parts before and after
            ' the colon.
            strQuery = "UPDATE TrnECSalesSubmitted SET cStatus = @Status , LastModifiedDate= DATETIME('NOW','localtime')" +
                        " ,cVatXML = @XML , fVATTax = " + CStr(TotalTax) + ",cMessage = @Message  where FK_ECSalesID = " + CStr(intECScheduleID) +
                            " AND cCorrelationID = @CorrelationID "

            objDbCommand.CommandText = strQuery
            objDbCommand.CommandTimeout = 0
            objDbCommand.CommandType = CommandType.Text
            objDbCommand.Parameters.Clear()

            prmStatus.ParameterName = "@Status"
            prmStatus.Value = strCorrelationID.Split(":")(1)
            objDbCommand.Parameters.Add(prmStatus)

            prmMessage.ParameterName = "@Message"
            prmMessage.Value = strMessage
            objDbCommand.Parameters.Add(prmMessage)

            prmCorrelationID.ParameterName = "@CorrelationID"
            prmCorrelationID.Value = strCorrelationID.Split(":")(0)
            objDbCommand.Parameters.Add(prmCorrelationID)

            Params.ParameterName = "@XML"
            Params.Value = ReadFile(filename)
            objDbCommand.Parameters.Add(Params)
            DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' On response every sales line of the schedule is marked processed, so it leaves both
            ' schedule lists.
            If strCorrelationID.Split(":")(1).ToLower = "response" Then
                objDbCommand = Nothing
                objDbCommand = DataAccessLayer.GetCommand(_sqliteProviderName)
                strQuery = " UPDATE TrnECSales set bIsProcessed = 1 where FK_ECScheduleID = " + CStr(intECScheduleID)

                objDbCommand.CommandText = strQuery
                objDbCommand.CommandTimeout = 0
                objDbCommand.CommandType = CommandType.Text
                DataAccessLayer.ExecuteNonQuery(objDbCommand, _sqliteProviderName)

                If DataAccessLayer.ErrorMessage <> String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If
            End If

            Return True

        Catch ex As Exception
            Throw ex
        End Try

    End Function

#Region "Unmanaged Resources Dispose"

    'Dispose and Garbage collection
    Private handle As IntPtr

    ''' <summary>
    ''' Creates the object with nothing to set up; the component field below is created by its
    ''' initializer.
    ''' </summary>
    Public Sub New()
        ' Code that initializes the object

    End Sub
    ''' <summary>
    ''' The only managed resource released by Dispose(True).
    ''' </summary>
    Private component As System.ComponentModel.Component = New System.ComponentModel.Component()


    ' Track whether Dispose has been called.
    Private disposed As Boolean = False


    ''' <summary>
    ''' Declares the Kernel32 CloseHandle function through platform invoke; the empty body is never
    ''' run.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("Kernel32")> _
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean

    End Function

    ' Implement IDisposable.
    ' Do not make this method virtual.
    ' A derived class should not be able to override this method.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Releases managed and unmanaged resources in one pass, after which the finalizer is no
        ' longer needed.
        Dispose(True)
        ' This object will be cleaned up by the Dispose method.
        ' Therefore, you should call GC.SupressFinalize to
        ' take this object off the finalization queue 
        ' and prevent finalization code for this object
        ' from executing a second time.
        GC.SuppressFinalize(Me)
    End Sub

    ' Dispose(ByVal disposing As Boolean) executes in two distinct scenarios.
    ' If disposing equals true, the method has been called directly
    ' or indirectly by a user's code. Managed and unmanaged resources
    ' can be disposed.
    ' If disposing equals false, the method has been called by the 
    ' runtime from inside the finalizer and you should not reference 
    ' other objects. Only unmanaged resources can be disposed.
    Private Overloads Sub Dispose(ByVal disposing As Boolean)

        ' Check to see if Dispose has already been called.
        If Not Me.disposed Then
            ' If disposing equals true, dispose all managed 
            ' and unmanaged resources.
            If disposing Then
                ' Dispose managed resources.
                component.Dispose()
            End If


            ' Release unmanaged resources. If disposing is false, 
            ' only the following code is executed.
            CloseHandle(handle)
            ' Clearing the handle keeps a second cleanup from passing the old value to
            ' CloseHandle.
            handle = IntPtr.Zero

            ' Note that this is not thread safe.
            ' Another thread could start disposing the object
            ' after the managed resources are disposed,
            ' but before the disposed flag is set to true.
            ' If thread safety is necessary, it must be
            ' implemented by the client.

        End If
        ' Setting the flag makes every later call, from Dispose or the finalizer, skip all
        ' cleanup.
        Me.disposed = True
    End Sub

    ' This finalizer will run only if the Dispose method 
    ' does not get called.
    ' It gives your base class the opportunity to finalize.
    ' Do not provide finalizers in types derived from this class.

    Protected Overrides Sub Finalize()
        ' Do not re-create Dispose clean-up code here.
        ' Calling Dispose(false) is optimal in terms of
        ' readability and maintainability.
        Dispose(False)
        ' The base finalizer runs after this class's unmanaged cleanup.
        MyBase.Finalize()
    End Sub
#End Region

End Class
