' Keeps the local records for VAT returns sent to the HMRC gateway, and handles the gateway's
' replies, through winDebit.DataAccessLayer using the connection string, provider name and
' logged-in agent held in Common. The read methods feed the filing screens: companies, pending
' returns, return details, schedule credentials and action history. ReadCoRelationID reads the
' gateway's first reply file and, on an acknowledgement, polls once through clsHMRC; it then
' stores the outcome with InsertCorrelationID for a new submission or ResubmitCorrelationID for a
' repeat. CheckStatusNew polls later for a stored ID and writes the result with
' UpdateCorrelationID. The reply-handling methods pass correlation values as "id:status" strings,
' which the writers split on the colon, and both add a TrnActionHistory row after the write.
Imports System.Data.Common
Imports System.IO
Imports winDebit
Imports winDebit.DataAccessLayer
Imports DevExpress.XtraEditors

''' <summary>
''' The only fields are the disposal fields below; each data method builds its own command and keeps
''' nothing between calls.
''' </summary>
Public Class clsFileHMRCVAT
    Implements IDisposable

#Region " IDisposable Support "

    ' Flag to detect redundant calls.
    Private disposed As Boolean = False

    ' Instantiate a class that inherits from Component. This
    ' is used to test whether the object has been marked for
    ' garbage collection.
    Private component As New System.ComponentModel.Component

    ' Use interop to call the method necessary
    ' to clean up the unmanaged resource.
    <System.Runtime.InteropServices.DllImport("Kernel32")>
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As [Boolean]
    End Function

    ' Pointer to an external unmanaged resource, in
    ' this case, a file handle.
    Private handle As IntPtr

    ' Implement IDisposable.
    ''' <summary>
    ''' PROCEDURE   :   Dispose
    ''' DESCRIPTION :   Perform tasks associated with freeing,
    '''                 releasing, or resetting unmanaged resources.
    '''                 This method is not virtual by default.
    '''                 We do not want derived classes to override this method.
    ''' PARAMETERS  :   none
    ''' RETURNS     :   void
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose(True) releases the managed component as well as the handle, and SuppressFinalize
        ' stops the finalizer from running the same release a second time.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub 'Dispose

    ' Dispose(bool disposing) executes in two distinct scenarios.
    ' If disposing equals true, the method has been called directly
    ' or indirectly by a user's code. Managed and unmanaged resources
    ' can be disposed.
    ' If disposing equals false, the method has been called by the
    ' runtime from inside the finalizer and you should not reference
    ' other objects. Only unmanaged resources can be disposed.
    ''' <summary>
    ''' PROCEDURE   :   Dispose
    ''' DESCRIPTION :   Cleans up all resources associated with the object
    ''' PARAMETERS  :   disposing - boolean flag
    ''' RETURNS     :   void
    ''' </summary>
    Private Sub Dispose(ByVal disposing As Boolean)
        ' Check to see if Dispose has already been called.
        If Not (Me.disposed) Then
            'If disposing equals true, dispose all managed
            'and unmanaged resources.
            If (disposing) Then
                ' Dispose managed resources.
                component.Dispose()
            End If

            ' Release unmanaged resources. If disposing is false,
            ' only the following code is executed.
            CloseHandle(handle)
            handle = IntPtr.Zero

            ' Note that this is not thread safe.
            ' Another thread could start disposing the object
            ' after the managed resources are disposed,
            ' but before the disposed flag is set to true.
            ' If thread safety is necessary, it must be
            ' implemented by the client.
        End If
        ' Because the flag is set after the release steps, any later call from Dispose or from the
        ' finalizer skips both of them.
        Me.disposed = True
    End Sub 'Dispose


    ''' <summary>
    ''' This runs only when Dispose was never called, because Dispose suppresses finalization; it
    ''' passes False so that no managed object is touched.
    ''' </summary>
    Protected Overrides Sub Finalize()
        ' Do not re-create Dispose clean-up code here.
        ' Calling Dispose(false) is optimal for readability and maintainability.
        Dispose(False)
        MyBase.Finalize()
    End Sub

