' Reads and writes VAT return data through a provider-neutral DbCommand built by
' GetCommand(_sqliteProviderName): it lists schedules still awaiting a processed return, stores
' returns, reads audit rows and company links, keeps GL account mappings, and gathers VAT amounts.
' Almost every query method follows the same steps: build the SQL, set the command text and a zero
' timeout, run it through GetTable, ExecuteNonQuery or ExecuteScalar, then raise an exception if
' ErrorMessage is non-empty. GetGLAccounts chains the others: it reads the mapping row, picks the
' linked-company detail query from that row's bIsPartnerCompany flag, then asks clsEvo or clsPtnr
' for one amount per mapped column. The logged-in agent's ID and name filter the schedule list and
' fill FK_LastModifiedBy on every insert and update.
Imports System
Imports System.Data.Common
Imports VATFiler.DataAccessLayer
Imports System.Data.OleDb
Public Class clsSubmitVatReturn
    Implements IDisposable

#Region "Private Member Variables "
    ''' <summary>
    ''' Passed to CloseHandle on each first disposal and then set to IntPtr.Zero.
    ''' </summary>
    Private handle As IntPtr
    Private component As New System.ComponentModel.Component
    ''' <summary>
    ''' Guards Dispose(Boolean) so that a second Dispose call, or the finalizer running after
    ''' Dispose, closes nothing twice.
    ''' </summary>
    Private disposed As Boolean = False
#End Region

#Region "Public Desctructor and IDisposible "
    <System.Runtime.InteropServices.DllImport("Kernel32")> _
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Runs the shared cleanup with disposing True, then suppresses finalization so Finalize does
    ''' not repeat the work.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Disposes the managed component only on the explicit Dispose path (disposing True), because
    ''' the finalizer must not touch other managed objects. The handle is closed on both paths.
    ''' </summary>
    Private Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                component.Dispose()
            End If
            ' Runs whether or not disposing is set, because the handle is unmanaged and nothing
            ' else releases it.
            CloseHandle(handle)
            handle = IntPtr.Zero
        End If
        disposed = True
    End Sub

    ''' <summary>
    ''' Passes False so that only the handle is released when the object is collected without
    ''' Dispose being called.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Dispose(False)
    End Sub
#End Region

#Region "Public Member Function "
    ''' <summary>
    ''' Returns the VAT schedules that have no processed return, one row per joined return row, each
    ''' with its company and a Yes/No cReturnSubmitted column. When the connection string is empty,
    ''' Exit Function returns Nothing rather than an empty table.
    ''' </summary>
    Public Function GetVatSchedulesList() As DataTable
        Dim Dt As New DataTable
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            Dim strAgentBasedcompanies As String = ""
            ' The NOT IN subquery drops any schedule that has a return with bIsProcessed = 1. The
            ' LEFT JOIN keeps schedules that have no return at all, and for those the CASE yields
            ' 'No' because FK_VatScheduleID is null.
            strSql = "Select PK_VatSheduleID,cScheduleTitle,FK_CompanyID, dStartDate,dEndDate,dDueDate,cOtherDetails, " & _
                    " MstCompany.cCompanyName ,MstCompany.IsLinkToSageCompany,TrnVatReturns.PK_VatReturnID, case when TrnVATReturns.FK_VatScheduleID > 0 then 'Yes' else 'No' end  as cReturnSubmitted " & _
                    " from MstVatSchedule " & _
                    " INNER JOIN MstCompany on MstVatSchedule.FK_CompanyID=MstCompany.PK_CompanyID  " & _
                     " LEFT JOIN TrnVATReturns on MstVatSchedule.PK_VatSheduleID = TrnVATReturns.FK_VatScheduleID " & _
                      " where PK_VatSheduleID  not in  (SELECT FK_VatScheduleID FROM TrnVatReturns where bIsProcessed = 1) "

            ' The comparison is lowercased, so "Admin" or "SYSADMIN" also see every company. Any
            ' other agent sees only companies listed for their ID in TrnAgentCompany.
            If _logedInAgentName.ToLower <> "admin" And _logedInAgentName.ToLower <> "sysadmin" Then
                strAgentBasedcompanies = " and FK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & _logedInAgentID & ") "
            Else
                strAgentBasedcompanies = ""
            End If
            strSql = strSql & strAgentBasedcompanies & "  order by dStartDate"


            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dt = GetTable(cmd, _sqliteProviderName, True)

            ' The data-access calls report failure through ErrorMessage rather than by throwing,
            ' so the message is turned into an exception here.
            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return Dt
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Function GetVatReturn(ByVal intVatScheduleID) As DataTable
        Dim Dt As New DataTable
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            strSql = "select * from TrnVatReturns where FK_VatScheduleID = @VatScheduleID"
            AddParameter(cmd, "@VatScheduleID", intVatScheduleID)

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dt = GetTable(cmd, _sqliteProviderName, True)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return Dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Adds a new return row with bIsProcessed = 0 and returns True on success. No return type is
    ''' declared, so the result is an Object, and it is Nothing when the connection string is empty.
    ''' </summary>
    Public Function InsertVATReturn(ByVal intVATScheduleID As Integer, ByVal blnIsManual As Boolean, ByVal dblVATDueOutput As Decimal, _
    ByVal dblVATDueEC As Decimal, ByVal dblTotalVAT As Decimal, ByVal dblInputVATReclaimed As Decimal, ByVal dblNetVAT As Decimal, ByVal dblNetSaleOutput As Decimal, _
    ByVal dblNetPurchaseInput As Decimal, ByVal dblNetECSupply As Decimal, ByVal dblNetECAquisition As Decimal, ByVal dblAASBalancePayment As Decimal)
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            Dim intIsManual As Integer
            ' Converts the flag to 1 or 0 because the value is concatenated into the SQL text as
            ' an integer literal.
            If blnIsManual = True Then
                intIsManual = 1
            Else
                intIsManual = 0
            End If
            ' LastModifiedDate is set by the database as local date and time, not by the client
            ' clock. FK_LastModifiedBy records the logged-in agent.
            strSql = "INSERT INTO TrnVatReturns (	FK_VatScheduleID,bIsManual,fVATDueOutput,fVATDueEC, fTotalVAT,fInputVATReclaimed,fNetVAT,fNetSaleOutput,fNetPurchaseInput,fNetECSupply,fNetECAquisition, " & _
                      " fAASBalancePayment,bIsProcessed,FK_LastModifiedBy,LastModifiedDate) " & _
                      "VALUES (" & intVATScheduleID & ", " & intIsManual & " , " & dblVATDueOutput & " , " & dblVATDueEC & " ,  " & dblTotalVAT & " , " & dblInputVATReclaimed & " ,  " & dblNetVAT & " , " & dblNetSaleOutput & " , " & _
                      dblNetPurchaseInput & " , " & dblNetECSupply & " , " & dblNetECAquisition & " ,  " & dblAASBalancePayment & " , 0," & _logedInAgentID & " ,  DATETIME('NOW','localtime'))"
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            ExecuteNonQuery(cmd, _sqliteProviderName)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Overwrites every amount of the return identified by intPKVatReturnID and returns True. As
    ''' with the insert, the result is an Object.
    ''' </summary>
    Public Function UpdateVATReturn(ByVal intPKVatReturnID As Integer, ByVal blnIsManual As Boolean, ByVal dblVATDueOutput As Decimal, _
    ByVal dblVATDueEC As Decimal, ByVal dblTotalVAT As Decimal, ByVal dblInputVATReclaimed As Decimal, ByVal dblNetVAT As Decimal, ByVal dblNetSaleOutput As Decimal, _
    ByVal dblNetPurchaseInput As Decimal, ByVal dblNetECSupply As Decimal, ByVal dblNetECAquisition As Decimal, ByVal dblAASBalancePayment As Decimal)
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            Dim intIsManual As Integer
            If blnIsManual = True Then
                intIsManual = 1
            Else
                intIsManual = 0
            End If
            ' Setting bIsProcessed back to 0 makes the schedule of an edited return appear again
            ' in GetVatSchedulesList, which excludes only schedules with a processed return.
            strSql = "UPDATE TrnVatReturns" & _
                    " set " & _
                    " bIsManual = " & intIsManual & "" & _
                    " ,fVATDueOutput = " & dblVATDueOutput & " " & _
                    ",fVATDueEC = " & dblVATDueEC & "" & _
                    " , fTotalVAT = " & dblTotalVAT & "  " & _
                    ",fInputVATReclaimed = " & dblInputVATReclaimed & " " & _
                    ",fNetVAT = " & dblNetVAT & "  " & _
                    ",fNetSaleOutput =  " & dblNetSaleOutput & " " & _
                    ",fNetPurchaseInput = " & dblNetPurchaseInput & " " & _
                    ",fNetECSupply = " & dblNetECSupply & " " & _
                    ",fNetECAquisition = " & dblNetECAquisition & " " & _
                    ", fAASBalancePayment = " & dblAASBalancePayment & " " & _
                    ", bIsProcessed = 0 " & _
                    ",FK_LastModifiedBy = " & _logedInAgentID & "" & _
                    ",LastModifiedDate = DATETIME('NOW','localtime') WHERE PK_VatReturnID = " & intPKVatReturnID & ""


            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            ExecuteNonQuery(cmd, _sqliteProviderName)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' True when the schedule has any return row, processed or not. Unlike most methods here, it
    ''' does not check the connection string first.
    ''' </summary>
    Public Function CheckVatSubmited(ByVal intVATScheduleID As Integer) As Boolean
        Try

            Dim strSql As String = "Select Count(*) from TrnVatReturns where FK_VatScheduleID = " & intVATScheduleID
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strErrorMessage As String = String.Empty
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dim intCount As Integer = ExecuteScalar(cmd, _sqliteProviderName)
            ' ErrorMessage is checked only when the count is zero, so a positive count returns
            ' before the error check runs.
            If intCount > 0 Then
                Return True
            End If


            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Lists audit-log rows, newest first by their own primary key. The default of 0, or any
    ''' negative ID, returns the log for every return.
    ''' </summary>
    Public Function GetAuditRecords(Optional ByVal intVatReturnID As Integer = 0) As DataTable
        Dim Dt As New DataTable
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            ' The inner joins drop any audit row whose agent, schedule or company is missing.
            ' cIsProcess is 'Yes' or 'No' only for 1 or 0, and null for any other value.
            strSql = " Select TrnVatReturns_AL.*,Agent.cAgentCompanyName,MstVatSchedule.cScheduleTitle,MstCompany.cCompanyName " & _
            " , CASE WHEN TrnVatReturns_AL.bIsProcessed = 0 then 'No' WHEN TrnVatReturns_AL.bIsProcessed = 1 then 'Yes' END as cIsProcess  " & _
                     "  from TrnVatReturns_AL " & _
                     " INNER JOIN MstAgent as Agent on TrnVatReturns_AL.FK_LastModifiedBy = Agent.PK_AgentID " & _
                     " INNER JOIN MstVatSchedule on TrnVatReturns_AL.FK_VatScheduleID=MstVatSchedule.PK_VatSheduleID " & _
                     " INNER JOIN MstCompany on MstVatSchedule.FK_CompanyID =MstCompany.PK_CompanyID "
            ' Filters on FK_VATReturnID only for positive IDs, so the WHERE clause is added only
            ' in that case.
            If intVatReturnID > 0 Then
                strSql = strSql & " where FK_VATReturnID =  " & intVatReturnID
            End If
            strSql = strSql & "  order by PK_VatReturnID_AL desc "
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dt = GetTable(cmd, _sqliteProviderName, True)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return Dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the company name and schedule dates only when the schedule belongs to that company.
    ''' A schedule ID paired with another company's ID gives an empty table.
    ''' </summary>
    Public Function GetVATScheduleByCompany(ByVal CompanyId As Integer, ByVal VATScheduleID As Integer) As DataTable
        Dim Dt As New DataTable
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim sqlQuery As String = String.Empty
            sqlQuery = "select A.cCompanyName,B.FK_CompanyID,B.cScheduleTitle, B.dStartDate, B.dEndDate, B.dDueDate " & _
            " From MstCompany A INNER JOIN MstVatSchedule B ON B.FK_CompanyID = A.PK_CompanyID WHERE B.FK_CompanyID = " + CompanyId.ToString() & " AND B.PK_VatSheduleID = " + VATScheduleID.ToString() + " "
            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dt = GetTable(cmd, _sqliteProviderName, True)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return Dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Reads the bIsPartnerCompany flag of the company's linking row through ExecuteScalar and
    ''' converts it to Boolean, so a flag of 1 gives True.
    ''' </summary>
    Public Function IsLinkWithPartnerCompany(ByVal CompanyID As Integer) As Boolean
        Try
            Dim cmd As DbCommand

            cmd = GetCommand(_sqliteProviderName)

            cmd.CommandText = "select bIsPartnerCompany from TrnCompanyLinking where FK_CompanyID = " + CompanyID.ToString() + ""
            cmd.CommandType = CommandType.Text

            Dim IsPartnerCompany As Boolean = ExecuteScalar(cmd, _sqliteProviderName)

            If IsPartnerCompany = True Then
                Return True

            End If

            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the same flag as an integer: 1 is matched by GetLinkedPartnerCompanyDetails and 0 by
    ''' GetLinkedEvolutionCompanyDetails.
    ''' </summary>
    Public Function IsLinkToPartnerCompanyOrLinkedToEvo(ByVal CompanyID As Integer) As Integer
        Try
            Dim cmd As DbCommand

            cmd = GetCommand(_sqliteProviderName)
            cmd.CommandText = "select bIsPartnerCompany from TrnCompanyLinking where FK_CompanyID = " + CompanyID.ToString() + ""
            cmd.CommandType = CommandType.Text
            Dim intValue As Integer = Convert.ToInt32(ExecuteScalar(cmd, _sqliteProviderName))
            Return intValue
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' True when any TrnCompanyLinking row exists for the company, whatever its partner flag.
    ''' </summary>
    Public Function IsLinkedCompany(ByVal CompanyID As Integer) As Boolean
        Try
            Dim cmd As DbCommand

            cmd = GetCommand(_sqliteProviderName)

            cmd.CommandText = "select count(*) from TrnCompanyLinking where FK_CompanyID = " + CompanyID.ToString() + ""
            cmd.CommandType = CommandType.Text

            Dim intCnt As Integer = ExecuteScalar(cmd, _sqliteProviderName)

            If intCnt > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the link whose bIsPartnerCompany is 1, joined to MstPartnerCompany. GetGLAccounts
    ''' reads cConnectionString and cPartnerCompanyPath from its first row.
    ''' </summary>
    Public Function GetLinkedPartnerCompanyDetails(ByVal CompanyID As Integer) As DataTable
        Dim Dt As New DataTable
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            strSql = "SELECT A.cCompanyName as cCompanyName,B.cPartnerCompanyName as cPartnerCompanyName,B.cConnectionString as cConnectionString,B.cPartnerCompanyPath as cPartnerCompanyPath, C.PK_CompanyLinkingID as PK_CompanyLinkingID " & _
                    " FROM MstCompany A INNER JOIN TrnCompanyLinking C ON C.FK_CompanyID = A.PK_CompanyID " & _
                    " INNER JOIN  MstPartnerCompany B ON C.FK_SageCompany = B.PK_PartnerCompanyID WHERE C.FK_CompanyID = " + CompanyID.ToString() + " AND C.bIsPartnerCompany = 1"
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dt = GetTable(cmd, _sqliteProviderName, True)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return Dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the link whose bIsPartnerCompany is 0, joined to MstEvolutionCompany. GetGLAccounts
    ''' reads only cConnectionString from its first row.
    ''' </summary>
    Public Function GetLinkedEvolutionCompanyDetails(ByVal CompanyID As Integer) As DataTable
        Dim Dt As New DataTable
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            strSql = "SELECT A.cCompanyName as cCompanyName,B.cCompanyName as cEvolutionCompanyName,B.cConnectionString as cConnectionString, C.PK_CompanyLinkingID as PK_CompanyLinkingID " & _
                    " FROM MstCompany A INNER JOIN TrnCompanyLinking C ON C.FK_CompanyID = A.PK_CompanyID " & _
                    " INNER JOIN  MstEvolutionCompany B ON C.FK_SageCompany = B.PK_EvolutionCompanyID " & _
                    " WHERE C.FK_CompanyID = " + CompanyID.ToString() + " And C.bIsPartnerCompany = 0"
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dt = GetTable(cmd, _sqliteProviderName, True)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return Dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Stores one mapping row for a company link. The eight account codes are bound as parameters,
    ''' while the link ID, agent ID, date and tax-type flag are concatenated into the SQL text.
    ''' </summary>
    Public Function InsertMAPGLAccount(ByVal list As ArrayList, ByVal CompanyLinkId As Integer, ByVal intIsTaxType As Integer) As Boolean
        Try

            Dim strSql As String
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            ' Only the date is stored, through DATE('yyyy-MM-dd'), whereas UpdateMAPGLAccount
            ' stores date and time.
            Dim strDateStart As String = Date.Today.ToString("yyyy-MM-dd")

            strSql = "INSERT INTO TrnGLAccountMapping (FK_CompanyLinkingID,cVATDueOutput,cVATDueEC,cInputVATReclaimed, cNetSaleOutput,cNetPurchaseInput,cNetECSupply,cNetECAquisition,cAASBalancePayment, " & _
                        "FK_LastModifiedBy,LastModifiedDate,bIsTaxType) " & _
            " VALUES(" + CompanyLinkId.ToString() + ",@VATDueOutput,@VATDueEC,@InputVATReclaimed,@NetSaleOutput" & _
                     ",@NetPurchaseInput,@NetECSupply,@NetECAquisition,@AASBalancePayment," + _
                      _logedInAgentID.ToString() + ",DATE('" + strDateStart + "'), " + intIsTaxType.ToString() + " )"
            ' The list must hold at least eight items in this fixed column order. A shorter list
            ' makes Item throw before any SQL runs. Values are stored untrimmed here.
            AddParameter(cmd, "@VATDueOutput", list.Item(0).ToString())
            AddParameter(cmd, "@VATDueEC", list.Item(1).ToString())
            AddParameter(cmd, "@InputVATReclaimed", list.Item(2).ToString())
            AddParameter(cmd, "@NetSaleOutput", list.Item(3).ToString())
            AddParameter(cmd, "@NetPurchaseInput", list.Item(4).ToString())
            AddParameter(cmd, "@NetECSupply", list.Item(5).ToString())
            AddParameter(cmd, "@NetECAquisition", list.Item(6).ToString())
            AddParameter(cmd, "@AASBalancePayment", list.Item(7).ToString())
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            ExecuteNonQuery(cmd, _sqliteProviderName)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Rewrites all mapping rows for the link and also sets bIsTaxType, which GetGLAccounts later
    ''' reads to choose how amounts are fetched.
    ''' </summary>
    Public Function UpdateMAPGLAccount(ByVal list As ArrayList, ByVal CompanyLinkId As Integer, ByVal intIsTaxType As Integer) As Boolean
        Try

            Dim strSql As String
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            strSql = "UPdate TrnGLAccountMapping set cVATDueOutput = @VATDueOutput ,cVATDueEC = @VATDueEC,cInputVATReclaimed = @InputVATReclaimed," & _
            " cNetSaleOutput = @NetSaleOutput,cNetPurchaseInput = @NetPurchaseInput,cNetECSupply = @NetECSupply,cNetECAquisition = @NetECAquisition,cAASBalancePayment = @AASBalancePayment" & _
                     ", FK_LastModifiedBy = " & _logedInAgentID & " ,LastModifiedDate =DATETIME('NOW','localtime') , bIsTaxType = " & intIsTaxType.ToString() & " WHERE FK_CompanyLinkingID = " & CompanyLinkId & ""
            ' Trims each code, so padded input saved by the insert is stored trimmed after an
            ' update.
            AddParameter(cmd, "@VATDueOutput", list.Item(0).ToString().Trim())
            AddParameter(cmd, "@VATDueEC", list.Item(1).ToString().Trim())
            AddParameter(cmd, "@InputVATReclaimed", list.Item(2).ToString().Trim())
            AddParameter(cmd, "@NetSaleOutput", list.Item(3).ToString().Trim())
            AddParameter(cmd, "@NetPurchaseInput", list.Item(4).ToString().Trim())
            AddParameter(cmd, "@NetECSupply", list.Item(5).ToString().Trim())
            AddParameter(cmd, "@NetECAquisition", list.Item(6).ToString().Trim())
            AddParameter(cmd, "@AASBalancePayment", list.Item(7).ToString().Trim())

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            ExecuteNonQuery(cmd, _sqliteProviderName)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the mapping rows for a company, each with its link's bIsPartnerCompany flag added.
    ''' GetGLAccounts uses only the first row.
    ''' </summary>
    Public Function GetMappingDetails(ByVal CompanyId As Object) As DataTable
        Dim Dt As New DataTable
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim sqlQuery As String = String.Empty
            sqlQuery = "select A.*,B.bIsPartnerCompany From TrnGLAccountMapping A " & _
            " INNER JOIN TrnCompanyLinking B ON B.PK_CompanyLinkingID = A.FK_CompanyLinkingID " & _
            " WHERE B.FK_CompanyID = @CompanyID"
            AddParameter(cmd, "@CompanyID", CompanyId)
            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dt = GetTable(cmd, _sqliteProviderName, True)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return Dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function MonthLastDay(ByVal dCurrDate As Date) As Date
        'Be aware I'm having the date parameter in a Date object, not a String or any other type
        Try
            MonthLastDay = Nothing
            Dim FirstDayNextMonth As Date = DateSerial(Format(dCurrDate, "yyyy"), Format(dCurrDate, "mm") + 1, 1)
            MonthLastDay = DateAdd("d", -1, FirstDayNextMonth)
            Dim myMonth As Integer = DatePart(DateInterval.Month, (DateAdd(DateInterval.Month, 1, Today)))
            Dim myYear As Integer = DatePart(DateInterval.Year, (DateAdd(DateInterval.Month, 1, Today)))
            MonthLastDay = DateAdd(DateInterval.Day, -1, DateValue(myMonth.ToString & "/1/" & myYear.ToString))
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Collects VAT amounts for a company and period into a Dictionary(Of String, Decimal), keyed
    ''' by mapping column name and returned as Object. A column with a blank mapping gets no key.
    ''' With no mapping row the dictionary is empty, and with an empty connection string the result
    ''' is Nothing.
    ''' </summary>
    Public Function GetGLAccounts(ByVal intCompanyID As Integer, ByVal dateStart As Date, ByVal dateEnd As Date) As Object      'Change For EVO-8
        Dim Dt As New DataTable
        Try
            Dim clsEvo As New clsEvolution()
            Dim clsPtnr As New clsPartner()
            Dim dtMAPPartnerDetails As New DataTable()

            Dim dic As New Dictionary(Of String, Decimal)()

            'Last day of the month is used instead of the same date (EVO-8)
            Dim strDateStart As Date = New Date(dateStart.Year, dateStart.Month, 1)
            Dim strDateEnd As Date = dateEnd
            ' The start is moved to day 1 of its month, and the end to the last day of its month:
            ' add a month, then go back by that later date's day number. For day 31 of a month
            ' followed by a 30-day month, DateAdd clamps to day 30, and going back 30 days gives
            ' day 31 of the original month.
            strDateEnd = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 1, dateEnd).Day) * -1, DateAdd(DateInterval.Month, 1, dateEnd))

            Dim strDateStartFormated As String = Convert.ToDateTime(strDateStart).ToString("yyyy-MM-dd")
            Dim strDateEndFormated As String = Convert.ToDateTime(strDateEnd).ToString("yyyy-MM-dd")

            Dim intIsTaxType As Integer = 0
            Dim strPartnerPath As String = ""

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Exit Function
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            ' Only row 0 of the mapping drives the result, both for the tax-type flag and for the
            ' choice of source.
            Dt = GetMappingDetails(intCompanyID)
            If Dt.Rows.Count > 0 Then

                If Dt.Rows(0).Item("bIsTaxType") = True Then
                    intIsTaxType = 1
                Else
                    intIsTaxType = 0
                End If


            End If

            Dim strConStoreProcedure As String = ""
            If Dt.Rows.Count > 0 Then

                ' A false partner flag sends every lookup to clsEvo with the connection string of
                ' the link from GetLinkedEvolutionCompanyDetails. Otherwise clsPtnr is used, with
                ' the link's connection string and path.
                If Dt.Rows(0).Item("bIsPartnerCompany") = False Then  'Linked To Evolution

                    dtMAPPartnerDetails = GetLinkedEvolutionCompanyDetails(intCompanyID)      'If Linked to Evolution

                    If dtMAPPartnerDetails.Rows.Count > 0 Then
                        strConStoreProcedure = dtMAPPartnerDetails.Rows(0).Item("cConnectionString")
                    End If

                    ' Six of the eight mapped columns are looked up; cVATDueEC and
                    ' cAASBalancePayment are not. The last argument is False for the two VAT
                    ' columns and True for the four net columns. Each key is added at most once
                    ' per branch, so Dictionary.Add never meets a duplicate.
                    If Dt.Rows(0).Item("cVATDueOutput").ToString().Trim() <> "" Then
                        dic.Add("cVATDueOutput", clsEvo.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cVATDueOutput"), strDateStartFormated, strDateEndFormated, intIsTaxType, False))
                    End If
                    If Dt.Rows(0).Item("cInputVATReclaimed").ToString().Trim() <> "" Then
                        dic.Add("cInputVATReclaimed", clsEvo.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cInputVATReclaimed"), strDateStartFormated, strDateEndFormated, intIsTaxType, False))
                    End If
                    If Dt.Rows(0).Item("cNetSaleOutput").ToString().Trim() <> "" Then
                        dic.Add("cNetSaleOutput", clsEvo.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cNetSaleOutput"), strDateStartFormated, strDateEndFormated, intIsTaxType, True))
                    End If

                    If Dt.Rows(0).Item("cNetPurchaseInput").ToString().Trim() <> "" Then
                        dic.Add("cNetPurchaseInput", clsEvo.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cNetPurchaseInput"), strDateStartFormated, strDateEndFormated, intIsTaxType, True))
                    End If

                    If Dt.Rows(0).Item("cNetECSupply").ToString().Trim() <> "" Then
                        dic.Add("cNetECSupply", clsEvo.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cNetECSupply"), strDateStartFormated, strDateEndFormated, intIsTaxType, True))
                    End If

                    If Dt.Rows(0).Item("cNetECAquisition").ToString().Trim() <> "" Then
                            dic.Add("cNetECAquisition", clsEvo.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cNetECAquisition"), strDateStartFormated, strDateEndFormated, intIsTaxType, True))
                        End If

                Else        'Linked To Partner
                    dtMAPPartnerDetails = GetLinkedPartnerCompanyDetails(intCompanyID)   'If Linked to Partner

                    If dtMAPPartnerDetails.Rows.Count > 0 Then
                        strConStoreProcedure = dtMAPPartnerDetails.Rows(0).Item("cConnectionString")
                        strPartnerPath = dtMAPPartnerDetails.Rows(0).Item("cPartnerCompanyPath")
                    Else

                    End If

                    ' The shared Keepdata flag is set only when the mapping is not tax-type, and
                    ' only around the clsPtnr calls.
                    If intIsTaxType = 0 Then    'we have added this to make the data Keep in sqlserver.
                        VATFiler.Common.Keepdata = True
                    End If

                    If Dt.Rows(0).Item("cVATDueOutput").ToString().Trim() <> "" Then
                        dic.Add("cVATDueOutput", clsPtnr.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cVATDueOutput"), strDateStartFormated, strDateEndFormated, intIsTaxType, strPartnerPath, False))
                    End If

                    If Dt.Rows(0).Item("cInputVATReclaimed").ToString().Trim() <> "" Then
                        dic.Add("cInputVATReclaimed", clsPtnr.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cInputVATReclaimed"), strDateStartFormated, strDateEndFormated, intIsTaxType, strPartnerPath, False))
                    End If

                    If Dt.Rows(0).Item("cNetSaleOutput").ToString().Trim() <> "" Then
                        dic.Add("cNetSaleOutput", clsPtnr.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cNetSaleOutput"), strDateStartFormated, strDateEndFormated, intIsTaxType, strPartnerPath, True))
                    End If

                    If Dt.Rows(0).Item("cNetPurchaseInput").ToString().Trim() <> "" Then
                        dic.Add("cNetPurchaseInput", clsPtnr.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cNetPurchaseInput"), strDateStartFormated, strDateEndFormated, intIsTaxType, strPartnerPath, True))
                    End If

                    If Dt.Rows(0).Item("cNetECSupply").ToString().Trim() <> "" Then
                        dic.Add("cNetECSupply", clsPtnr.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cNetECSupply"), strDateStartFormated, strDateEndFormated, intIsTaxType, strPartnerPath, True))
                    End If

                    If Dt.Rows(0).Item("cNetECAquisition").ToString().Trim() <> "" Then
                            dic.Add("cNetECAquisition", clsPtnr.GetVATAmount(strConStoreProcedure, Dt.Rows(0).Item("cNetECAquisition"), strDateStartFormated, strDateEndFormated, intIsTaxType, strPartnerPath, True))
                        End If

                    ' Cleared after the six partner lookups so that later calls start with
                    ' Keepdata off.
                    VATFiler.Common.Keepdata = False    'we have added this to make the data Remove from sqlserver.

                End If
            End If
            ' Holds only the keys whose mapping column was non-blank. A consumer must check for a
            ' key before reading it.
            Return dic
        Catch ex As Exception
            Throw ex
        End Try


    End Function
    ''' <summary>
    ''' Returns the correlation ID of the acknowledged submission for the return. It returns an
    ''' empty string when the connection string is empty or no acknowledged row exists.
    ''' </summary>
    Public Function getCorrelationIDwithStatus(ByVal intVatReturnID As Integer) As String
        Dim Dt As String = ""
        Try

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return ""
            End If

            Dim cmd As DbCommand
            cmd = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            strSql = "select cCorrelationID from TrnVATSubmitted where cStatus = 'acknowledgement' and FK_VatReturnID =  " & intVatReturnID
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            Dt = ExecuteScalar(cmd, _sqliteProviderName)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            ' ExecuteScalar yields Nothing when no row matches, and that case is returned as an
            ' empty string.
            If Dt Is Nothing Then
                Return ""
            End If
            Return Dt
        Catch ex As Exception
            Throw ex
        End Try

    End Function

#End Region

#Region "Private Member Function "
    ''' <summary>
    ''' Binds a named parameter, mapping Nothing to DBNull.Value so that the database receives NULL.
    ''' The name must match the placeholder used in CommandText.
    ''' </summary>
    Private Sub AddParameter(ByVal cmd As DbCommand, ByVal strName As String, ByVal objValue As Object)
        Dim param As DbParameter = cmd.CreateParameter()
        param.ParameterName = strName
        If objValue Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = objValue
        End If
        cmd.Parameters.Add(param)
    End Sub
#End Region


End Class
