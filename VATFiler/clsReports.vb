' Builds report tables over the VAT and EC Sales schedule data: submitted VAT returns, overdue VAT
' schedules, submitted EC Sales lists, and the full return row for one submission. Every query
' method follows the same path. It returns Nothing when the shared SQLite connection string is
' blank, takes a provider-specific command from GetCommand, fills it with inline SQL and hands it
' to GetTable. A non-empty shared ErrorMessage after the fetch is turned into an exception for the
' caller. The IDisposable block disposes an owned Component and closes a native handle, with the
' disposed flag making sure that cleanup runs only once.
Imports System.Data.Common

Public Class clsReports
    Implements IDisposable

    ''' <summary>
    ''' Lists each VAT submission whose return has bIsProcessed = 1 and whose status equals
    ''' 'response' in any letter case. The inner joins drop schedules that have no return or no
    ''' submission. The agent join is a left join, so a schedule with no matching last modifier
    ''' still appears, with a null agent name.
    ''' </summary>
    Public Function GetVATSubmittedReport() As DataTable
        Dim dtReportSubmitted As New DataTable
        Try
            Dim bIsConnectionStringEmpty As Boolean
            ' Nothing and an empty string both count as missing configuration. In that case the
            ' caller gets Nothing rather than an empty table, so callers must test for Nothing
            ' before binding the result.
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            ' The first PK_VatReturnID is aliased cOtherDetails, so that result column carries the
            ' return ID. The return ID is also selected again later under its own name.
            strSql = " Select PK_VatSheduleID," & _
              "cScheduleTitle," & _
              "FK_CompanyID," & _
              " dStartDate,dEndDate,dDueDate," & _
              "MstAgent.cAgentCompanyName," & _
              " TrnVatReturns.PK_VatReturnID cOtherDetails, " & _
               " MstCompany.cCompanyName ,MstCompany.IsLinkToSageCompany,TrnVATSubmitted.cCorrelationID,TrnVATSubmitted.cVatXML,TrnVATSubmitted.cSubmitXML ," & _
               " TrnVATSubmitted.LastModifiedDate,TrnVATSubmitted.fVATTax,TrnVATSubmitted.cMessage,TrnVatReturns.PK_VatReturnID,TrnVATSubmitted.cStatus, TrnVATSubmitted.PK_VatSubmittedID" & _
                 " from MstVatSchedule  " & _
                   " INNER JOIN MstCompany on MstVatSchedule.FK_CompanyID=MstCompany.PK_CompanyID  " & _
                    " INNER JOIN TrnVATReturns on MstVatSchedule.PK_VatSheduleID = TrnVATReturns.FK_VatScheduleID  " & _
                     " INNER JOIN TrnVATSubmitted on TrnVATReturns.PK_VatReturnID = TrnVATSubmitted.FK_VatReturnID  " & _
                        " LEFT JOIN MstAgent on MstVatSchedule.FK_LastModifiedBy =MstAgent.PK_agentID " & _
                   " where TrnVATReturns.bIsProcessed = 1  " & _
                    "and lower(TrnVATSubmitted.cStatus) = lower('response') "

            cmd.CommandText = strSql
            ' In ADO.NET a CommandTimeout of zero means the command may run without a time limit.
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            dtReportSubmitted = GetTable(cmd, _sqliteProviderName, True)
            ' Turns a failure recorded in the shared ErrorMessage into an exception, so the caller
            ' does not receive the table in that case.
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dtReportSubmitted

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Lists VAT schedules whose due date is before dateDue and that have no processed return. The
    ''' left joins keep schedules with no return row at all (bIsProcessed is then null) as well as
    ''' schedules whose return exists but still has bIsProcessed = 0.
    ''' </summary>
    Public Function GetVATOverDueReport(ByVal dateDue As Date) As DataTable
        Dim dtVatOverDue As New DataTable
        ' Formats the date as yyyy-MM-dd with zero-padded month and day. The text comparison
        ' against dDueDate in the where clause orders correctly only if dDueDate is stored in that
        ' same form.
        Dim dteDueDate As String = dateDue.ToString("yyyy-MM-dd")
        Try
            Dim bIsConnectionStringEmpty As Boolean
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            ' iOverdueDays is the julianday difference between dateDue and dDueDate. For example,
            ' a dateDue ten days after dDueDate gives 10.0, and a dDueDate that carries a time
            ' part gives a fractional result.
            strSql = " Select PK_VatSheduleID," & _
              "cScheduleTitle," & _
              "FK_CompanyID," & _
              " dStartDate,dEndDate,dDueDate," & _
                    "julianday('" & dteDueDate & "')-julianday(dDueDate)  as iOverdueDays , " & _
                 "cOtherDetails, " & _
                  " MstCompany.cCompanyName ,MstCompany.IsLinkToSageCompany,TrnVATSubmitted.cCorrelationID,TrnVATSubmitted.cVatXML,MstAgent.cAgentCompanyName, " & _
              "TrnVATSubmitted.LastModifiedDate,TrnVATSubmitted.fVATTax,TrnVATSubmitted.cMessage,TrnVatReturns.PK_VatReturnID,TrnVATSubmitted.cStatus" & _
                 " from MstVatSchedule  " & _
                   "INNER JOIN MstCompany on MstVatSchedule.FK_CompanyID=MstCompany.PK_CompanyID  " & _
                    " LEFT JOIN TrnVATReturns on MstVatSchedule.PK_VatSheduleID = TrnVATReturns.FK_VatScheduleID  " & _
                     " LEFT JOIN TrnVATSubmitted on TrnVATReturns.PK_VatReturnID = TrnVATSubmitted.FK_VatReturnID  " & _
                      " LEFT JOIN MstAgent on MstVatSchedule.FK_LastModifiedBy =MstAgent.PK_agentID " & _
                    " Where MstVatSchedule.dDueDate < '" & dteDueDate & "' and (TrnVATReturns.bIsProcessed is null or TrnVATReturns.bIsProcessed  = 0) "

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            dtVatOverDue = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dtVatOverDue

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Mirrors the VAT submitted report for EC Sales lists, using DISTINCT to fold repeated rows
    ''' together. Several columns are renamed with a 1 suffix, so consumers must bind to names such
    ''' as cCompanyName1, cMessage1 and fVATTax1 instead of the VAT report's names.
    ''' </summary>
    Public Function GetECSalesSubmittedReport() As DataTable
        Dim dtReportSubmitted As New DataTable
        Try
            Dim bIsConnectionStringEmpty As Boolean
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            ' TrnECSalesSubmitted is matched through TrnECSales.FK_ECScheduleID, which is the
            ' schedule ID. When one schedule has several TrnECSales rows, each submission repeats
            ' once per row, and DISTINCT collapses those copies.
            strSql = " Select distinct PK_ECSheduleID," & _
              "cScheduleTitle as cScheduleTitle," & _
              "FK_CompanyID," & _
              " dStartDate,dEndDate,dDueDate," & _
              "MstAgent.cAgentCompanyName as cAgentCompanyName1, " & _
              " cOtherDetails as cOtherDetails1, " & _
               " MstCompany.cCompanyName as cCompanyName1 ,MstCompany.IsLinkToSageCompany,TrnECSalesSubmitted.cCorrelationID as cCorrelationID1,TrnECSalesSubmitted.cVatXML as cVatXML,TrnECSalesSubmitted.cSubmitXML as cSubmitXML ," & _
               " TrnECSalesSubmitted.LastModifiedDate as LastModifiedDate1,TrnECSalesSubmitted.fVATTax  as fVATTax1,TrnECSalesSubmitted.cMessage as cMessage1,TrnECSalesSubmitted.cStatus" & _
                 " from MstECSchedule  " & _
                   " INNER JOIN MstCompany on MstECSchedule.FK_CompanyID=MstCompany.PK_CompanyID  " & _
                    " INNER JOIN TrnECSales on MstECSchedule.PK_ECSheduleID = TrnECSales.FK_ECScheduleID  " & _
                    " INNER JOIN TrnECSalesSubmitted on TrnECSales.FK_ECScheduleID = TrnECSalesSubmitted.FK_ECSalesID  " & _
                     " LEFT JOIN MstAgent on MstECSchedule.FK_LastModifiedBy =MstAgent.PK_agentID " & _
                   " where TrnECSales.bIsProcessed = 1  " & _
                    "and lower(TrnECSalesSubmitted.cStatus) = lower('response') "

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            dtReportSubmitted = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dtReportSubmitted

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function



    ''' <summary>
    ''' Returns the full TrnVATReturns row together with schedule, company and VAT registration
    ''' number for a processed 'response' submission. The parameter is compared with
    ''' TrnVATSubmitted.FK_VatReturnID, so the PK_VatReturnID column from GetVATSubmittedReport is
    ''' the value that fits here.
    ''' </summary>
    Public Function GetVATSubmittedDetails(iPk_VatSubmittedId As Integer) As DataTable
        Dim dtReportSubmitted As New DataTable
        Try
            Dim bIsConnectionStringEmpty As Boolean
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            ' TrnVatReturns.* repeats the return's columns after the explicitly selected ones, so
            ' PK_VatReturnID occurs more than once in the result.
            strSql = " Select PK_VatSheduleID,cScheduleTitle,FK_CompanyID, dStartDate,dEndDate,dDueDate,MstAgent.cAgentCompanyName,  cOtherDetails, " & _
              " MstCompany.cCompanyName ,MstCompany.IsLinkToSageCompany,TrnVATSubmitted.cCorrelationID, TrnVatReturns.PK_VatReturnID,TrnVatReturns.*, " & _
              " MstCompany.cVatRegNo from MstVatSchedule  " & _
                " INNER JOIN MstCompany on MstVatSchedule.FK_CompanyID=MstCompany.PK_CompanyID  " & _
                " INNER JOIN TrnVATReturns on MstVatSchedule.PK_VatSheduleID = TrnVATReturns.FK_VatScheduleID  " & _
                " INNER JOIN TrnVATSubmitted on TrnVATReturns.PK_VatReturnID = TrnVATSubmitted.FK_VatReturnID  " & _
                 " LEFT JOIN MstAgent on MstVatSchedule.FK_LastModifiedBy =MstAgent.PK_agentID " & _
                 " where TrnVATReturns.bIsProcessed = 1  and lower(TrnVATSubmitted.cStatus) = lower('response') AND TrnVATSubmitted.FK_VatReturnID = " & iPk_VatSubmittedId

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            dtReportSubmitted = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dtReportSubmitted
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function


#Region "IDisposable Support"
    ''' <summary>
    ''' Win32 CloseHandle, which Dispose uses to release the native handle field.
    ''' </summary>
    Private Declare Function CloseHandle Lib "Kernel32" Alias "CloseHandle" (ByVal handle As IntPtr) As Boolean

    Private handle As IntPtr
    Private component As System.ComponentModel.Component = New System.ComponentModel.Component()
    ' to detect redundant calls
    Private disposed As Boolean = False

    ''' <summary>
    ''' Disposes the managed Component only on the explicit Dispose path, because during
    ''' finalization other managed objects may already have been finalized. The native handle is
    ''' closed and zeroed on both paths.
    ''' </summary>
    Private Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                component.Dispose()
            End If

            ' Release unmanaged resources.
            CloseHandle(handle)
            handle = IntPtr.Zero
        End If
        ' Set after the cleanup so that a second Dispose call, or the finalizer, skips the block.
        Me.disposed = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Once Dispose has run, this stops the finalizer from repeating the cleanup.
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overrides Sub Finalize()
        ' The finalizer passes False, so only the unmanaged part of the cleanup runs.
        Dispose(False)
        MyBase.Finalize()
    End Sub

#End Region
#End Region

End Class