#End Region

    ''' <summary>
    ''' PROCEDURE   :   GetCompanies
    ''' DESCRIPTION :   Gets all Companies
    ''' PARAMETERS  :   void
    ''' RETURNS     :   Datatable
    ''' </summary>
    Public Function GetCompanies() As DataTable
        ' Each query method below follows the same pattern: return Nothing without a connection
        ' string, build SQL text, run it, then turn any message the data layer reports into an
        ' exception.
        Dim dtResult As New DataTable
        Try
            ' An unset connection string gives Nothing rather than an empty table, so callers must
            ' test for Nothing before binding the result.
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty
            Dim strwhere As String = String.Empty
            listName = "Select * from MstCompany"
            ' Agents named admin or sysadmin, in any letter case, see every company. For example,
            ' "SysAdmin" lowers to "sysadmin", so no filter is added. Any other agent sees only
            ' the companies linked to their ID in TrnAgentCompany.
            If Not Common._logedInAgentName.ToLower = "admin" And Not Common._logedInAgentName.ToLower = "sysadmin" Then
                strwhere = " where PK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & Common._logedInAgentID & ") "
            Else
                strwhere = ""
            End If

            ' When the agent is an administrator, strwhere is empty and the query stays a plain
            ' select of MstCompany.
            listName &= strwhere
            dbCommand.CommandText = listName
            ' A timeout of 0 lets the query run without a time limit; every command in this class
            ' uses it.
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dtResult = winDebit.DataAccessLayer.GetTable(dbCommand, Common._sqliteProviderName, True)

            ' The data layer reports failure through ErrorMessage, which is read after the call; a
            ' non-empty message becomes an exception for the caller.
            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtResult
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Lists the VAT schedules whose return is still unprocessed and has no accepted submission,
    ''' one row per return and submission pair, for the grid on the filing screen.
    ''' </summary>
    Public Function GetVatReturnsList() As DataTable
        Dim dtResult As New DataTable
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty
            Dim strwhere As String = String.Empty
            ' bSelectRow is a constant 0 column that gives each row a tick-box flag starting
            ' unticked. The LEFT JOIN keeps returns that were never submitted; for these, cStatus
            ' reads "Not Submitted" and XMLColumn stays blank until a submitted request XML is
            ' stored.
            listName = "Select  cast(0 as bit) as  bSelectRow, PK_VatSheduleID,cScheduleTitle,FK_CompanyID, dStartDate,dEndDate,dDueDate,cOtherDetails, " & _
                        " MstCompany.cCompanyName ,MstCompany.IsLinkToSageCompany,TrnVatReturns.PK_VatReturnID,TrnVATSubmitted.cCorrelationID, " & _
                        "TrnVATSubmitted.PK_VatSubmittedID , CASE WHEN TrnVATSubmitted.cStatus  is null then 'Not Submitted' else TrnVATSubmitted.cStatus end as cStatus,TrnVATSubmitted.cSubmitXML, CASE WHEN TrnVATSubmitted.cSubmitXML is not null then 'XML' ELSE '' END as XMLColumn from MstVatSchedule " & _
                                        " INNER JOIN MstCompany on MstVatSchedule.FK_CompanyID=MstCompany.PK_CompanyID " & _
                                        " INNER JOIN TrnVATReturns on MstVatSchedule.PK_VatSheduleID = TrnVATReturns.FK_VatScheduleID " & _
                                        " Left OUTER JOIN TrnVATSubmitted on TrnVATReturns.PK_VatReturnID = TrnVATSubmitted.FK_VatReturnID " & _
                                        " where TrnVATReturns.bIsProcessed = 0  and (TrnVATSubmitted.cStatus is null OR lower(TrnVATSubmitted.cStatus) <> lower('response')) "
            ' The rule on agent names matches GetCompanies.
            If Not Common._logedInAgentName.ToLower = "admin" And Not Common._logedInAgentName.ToLower = "sysadmin" Then
                ' This fragment starts with "and" because the base query already ends in a where
                ' clause. It limits rows to companies linked to the agent.
                strwhere = " and FK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & Common._logedInAgentID & ") "
            Else
                strwhere = ""
            End If

            ' Rows are sorted by period start date, so the earliest pending period comes first.
            listName &= strwhere & " order by dStartDate "
            dbCommand.CommandText = listName
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dtResult = winDebit.DataAccessLayer.GetTable(dbCommand, Common._sqliteProviderName, True)

            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtResult
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns every TrnVATReturns row for one schedule; a schedule with no returns gives an empty
    ''' table rather than Nothing.
    ''' </summary>
    Public Function GetVATDetails(ByVal intVATScheduleID As Integer) As DataTable
        Dim dtResult As New DataTable
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty
            listName = "Select * from TrnVATReturns where FK_VatScheduleID = " + intVATScheduleID.ToString()
            dbCommand.CommandText = listName
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dtResult = winDebit.DataAccessLayer.GetTable(dbCommand, Common._sqliteProviderName, True)

            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtResult
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function


    ''' <summary>
    ''' Handles the gateway's reply to a submission, read from filename, and polls once when that
    ''' reply is an acknowledgement. Row 0 of DtableVAt supplies the return's amounts for the
    ''' history record. strSubmitedXMLFile is the path of the submitted request, which is stored as
    ''' a blob. Returns "id:status" after a poll, the bare ID when no poll was made, or Nothing on a
    ''' file-lock error, which is shown.
    ''' </summary>
    Public Function ReadCoRelationID(ByVal filename As String, ByVal intPK_VatReturnID As Integer, ByVal DtableVAt As DataTable, ByVal intCompanyID As Integer, ByVal strFIlenamePrefix As String, ByVal intReSubmit As String, strSubmitedXMLFile As String) As String
        ' This stays 0 unless the poll reply carries a PaymentNotification. Whatever it holds at
        ' the end is stored as fVATTax.
        Dim dblVATDueOutput As Double
        ' The clsHMRC instance builds the poll request and sends it. It is needed only when the
        ' first reply is an acknowledgement.
        Dim objPollHmrcResponse As clsHMRC = New clsHMRC()
        Try
            Dim strCorrelationID As String = ""
            Dim strMessage As String = ""

            'Format phrase which is going to hold return data
            Dim sb As Text.StringBuilder = New Text.StringBuilder()
            ' ds is loaded twice: once from the reply file and once more from the poll result.
            Dim ds As New DataSet
            Dim response As String = ""
            Dim strQu As String = ""
            Dim strStatus As String = ""
            Dim intChange As Integer = 0
            Dim intCountError As Integer = 0
            Dim strErrorName As String = "Error"
            Dim strNarrative As String = ""
            ' ReadXml builds one table per repeated element of the reply. The loop below then
            ' renames each table called "Error" to Error0, Error1 and so on, in table order.
            ds.ReadXml(filename)

            ' For example, a reply with two error tables ends with tables Error0 and Error1, and
            ' intCountError equals 2.
            For i As Integer = 0 To ds.Tables.Count - 1
                If ds.Tables(i).TableName = "Error" Then
                    ds.Tables(i).TableName = "Error" + intCountError.ToString
                    intCountError = intCountError + 1
                End If
            Next
            Dim strDueText As String = ""
            ' For this first reply, the first error table, Error0, is the one reported. When there
            ' is no error at all, strErrorName stays "Error". No table has that name, so the
            ' lookup below yields Nothing.
            If intCountError > 0 Then
                strErrorName = "Error" & "0"
            End If

            ' With no error, the correlation ID and qualifier come from the first MessageDetails
            ' row. If that table is also missing, both stay empty and no poll follows.
            If ds.Tables(strErrorName) Is Nothing Then
                If Not ds.Tables("MessageDetails") Is Nothing Then
                    strCorrelationID = ds.Tables("MessageDetails").Rows(0)("CorrelationID")
                    strMessage = strCorrelationID
                    strQu = ds.Tables("MessageDetails").Rows(0)("Qualifier")
                End If
            Else
                ' The error branch still takes the correlation ID, but strQu stays empty. The poll
                ' below is therefore skipped, and the bare ID is returned without any
                ' TrnVATSubmitted write.
                strCorrelationID = ds.Tables("MessageDetails").Rows(0)("CorrelationID")
                sb.Append("RaisedBy : " & ds.Tables(strErrorName).Rows(0)("RaisedBy"))
                sb.Append(vbCrLf & "Error Number : " & ds.Tables(strErrorName).Rows(0)("Number"))
                sb.Append(vbCrLf & "Error Type : " & ds.Tables(strErrorName).Rows(0)("Type"))
                sb.Append(vbCrLf & "Error Text : " & ds.Tables(strErrorName).Rows(0)("Text"))
                ' Gateway error number 1046 adds a hint about login credentials and the company
                ' VAT registration number to the message.
                If ds.Tables(strErrorName).Rows(0)("Number".Trim()) = "1046" Then
                    sb.Append("Check hmrc login credentials and company vat registration number. ")
                End If
                Common.ShowMessage(sb.ToString, "Error")

            End If
            ' The poll runs only for an acknowledgement that carries an ID. Storage in
            ' TrnVATSubmitted happens only inside this block, so any other first reply leaves no
            ' submission row.
            If strCorrelationID.Trim <> String.Empty And strQu = "acknowledgement" Then
                '---- Poll gateway with  PollStatus to get CorrelationID
                Dim strPollxml As String = objPollHmrcResponse.GeneratePollXML(strCorrelationID, strFIlenamePrefix)
                ' The string returned by PollVATReturn is treated as a file path. ReadXml loads it
                ' here, and it is later passed as the reply file to be stored as bytes.
                response = objPollHmrcResponse.PollVATReturn(strPollxml)
                ' A new DataSet keeps the first reply's tables out of the poll result. The
                ' counters are reset for the same reason.
                ds = New DataSet
                ds.ReadXml(response)
                intChange = 0
                intCountError = 0
                strErrorName = "Error"
                For i As Integer = 0 To ds.Tables.Count - 1
                    If ds.Tables(i).TableName = "Error" Then
                        ds.Tables(i).TableName = "Error" + intCountError.ToString
                        intCountError = intCountError + 1
                    End If
                Next
                If intCountError > 0 Then
                    ' Unlike the first reply, this one reports Error0 only when there is exactly
                    ' one error table. For example, with two error tables the second one, Error1,
                    ' is used, and with three it is still Error1.
                    strErrorName = "Error" & If(intCountError = 1, "0", "1")
                End If
                If ds.Tables(strErrorName) Is Nothing Then
                    ' A PaymentNotification supplies the net VAT and the narrative that are stored
                    ' with the submission, and the text shown to the user.
                    If Not ds.Tables("PaymentNotification") Is Nothing Then
                        dblVATDueOutput = ds.Tables("PaymentNotification").Rows(0)("NetVAT")
                        strDueText = "Total VAT : " & ds.Tables("PaymentNotification").Rows(0)("NetVAT")
                        strNarrative = ds.Tables("PaymentNotification").Rows(0)("Narrative")
                        strDueText = strDueText & vbCrLf & ds.Tables("PaymentNotification").Rows(0)("Narrative")
                    End If
                    ' An InformationNotification narrative is appended on a new line to both the
                    ' stored narrative and the displayed text.
                    If Not ds.Tables("InformationNotification") Is Nothing Then
                        strNarrative = strNarrative & vbCrLf & ds.Tables("InformationNotification").Rows(0)("Narrative")
                        strDueText = strDueText & vbCrLf & ds.Tables("InformationNotification").Rows(0)("Narrative")
                    End If
                    ' The poll's MessageDetails replaces the correlation ID and supplies the
                    ' status qualifier, for example "response" or "acknowledgement".
                    If Not ds.Tables("MessageDetails") Is Nothing Then
                        strCorrelationID = ds.Tables("MessageDetails").Rows(0)("CorrelationID")
                        strStatus = ds.Tables("MessageDetails").Rows(0)("Qualifier")
                    End If
                    ' Any notification text means the return was accepted. Without such text, a
                    ' message appears only when the qualifier is acknowledgement.
                    If Not strDueText.Trim = String.Empty Then
                        Common.ShowMessage("VAT Accepted by HMRC gateway." & vbCrLf & strDueText, "Success")
                    Else
                        If strStatus = "acknowledgement" Then
                            If strDueText.Trim = "" Then
                                XtraMessageBox.Show("Acknowledgement received from HMRC Gateway." & vbCrLf & strDueText, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                Common.ShowMessage("Acknowledgement received from HMRC Gateway." & vbCrLf & strDueText, "Acknowledgement")
                            End If

                        End If

                    End If
                Else
                    ' An error in the poll reply fixes the status to "error", so the row is still
                    ' stored, with that status.
                    strStatus = "error"
                    sb.Append("RaisedBy : " & ds.Tables(strErrorName).Rows(0)("RaisedBy"))
                    sb.Append(vbCrLf & "Error Number : " & ds.Tables(strErrorName).Rows(0)("Number"))
                    sb.Append(vbCrLf & "Error Type : " & ds.Tables(strErrorName).Rows(0)("Type"))
                    sb.Append(vbCrLf & "Error Text : " & ds.Tables(strErrorName).Rows(0)("Text"))
                    ' The Location column is optional in gateway error tables, hence the check for
                    ' the column before reading it.
                    If ds.Tables(strErrorName).Columns.Contains("Location") AndAlso Not ds.Tables(strErrorName).Rows(0)("Location") Is Nothing Then
                        sb.Append(vbCrLf & "Error Text : " & ds.Tables(strErrorName).Rows(0)("Location"))
                    End If

                    Common.ShowMessage(sb.ToString, "Error")
                End If
                ' If the poll gave no MessageDetails, the status falls back to the first reply's
                ' qualifier. For example, ID "ABC" with a poll that returned only a
                ' PaymentNotification becomes "ABC:acknowledgement".
                If strCorrelationID.Trim <> String.Empty Then
                    If strStatus = "" Then
                        strStatus = strQu
                    End If
                    strCorrelationID = strCorrelationID & ":" & strStatus

                    ' intReSubmit holds a number as text. "0" means a first submission, so a new
                    ' row is inserted. Any other value is the PK_VatSubmittedID of the row to
                    ' overwrite; for example, "12" rewrites row 12. Text that is not a number
                    ' throws from CDbl.
                    If CDbl(intReSubmit) = 0 Then
                        InsertCorrelationID(intPK_VatReturnID, strCorrelationID, response, dblVATDueOutput, strNarrative, strSubmitedXMLFile)
                    Else
                        ResubmitCorrelationID(intPK_VatReturnID, strCorrelationID, response, dblVATDueOutput, strNarrative, intReSubmit, strSubmitedXMLFile)
                    End If

                End If
            End If

            'Remove request file
            Try
                ' The stored request is removed from the gateway only when the value has a status
                ' after the colon and that status is not acknowledgement. For example,
                ' "ABC:response" is deleted, while "ABC:acknowledgement" and a bare "ABC" are
                ' kept. Failures here are ignored, so the history insert still runs.
                Dim objDelete = New clsDeleteRequest
                If strCorrelationID <> "" AndAlso strCorrelationID.Split(":").Length > 1 AndAlso Not strCorrelationID.Split(":")(1) = "acknowledgement" Then
                    objDelete.DeleteRequest(strFIlenamePrefix, "HMRC-VAT-DEC", strCorrelationID.Split(":")(0))
                End If

            Catch
            End Try
            Try
                ' The history row takes its amounts from row 0 of DtableVAt and its XML from the
                ' first reply file. Any failure, such as an empty table or a null amount that
                ' cannot convert, is swallowed so the correlation value is still returned.
                InsertActionHistory(intCompanyID, DtableVAt.Rows(0)("PK_VatReturnID"), ReadFile(filename), DtableVAt.Rows(0)("FK_VatScheduleID"), DtableVAt.Rows(0)("bIsManual"), DtableVAt.Rows(0)("fVATDueOutput"), DtableVAt.Rows(0)("fVATDueEC"), DtableVAt.Rows(0)("fTotalVAT"), _
                                    DtableVAt.Rows(0)("fInputVATReclaimed"), DtableVAt.Rows(0)("fNetVAT"), DtableVAt.Rows(0)("fNetSaleOutput"), DtableVAt.Rows(0)("fNetPurchaseInput"), DtableVAt.Rows(0)("fNetECSupply"), DtableVAt.Rows(0)("fNetECAquisition"), DtableVAt.Rows(0)("fAASBalancePayment"), _
                                    strMessage, strDueText, sb.ToString(), strStatus)
            Catch ex As Exception

            End Try

            ' The value is "id:status" after a poll, the bare ID when there was no poll, or an
            ' empty string when the reply had no MessageDetails.
            Return strCorrelationID
        Catch ex2 As Exception
            ' A file-lock error is shown, not thrown. The function then ends without a Return and
            ' yields Nothing.
            If ex2.Message.Contains("used by another process") Then
                ' The match is on the message text, so only exceptions whose text mentions the
                ' file being used by another process are shown; all others reach the caller.
                Common.ShowMessage(ex2.Message, "Error")
            Else
                Throw ex2
            End If

        Finally
            ' Clearing the reference is the only clean-up; clsHMRC is not disposed here.
            objPollHmrcResponse = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Polls the gateway for a stored correlation ID. A "response" or "error" qualifier updates the
    ''' matching TrnVATSubmitted row; an acknowledgement leaves the row unchanged. The function is
    ''' declared without a return type, so it returns Object: "id:response", "id:error", the bare ID
    ''' otherwise, or Nothing when the connection string is empty or after a file-lock error is shown.
    ''' </summary>
    Public Function CheckStatusNew(ByVal strCorrelation As String, ByVal intPK_VatReturnID As Integer, ByVal strFileNamePrefix As String)
        ' Unlike ReadCoRelationID, this method has no first reply file. It polls at once with the
        ' stored correlation ID.
        Dim objPollHmrcResponse As clsHMRC = New clsHMRC()

        Try
            Dim sb As New Text.StringBuilder
            Dim ds As New DataSet
            Dim intChange As Integer = 0
            Dim intCountError As Integer = 0
            Dim dblNetVAT As Double
            Dim strErrorName As String
            ' strNarrative starts as a single apostrophe. That value survives when no
            ' PaymentNotification arrives, and InformationNotification text is appended after it.
            ' UpdateCorrelationID later turns apostrophes into spaces before storing.
            Dim strNarrative As String = "'"
            Dim dtAction As DataTable
            Dim strtext As String = ""
            Dim strQualifier As String = ""
            Dim strPollxml As String = objPollHmrcResponse.GeneratePollXML(strCorrelation, strFileNamePrefix)
            Dim strResponseXML As String = objPollHmrcResponse.PollVATReturn(strPollxml)
            ds = New DataSet
            ' As in ReadCoRelationID, the poll result is used as a file path, both here and for
            ' the stored XML bytes.
            ds.ReadXml(strResponseXML)
            intChange = 0
            intCountError = 0
            strErrorName = "Error"
            For i As Integer = 0 To ds.Tables.Count - 1
                If ds.Tables(i).TableName = "Error" Then
                    ds.Tables(i).TableName = "Error" + intCountError.ToString
                    intCountError = intCountError + 1
                End If
            Next
            If intCountError > 0 Then
                ' The error table is chosen as in the poll step of ReadCoRelationID: Error0 for a
                ' single error table, otherwise Error1.
                strErrorName = "Error" & If(intCountError = 1, "0", "1")
            End If

            If ds.Tables(strErrorName) Is Nothing Then

                If Not ds.Tables("PaymentNotification") Is Nothing Then
                    dblNetVAT = ds.Tables("PaymentNotification").Rows(0)("NetVAT")
                    strtext = "Total VAT : " & ds.Tables("PaymentNotification").Rows(0)("NetVAT")
                    strNarrative = ds.Tables("PaymentNotification").Rows(0)("Narrative")
                    strtext = strtext & vbCrLf & ds.Tables("PaymentNotification").Rows(0)("Narrative")
                End If
                If Not ds.Tables("InformationNotification") Is Nothing Then
                    strNarrative = strNarrative & vbCrLf & ds.Tables("InformationNotification").Rows(0)("Narrative")
                    strtext = strtext & vbCrLf & ds.Tables("InformationNotification").Rows(0)("Narrative")
                End If
                ' strQualifier has not been read at this point. With no notification text, the
                ' ElseIf branch therefore runs: it loads the qualifier from MessageDetails and
                ' shows the acknowledgement box only when the qualifier is acknowledgement.
                If Not strtext.Trim = String.Empty Then
                    Common.ShowMessage("VAT Accepted by HMRC gateway." & vbCrLf & strtext, "Success")
                Else
                    If strQualifier = "acknowledgement" Then
                        If strtext.Trim = "" Then
                            XtraMessageBox.Show("Acknowledgement received from HMRC Gateway." & vbCrLf & strtext, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Common.ShowMessage("Acknowledgement received from HMRC Gateway." & vbCrLf & strtext, "Success")
                        End If

                    ElseIf strQualifier = "" Then
                        If Not ds.Tables("MessageDetails") Is Nothing Then
                            strCorrelation = ds.Tables("MessageDetails").Rows(0)("CorrelationID")
                            strQualifier = ds.Tables("MessageDetails").Rows(0)("Qualifier")
                            If strQualifier = "acknowledgement" Then
                                If strtext.Trim = "" Then
                                    XtraMessageBox.Show("Acknowledgement received from HMRC Gateway." & vbCrLf & strtext, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    Common.ShowMessage("Acknowledgement received from HMRC Gateway." & vbCrLf & strtext, "Acknowledgement")
                                End If

                            End If
                        End If

                    End If


                End If
                ' The ID and qualifier are read again from MessageDetails, whichever branch ran
                ' above. The stored and returned values then come from the gateway's reply rather
                ' than the caller's.
                If Not ds.Tables("MessageDetails") Is Nothing Then
                    strCorrelation = ds.Tables("MessageDetails").Rows(0)("CorrelationID")
                    strQualifier = ds.Tables("MessageDetails").Rows(0)("Qualifier")
                End If
            Else

                ' In the error branch, the formatted error text in sb becomes the message stored
                ' for the submission.
                strQualifier = "error"
                sb.Append("RaisedBy : " & ds.Tables(strErrorName).Rows(0)("RaisedBy"))
                sb.Append(vbCrLf & "Error Number : " & ds.Tables(strErrorName).Rows(0)("Number"))
                sb.Append(vbCrLf & "Error Type : " & ds.Tables(strErrorName).Rows(0)("Type"))
                sb.Append(vbCrLf & "Error Text : " & ds.Tables(strErrorName).Rows(0)("Text"))
                sb.Append(vbCrLf & "Error Text : " & ds.Tables(strErrorName).Rows(0)("Location"))
                Common.ShowMessage(sb.ToString, "Error")

            End If

            ' This reads as (Trim = Empty) = False, which means the ID is not blank. Only a blank
            ' ID skips the update.
            If strCorrelation.Trim = String.Empty = False Then
                ' A "response" marks the submission complete. iVatSubmitId is zeroed first and set
                ' to the return ID only after the update succeeds, so a failed update leaves it at
                ' 0.
                If strQualifier.Trim() = "response" Then

                    strCorrelation = strCorrelation & ":" & strQualifier
                    frmFileVATReturnsWithHMRCGateway.iVatSubmitId = 0
                    UpdateCorrelationID(intPK_VatReturnID, strCorrelation, strResponseXML, dblNetVAT, strNarrative)
                    frmFileVATReturnsWithHMRCGateway.iVatSubmitId = intPK_VatReturnID
                ElseIf strQualifier.Trim = "error" Then
                    strCorrelation = strCorrelation & ":" & strQualifier
                    UpdateCorrelationID(intPK_VatReturnID, strCorrelation, strResponseXML, dblNetVAT, sb.ToString)
                End If

            End If

            Try
                Dim objDelete = New clsDeleteRequest
                ' The same deletion rule applies as in ReadCoRelationID: only "id:status" values
                ' whose status is not acknowledgement remove the request.
                If strCorrelation <> "" AndAlso strCorrelation.Split(":").Length > 1 AndAlso Not strCorrelation.Split(":")(1) = "acknowledgement" Then
                    objDelete.DeleteRequest(strFileNamePrefix, "HMRC-VAT-DEC", strCorrelation.Split(":")(0))
                End If

            Catch
            End Try

            Try
                ' This check comes after the poll and the update. Without a connection string,
                ' UpdateCorrelationID has already returned Nothing, and this method now returns
                ' Nothing too.
                If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                    Return Nothing
                End If

                Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
                Dim listName As String = String.Empty
                ' The join through the schedule to the company supplies the company ID, which the
                ' caller does not pass but the history row needs.
                listName = "SELECT c.PK_CompanyID, t.* from TrnVatReturns t, MstVatSchedule v, MstCompany c where t.PK_VatReturnID = " & intPK_VatReturnID &
                       " and t.FK_VatScheduleID = v.PK_VatSheduleID and v.FK_CompanyID = c.PK_CompanyID"
                dbCommand.CommandText = listName
                dbCommand.CommandTimeout = 0
                dbCommand.CommandType = CommandType.Text
                dtAction = winDebit.DataAccessLayer.GetTable(dbCommand, Common._sqliteProviderName)

                If Not DataAccessLayer.ErrorMessage = String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If

                ' Here the history row stores the poll reply's bytes and the correlation value
                ' with its suffix. If no return row is found, Rows(0) throws and the exception is
                ' swallowed.
                InsertActionHistory(dtAction.Rows(0)("PK_CompanyID"), dtAction.Rows(0)("PK_VatReturnID"), ReadFile(strResponseXML), dtAction.Rows(0)("FK_VatScheduleID"), dtAction.Rows(0)("bIsManual"), dtAction.Rows(0)("fVATDueOutput"), dtAction.Rows(0)("fVATDueEC"), dtAction.Rows(0)("fTotalVAT"), _
                                dtAction.Rows(0)("fInputVATReclaimed"), dtAction.Rows(0)("fNetVAT"), dtAction.Rows(0)("fNetSaleOutput"), dtAction.Rows(0)("fNetPurchaseInput"), dtAction.Rows(0)("fNetECSupply"), dtAction.Rows(0)("fNetECAquisition"), dtAction.Rows(0)("fAASBalancePayment"), _
                                strCorrelation, strtext, sb.ToString, strQualifier)


            Catch ex As Exception

            End Try

            Return strCorrelation
        Catch ex2 As Exception
            If ex2.Message.Contains("used by another process") Then
                Common.ShowMessage(ex2.Message, "Error")
            Else
                Throw ex2
            End If
        Finally
            objPollHmrcResponse = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the correlation ID of a submission for this return whose status is not 'response',
    ''' or "" when there is none or no connection string. Rows with a null status fail the &lt;&gt;
    ''' test in SQL and are never returned.
    ''' </summary>
    Public Function getCorrelationID(ByVal intVatReturnID As Integer) As String
        Dim strCoRelationID As String = ""
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return ""
            End If
            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty

            ' ExecuteScalar takes the first column of the first row. Without ORDER BY, SQL leaves
            ' undefined which of several matching submissions that is.
            listName = "select cCorrelationID from TrnVATSubmitted where cStatus <> 'response' and FK_VatReturnID =  " + intVatReturnID.ToString

            dbCommand.CommandText = listName
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            strCoRelationID = winDebit.DataAccessLayer.ExecuteScalar(dbCommand, Common._sqliteProviderName)

            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            ' A missing row comes back as Nothing and is turned into "", so callers can test for
            ' an empty string.
            If strCoRelationID Is Nothing Then
                Return ""
            Else
                Return strCoRelationID
            End If

        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as getCorrelationID, but this one excludes submissions whose status is 'error'
    ''' instead of 'response'. Null statuses are excluded here as well.
    ''' </summary>
    Public Function getCorrelationIDwithStatus(ByVal intVatReturnID As Integer) As String
        Dim strCoRelationID As String = ""
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return ""
            End If
            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty

            listName = "select cCorrelationID from TrnVATSubmitted where cStatus <> 'error' and FK_VatReturnID =  " + intVatReturnID.ToString

            dbCommand.CommandText = listName
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            strCoRelationID = winDebit.DataAccessLayer.ExecuteScalar(dbCommand, Common._sqliteProviderName)

            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            If strCoRelationID Is Nothing Then
                Return ""
            Else
                Return strCoRelationID
            End If

        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns, for one schedule, the company's gateway user name, password and VAT registration
    ''' number, together with the period start and end dates.
    ''' </summary>
    Public Function GetCompanyScheduleDetails(ByVal intVATScheduleID As Integer) As DataTable
        Dim dtResult As New DataTable
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty
            listName = "SELECT PK_CompanyID,cHRMCUserName,cHRMCPassword,cVATRegNo,cCompanyName,MstVatSchedule.dStartDate,MstVatSchedule.dEndDate " &
                " from MstCompany " &
                " INNER JOIN MstVatSchedule on MstCompany.PK_CompanyID = MstVatSchedule.FK_CompanyID " &
                " where MstVatSchedule.PK_VatSheduleID = " & intVATScheduleID
            dbCommand.CommandText = listName
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dtResult = winDebit.DataAccessLayer.GetTable(dbCommand, Common._sqliteProviderName, True)


            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtResult
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object: True after the insert, or Nothing when
    ''' there is no connection string. strCorrelationID must be "id:status"; a value without a colon
    ''' makes Split(":")(1) throw.
    ''' </summary>
    Public Function InsertCorrelationID(ByVal intVATReturnID As Integer, ByVal strCorrelationID As String, ByVal filename As String, ByVal VATTax As Double, ByVal strMessage As String, ByVal strSubmitedXMLFile As String)
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty
            ' Apostrophes in the message become spaces before it is bound.
            strMessage = Text.RegularExpressions.Regex.Replace(strMessage, "'", " ")

            ' GetParameters is asked for exactly five parameters, one for each @ name in the
            ' INSERT. Adding a column means raising this count.
            Dim params As DbParameter() = winDebit.DataAccessLayer.GetParameters(5, Common._sqliteProviderName)
            ' The return ID and VAT tax are written into the SQL text; the other values are bound
            ' as parameters.
            listName = "INSERT INTO TrnVATSubmitted (FK_VatReturnID,cCorrelationID,cStatus,LastModifiedDate,cVatXML,fVATTax,cMessage,cSubmitXML ) VALUES (" & _
                        intVATReturnID & " , @CorrelationID,@Status,DATETIME('NOW','localtime') ,@XML, " & VATTax & ", @Message,@SubmitXML )"

            dbCommand.CommandText = listName
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dbCommand.Parameters.Clear()
            params(0).ParameterName = "@XML"
            ' Both the reply file and the submitted request file are stored as byte blobs. If
            ' either file is missing, ReadFile throws and no row is inserted.
            params(0).Value = ReadFile(filename)

            params(1).ParameterName = "@SubmitXML"
            params(1).Value = ReadFile(strSubmitedXMLFile)

            params(2).ParameterName = "@CorrelationID"
            ' The split separates "ABC:response" into the ID "ABC" and the status "response",
            ' which go to separate columns.
            params(2).Value = strCorrelationID.Split(":")(0)

            params(3).ParameterName = "@Status"
            params(3).Value = strCorrelationID.Split(":")(1)

            params(4).ParameterName = "@Message"
            params(4).Value = strMessage

            dbCommand.Parameters.AddRange(params)
            winDebit.DataAccessLayer.ExecuteNonQuery(dbCommand, Common._sqliteProviderName)

            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' A "response" status, in any letter case, sets bIsProcessed to 1, which drops the
            ' return from GetVatReturnsList. It also tells the filing form which return was
            ' completed.
            If strCorrelationID.Split(":")(1).ToLower = "response" Then
                dbCommand = Nothing
                dbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
                listName = " UPDATE TrnVatReturns set bIsProcessed = 1 where PK_VatReturnID = " + intVATReturnID.ToString
                dbCommand.CommandText = listName
                dbCommand.CommandTimeout = 0
                dbCommand.CommandType = CommandType.Text

                winDebit.DataAccessLayer.ExecuteNonQuery(dbCommand, Common._sqliteProviderName)

                If Not DataAccessLayer.ErrorMessage = String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If

                frmFileVATReturnsWithHMRCGateway.iVatSubmitId = intVATReturnID
            End If
            Return True
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the TrnVATSubmitted row whose primary key equals intReSubmit, instead of
    ''' inserting a new row. It returns True, or Nothing when there is no connection string, and
    ''' needs the same "id:status" format as InsertCorrelationID.
    ''' </summary>
    Public Function ResubmitCorrelationID(ByVal intVATReturnID As Integer, ByVal strCorrelationID As String, ByVal filename As String, ByVal VATTax As Double, ByVal strMessage As String, ByVal intReSubmit As Integer, strSubmitedXMLFile As String)
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty

            strMessage = Text.RegularExpressions.Regex.Replace(strMessage, "'", " ")
            Dim params As DbParameter() = winDebit.DataAccessLayer.GetParameters(5, Common._sqliteProviderName)

            ' Every column is rewritten, including the return ID and the stored request XML, so no
            ' earlier value of that submission survives.
            listName = " UPDATE TrnVATSubmitted set " &
                        " FK_VatReturnID = " + intVATReturnID.ToString + ", cCorrelationID = @CorrelationID , cStatus =  @Status, " &
                        "  LastModifiedDate = DATETIME('NOW','localtime') ,cVatXML = @XML , fVATTax = " + CStr(VATTax) + ", cMessage = @Message , cSubmitXML =@SubmitXML  " &
                        "where PK_VatSubmittedID = " + intReSubmit.ToString
            dbCommand.CommandText = listName
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dbCommand.Parameters.Clear()
            params(0).ParameterName = "@XML"
            params(0).Value = ReadFile(filename)


            params(1).ParameterName = "@SubmitXML"
            params(1).Value = ReadFile(strSubmitedXMLFile)

            params(2).ParameterName = "@CorrelationID"
            params(2).Value = strCorrelationID.Split(":")(0)

            params(3).ParameterName = "@Status"
            params(3).Value = strCorrelationID.Split(":")(1)

            params(4).ParameterName = "@Message"
            params(4).Value = strMessage

            dbCommand.Parameters.AddRange(params)

            winDebit.DataAccessLayer.ExecuteNonQuery(dbCommand, Common._sqliteProviderName)

            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' The completion step matches InsertCorrelationID: on "response" the return is marked
            ' processed and the form field is set.
            If strCorrelationID.Split(":")(1).ToLower = "response" Then
                dbCommand = Nothing
                dbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
                listName = " UPDATE TrnVatReturns set bIsProcessed = 1 where PK_VatReturnID = " + intVATReturnID.ToString
                dbCommand.CommandText = listName
                dbCommand.CommandTimeout = 0
                dbCommand.CommandType = CommandType.Text

                winDebit.DataAccessLayer.ExecuteNonQuery(dbCommand, Common._sqliteProviderName)

                If Not DataAccessLayer.ErrorMessage = String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If

                frmFileVATReturnsWithHMRCGateway.iVatSubmitId = intVATReturnID
            End If

            Return True
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Updates only the rows matching both this return ID and this correlation ID. It sets status,
    ''' reply XML, tax and message, and leaves cSubmitXML as it was. If no row matches, the UPDATE
    ''' changes nothing.
    ''' </summary>
    Public Function UpdateCorrelationID(ByVal intVATReturnID As Integer, ByVal strCorrelationID As String, ByVal filename As String, ByVal VATTax As Double, ByVal strMessage As String)
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim listName As String = String.Empty

            ' Each parameter is created and added on its own here, so their order does not have to
            ' match an array index.
            Dim params As DbParameter = winDebit.DataAccessLayer.GetParameter(Common._sqliteProviderName)
            Dim paramStatus As DbParameter = winDebit.DataAccessLayer.GetParameter(Common._sqliteProviderName)
            Dim paramMessage As DbParameter = winDebit.DataAccessLayer.GetParameter(Common._sqliteProviderName)
            Dim paramCorrelationID As DbParameter = winDebit.DataAccessLayer.GetParameter(Common._sqliteProviderName)

            ' Apostrophes in the message become spaces, as in the insert and resubmit paths.
            strMessage = Text.RegularExpressions.Regex.Replace(strMessage, "'", " ")
            listName = "UPDATE TrnVATSubmitted SET cStatus = @Status , LastModifiedDate= DATETIME('NOW','localtime') ,cVatXML = @XML , fVATTax = " & VATTax & ",cMessage = @Message " &
                " where FK_VatReturnID = " + intVATReturnID.ToString + " AND cCorrelationID = @CorrelationID "
            dbCommand.CommandText = listName
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dbCommand.Parameters.Clear()
            params.ParameterName = "@XML"
            params.Value = ReadFile(filename)
            dbCommand.Parameters.Add(params)

            paramStatus.ParameterName = "@Status"
            paramStatus.Value = strCorrelationID.Split(":")(1)
            dbCommand.Parameters.Add(paramStatus)

            paramMessage.ParameterName = "@Message"
            paramMessage.Value = strMessage
            dbCommand.Parameters.Add(paramMessage)

            paramCorrelationID.ParameterName = "@CorrelationID"
            paramCorrelationID.Value = strCorrelationID.Split(":")(0)
            dbCommand.Parameters.Add(paramCorrelationID)

            winDebit.DataAccessLayer.ExecuteNonQuery(dbCommand, Common._sqliteProviderName)

            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' On "response", the return is marked processed and iVatSubmitId is set, as in the
            ' other two writers.
            If strCorrelationID.Split(":")(1).ToLower = "response" Then
                dbCommand = Nothing
                dbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
                listName = " UPDATE TrnVatReturns set bIsProcessed = 1 where PK_VatReturnID = " + intVATReturnID.ToString
                dbCommand.CommandText = listName
                dbCommand.CommandTimeout = 0
                dbCommand.CommandType = CommandType.Text

                winDebit.DataAccessLayer.ExecuteNonQuery(dbCommand, Common._sqliteProviderName)

                If Not DataAccessLayer.ErrorMessage = String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If

                frmFileVATReturnsWithHMRCGateway.iVatSubmitId = intVATReturnID
            End If

            Return True
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the whole file as a byte array sized from FileInfo.Length. An empty file gives an
    ''' empty array, and a missing file throws from FileInfo.Length before the stream opens.
    ''' </summary>
    Private Function ReadFile(ByVal sPath As String) As Byte()
        Try
            'Initialize byte array with a null value initially.
            Dim data As Byte() = Nothing

            'Use FileInfo object to get file size.
            Dim fInfo As FileInfo = New FileInfo(sPath)
            Dim numBytes As Long = fInfo.Length

            'Open FileStream to read file
            Dim fStream As FileStream = New FileStream(sPath, FileMode.Open, FileAccess.Read)

            'Use BinaryReader to read file stream into byte array.
            Dim br As BinaryReader = New BinaryReader(fStream)

            'When you use BinaryReader, you need to supply number of bytes to read from file.
            data = br.ReadBytes(numBytes)
            ' Closing the BinaryReader also closes the FileStream beneath it, which releases the
            ' file for the next reader.
            br.Close()
            Return data
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Adds one audit row. The amount parameters are Decimal, so callers passing DataRow values
    ''' rely on implicit conversion, and a null amount throws before any SQL runs. Returns True, or
    ''' Nothing when there is no connection string.
    ''' </summary>
    Public Function InsertActionHistory(ByVal intFKCompanyID As Integer, ByVal intFK_VatReturnID As Integer, ByVal FileArr() As Byte, ByVal intVATScheduleID As Integer, ByVal blnIsManual As Boolean, ByVal dblVATDueOutput As Decimal, _
                                 ByVal dblVATDueEC As Decimal, ByVal dblTotalVAT As Decimal, ByVal dblInputVATReclaimed As Decimal, ByVal dblNetVAT As Decimal, ByVal dblNetSaleOutput As Decimal, ByVal dblNetPurchaseInput As Decimal, _
                                 ByVal dblNetECSupply As Decimal, ByVal dblNetECAquisition As Decimal, ByVal dblAASBalancePayment As Decimal, ByVal strCorrelationID As String, ByVal strRespnose As String, ByVal strerror As String, ByVal strStatus As String)
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            ' Twenty parameters are requested, one for each @ name in the INSERT; the process date
            ' comes from SQLite itself.
            Dim params As DbParameter() = winDebit.DataAccessLayer.GetParameters(20, Common._sqliteProviderName)
            Dim strQuery As String = String.Empty

            Dim intIsManual As Integer
            ' The flag is stored as 1 or 0 in bIsManual.
            If blnIsManual = True Then
                intIsManual = 1
            Else
                intIsManual = 0
            End If


            ' Apostrophes in the response and error text become spaces before binding.
            strRespnose = Text.RegularExpressions.Regex.Replace(strRespnose, "'", " ")
            strerror = Text.RegularExpressions.Regex.Replace(strerror, "'", " ")

            strQuery = "INSERT INTO TrnActionHistory (FK_AgentID,FK_CompanyID,FK_VatReturnID,cVatXML,cStatus, " & _
                       " FK_VatScheduleID,bIsManual,fVATDueOutput,fVATDueEC,fTotalVAT,fInputVATReclaimed, " & _
                       " fNetVAT,fNetSaleOutput,fNetPurchaseInput,fNetECSupply,fNetECAquisition,fAASBalancePayment, " & _
                       " dProcessDate,cCorrelationID,cResponse,cErrorMsg ) VALUES " & _
                       " (@FK_AgentID,@FK_CompanyID,@FK_VatReturnID,@cVatXML,@cStatus, " & _
                       " @FK_VatScheduleID,@bIsManual,@fVATDueOutput,@fVATDueEC,@fTotalVAT,@fInputVATReclaimed, " & _
                       " @fNetVAT,@fNetSaleOutput,@fNetPurchaseInput,@fNetECSupply,@fNetECAquisition,@fAASBalancePayment, " & _
                       " DATETIME('NOW','localtime'),@cCorrelationID,@cResponse,@cErrorMsg )"

            dbCommand.CommandText = strQuery

            dbCommand.Parameters.Clear()

            'Parameters

            params(0).ParameterName = "@FK_AgentID"
            ' The agent is always the logged-in agent from Common, never a value passed in.
            params(0).Value = Common._logedInAgentID

            params(1).ParameterName = "@FK_CompanyID"
            params(1).Value = intFKCompanyID

            params(2).ParameterName = "@FK_VatReturnID"
            params(2).Value = intFK_VatReturnID

            params(3).ParameterName = "@cVatXML"
            params(3).Value = FileArr


            params(4).ParameterName = "@FK_VatScheduleID"
            params(4).Value = intVATScheduleID

            params(5).ParameterName = "@bIsManual"
            params(5).Value = intIsManual

            params(6).ParameterName = "@fVATDueOutput"
            params(6).Value = dblVATDueOutput

            params(7).ParameterName = "@fVATDueEC"
            params(7).Value = dblVATDueEC

            params(8).ParameterName = "@fTotalVAT"
            params(8).Value = dblTotalVAT

            params(9).ParameterName = "@fInputVATReclaimed"
            params(9).Value = dblInputVATReclaimed

            params(10).ParameterName = "@fNetVAT"
            params(10).Value = dblNetVAT

            params(11).ParameterName = "@fNetSaleOutput"
            params(11).Value = dblNetSaleOutput

            params(12).ParameterName = "@fNetPurchaseInput"
            params(12).Value = dblNetPurchaseInput

            params(13).ParameterName = "@fNetECSupply"
            params(13).Value = dblNetECSupply

            params(14).ParameterName = "@fNetECAquisition"
            params(14).Value = dblNetECAquisition

            params(15).ParameterName = "@fAASBalancePayment"
            params(15).Value = dblAASBalancePayment

            params(16).ParameterName = "@cCorrelationID"
            params(16).Value = strCorrelationID

            params(17).ParameterName = "@cResponse"
            params(17).Value = strRespnose

            params(18).ParameterName = "@cErrorMsg"
            params(18).Value = strerror

            params(19).ParameterName = "@cStatus"
            params(19).Value = strStatus

            dbCommand.Parameters.AddRange(params)
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text
            dbCommand.CommandText = strQuery
            winDebit.DataAccessLayer.ExecuteNonQuery(dbCommand, Common._sqliteProviderName)


            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return True
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns history rows joined to agent, company and schedule. The LEFT JOINs keep a history
    ''' row even when its agent, company or schedule no longer exists, and cManual turns bIsManual
    ''' into Yes or No for display.
    ''' </summary>
    Public Function GetActionHistory(Optional ByVal intVatReturnID As Integer = 0) As DataTable
        Dim dtResult As New DataTable
        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim dbCommand As DbCommand = winDebit.DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim strQuery As String = String.Empty

            strQuery = "Select A.*,B.cAgentID,B.cAgentCompanyName,C.cCompanyName,C.cVATRegNo,D.cScheduleTitle,D.dStartDate,CASE WHEN A.bIsManual  = 1 then 'Yes' else 'No'END as cManual, D.dEndDate,D.dDueDate from TrnActionHistory A " & _
                        " LEFT JOIN MstAgent B on A.FK_AgentID=B.PK_AgentID " & _
                        " LEFT JOIN MstCompany C on A.FK_CompanyID =C.PK_CompanyID " & _
                        " LEFT JOIN MstVatSchedule D on A.FK_VatScheduleID =D.PK_VatSheduleID "

            dbCommand.CommandText = strQuery
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dtResult = winDebit.DataAccessLayer.GetTable(dbCommand, Common._sqliteProviderName, True)


            If Not DataAccessLayer.ErrorMessage = String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtResult
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function


End Class
