' Reads, writes and validates VAT schedule rows in an SQLite database, where each row is a dated
' filing period for one company. Every method builds an SQL string and wraps it in a command from
' GetCommand for the current provider. It runs the command through DataAccessLayer and turns a
' non-empty ErrorMessage afterwards into an exception. The list and company queries limit results
' to companies linked to the logged-in agent in TrnAgentCompany, unless the agent is admin or
' sysadmin. CheckPeriod reports whether a proposed period overlaps an existing one for the same
' company. DeleteVATSchedule consults CheckRecordUsed before removing a schedule and its returns.
Imports System
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.ComponentModel

''' <summary>
''' Implements IDisposable with a disposed flag; the data methods keep no state between calls, so
''' one instance can serve any number of queries.
''' </summary>
Public Class clsManageVATSchedule
    Implements IDisposable


    ''' <summary>
    ''' Win32 CloseHandle, called only from Dispose(Boolean) to release handle.
    ''' </summary>
    <DllImport("Kernel32")> _
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Closed through CloseHandle during disposal and then reset to IntPtr.Zero.
    ''' </summary>
    Private handle As IntPtr

    ''' <summary>
    ''' Disposed only on the explicit Dispose path, never from the finalizer.
    ''' </summary>
    Private component As New System.ComponentModel.Component()
    ''' <summary>
    ''' Set once disposal has run, so later calls to Dispose skip the release steps.
    ''' </summary>
    Private disposed As Boolean = False

    ''' <summary>
    ''' An id of 0 or less lists every visible schedule, while a positive id narrows the result to
    ''' that one row, still under the agent filter. A non-admin asking for a schedule of an unlinked
    ''' company therefore gets an empty table. Each row carries the company name from the join.
    ''' </summary>
    Public Function GetVatSchedulesList(Optional ByVal intVatScheduleID As Integer = 0) As DataTable
        '***************************************************
        '** Purpose  : to get the VatSchedule from the table
        '**            
        '** Inputs   : intVatScheduleID
        '**           
        '** Returns  : Returns a DataTable
        '**           
        '***************************************************
        Dim dtParam As New DataTable
        Try
            ' With no connection string the method returns Nothing rather than an empty table, so
            ' callers must test for Nothing; in VB a string compared with = to Nothing is treated
            ' as empty, so both tests match the same values.
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            Dim strText As String = String.Empty
            Dim strLimitToAgent As String = String.Empty
            ' A positive id produces a statement that already has a WHERE clause, which decides
            ' how the agent filter is joined on below.
            If intVatScheduleID > 0 Then
                strText = "Select PK_VatSheduleID,cScheduleTitle,FK_CompanyID,  dStartDate, dEndDate, dDueDate,cOtherDetails, MstCompany.cCompanyName " & _
                                " from MstVatSchedule INNER JOIN MstCompany  on MstVatSchedule.FK_CompanyID=MstCompany.PK_CompanyID where PK_VatSheduleID = " & intVatScheduleID

            Else
                strText = "Select PK_VatSheduleID,cScheduleTitle,FK_CompanyID, dStartDate  , dEndDate,dDueDate,cOtherDetails, MstCompany.cCompanyName " &
                                  " from MstVatSchedule INNER JOIN MstCompany  on MstVatSchedule.FK_CompanyID=MstCompany.PK_CompanyID"

            End If

            ' The name is lowercased, so Admin or SYSADMIN also see every company; it must not be
            ' Nothing, because ToLower would throw.
            If _logedInAgentName.ToLower <> "admin" And _logedInAgentName.ToLower <> "sysadmin" Then
                If intVatScheduleID > 0 Then
                    ' Starts with 'and' because the id branch already has WHERE; for example agent
                    ' 7 asking for schedule 12 gives '... where PK_VatSheduleID = 12 and
                    ' FK_CompanyID in (Select FK_CompanyID from TrnAgentCompany where FK_AgentID =
                    ' 7)'.
                    strLimitToAgent = " and FK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & _logedInAgentID & ") "
                Else
                    ' Without an id there is no WHERE yet, so this fragment opens one.
                    strLimitToAgent = " where FK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & _logedInAgentID & ") "
                End If
            Else
                strLimitToAgent = ""
            End If


            ' The ORDER BY has to come after any filter, and returns schedules earliest start
            ' first.
            strText = strText & strLimitToAgent & " order by dStartDate "

            dbCommand.CommandText = strText
            ' A timeout of 0 asks the ADO.NET command to wait without limit.
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dtParam = DataAccessLayer.GetTable(dbCommand, _sqliteProviderName, True)
            ' A non-empty ErrorMessage after the read becomes an exception, so the caller sees a
            ' failed read as an exception rather than as a returned table.
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return dtParam
        Catch selException As Exception
            Throw selException
        End Try
    End Function


    ''' <summary>
    ''' Returns all MstCompany columns: every company for admin and sysadmin, only the companies
    ''' linked in TrnAgentCompany for any other agent, and Nothing when no connection string is set.
    ''' </summary>
    Public Function GetCompanies() As DataTable
        '***************************************************
        '** Purpose  : to get the companies from the table
        '**            
        '** Inputs   : 
        '**           
        '** Returns  : Returns a DataTable
        '**           
        '***************************************************
        Dim dtParam As New DataTable
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            Dim strText As String = String.Empty
            Dim strLimitToAgent As String = String.Empty

            strText = "Select * from MstCompany"


            If _logedInAgentName.ToLower <> "admin" And _logedInAgentName.ToLower <> "sysadmin" Then
                ' Matches on PK_CompanyID because the outer table here is MstCompany itself rather
                ' than a schedule table.
                strLimitToAgent = " where PK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & _logedInAgentID & ") "
            Else
                strLimitToAgent = ""
            End If

            strText = strText & strLimitToAgent

            dbCommand.CommandText = strText
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dtParam = DataAccessLayer.GetTable(dbCommand, _sqliteProviderName, True)
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return dtParam
        Catch selException As Exception
            Throw selException
        End Try
    End Function


    ''' <summary>
    ''' Unlike GetVatSchedulesList, this reads one row by id with no company join and no agent
    ''' filter, so the row comes back whoever is logged in, and an id that does not exist gives an
    ''' empty table.
    ''' </summary>
    Public Function GetVatSchedules(ByVal intVatScheduleID As Integer) As DataTable
        '***************************************************
        '** Purpose  : to get the VatSchedule from the table
        '**            
        '** Inputs   : intVatScheduleID
        '**           
        '** Returns  : Returns a DataTable
        '**           
        '***************************************************
        Dim dtParam As New DataTable
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            Dim strText As String = String.Empty

            strText = "Select PK_VatSheduleID,cScheduleTitle,FK_CompanyID,  dStartDate, dEndDate,dDueDate,cOtherDetails from MstVatSchedule Where PK_VatSheduleID = " & intVatScheduleID


            dbCommand.CommandText = strText
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            dtParam = DataAccessLayer.GetTable(dbCommand, _sqliteProviderName, True)
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return dtParam
        Catch selException As Exception
            Throw selException
        End Try
    End Function

    ''' <summary>
    ''' An id above 0 updates that row, and 0 or a negative id inserts a new one. The function
    ''' declares no return type, so it returns Object: True after a successful write and Nothing
    ''' when no connection string is set. Title and details must not be Nothing, since Replace is
    ''' called on both.
    ''' </summary>
    Public Function InsertUpdateVATSchedules(ByVal intVATScheduleID As Integer, ByVal strScheduleTitle As String, ByVal intCompanyID As Integer, ByVal dateStart As Date, ByVal dateEnd As Date, ByVal dateDue As Date, _
                                        ByVal strDetails As String)
        '***************************************************
        '** Purpose  : Add a new record or update an existing one
        '** Inputs   : schedule ID, title, company, dates and details
        '**           
        '** Returns  : boolean
        '**           
        '***************************************************
        Try

            ' Dates become yyyy-MM-dd text so SQLite's DATE() accepts them and so the text
            ' comparisons in CheckPeriod and the ORDER BY in the list query sort them in calendar
            ' order.
            Dim strStartDate As String = Convert.ToDateTime(dateStart).ToString("yyyy-MM-dd")
            Dim strEndDate As String = Convert.ToDateTime(dateEnd).ToString("yyyy-MM-dd")
            Dim strDueDate As String = Convert.ToDateTime(dateDue).ToString("yyyy-MM-dd")


            ' Doubling single quotes keeps an apostrophe inside the SQL literal: a title written
            ' as Q1's period appears as Q1''s period in the statement and is stored as Q1's
            ' period.
            strScheduleTitle = strScheduleTitle.Replace("'", "''")
            strDetails = strDetails.Replace("'", "''")
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            Dim strText As String = String.Empty

            If intVATScheduleID > 0 Then

                ' Every editable column is overwritten and the modifier and time stamp are
                ' refreshed; if no row has this id the update changes nothing and the method still
                ' returns True.
                strText = "Update MstVatSchedule  SET  " & _
                                "cScheduleTitle = '" & strScheduleTitle & "' " & _
                                ",FK_CompanyID =  " & intCompanyID & _
                                "  ,dStartDate = DATE('" & strStartDate & "') " & _
                                ",dEndDate = DATE('" & strEndDate & "') " & _
                                ",dDueDate = DATE('" & strDueDate & "') " & _
                                ",cOtherDetails = '" & strDetails & "' " & _
                                ",  FK_LastModifiedBy = " & _logedInAgentID.ToString & " " & _
                                ",LastModifiedDate = DATETIME('NOW','localtime') " & _
                            "WHERE PK_VatSheduleID =  " & intVATScheduleID.ToString
            Else

                ' PK_VatSheduleID is left out of the column list, so the new row's key comes from
                ' the database rather than from this method.
                strText = "Insert INTO MstVatSchedule (cScheduleTitle,FK_CompanyID,dStartDate,dEndDate,dDueDate,cOtherDetails, " & _
                            "FK_LastModifiedBy,LastModifiedDate) " & _
                            "VALUES ( '" & strScheduleTitle & "' ," & intCompanyID & " " & _
                            ",DATE('" & strStartDate & "'),DATE('" & strEndDate & "'),DATE('" & strDueDate & "'), '"

                ' DATETIME('NOW','localtime') stamps the row with the local clock time of the
                ' machine running SQLite, and FK_LastModifiedBy records the logged-in agent.
                strText = strText & strDetails & "' , " & _logedInAgentID & ", DATETIME('NOW','localtime'))"

            End If
            dbCommand.CommandText = strText
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            DataAccessLayer.ExecuteNonQuery(dbCommand, _sqliteProviderName)
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return True
        Catch selException As Exception
            Throw selException
        End Try
    End Function

    ''' <summary>
    ''' Returns False and deletes nothing when CheckRecordUsed reports a submitted return for the
    ''' schedule; otherwise removes the schedule row, then its trnVatReturns rows, and returns True.
    ''' </summary>
    Public Function DeleteVATSchedule(ByVal intVATScheduleID As Integer) As Boolean
        '***************************************************
        '** Purpose  : Deletes a record from the MstVatSchedule table and its returns
        '**            
        '** Inputs   : intVATScheduleID
        '**           
        '** Returns  : boolean
        '**           
        '***************************************************
        Try
            Try

                ' CheckRecordUsed returns True when the schedule is free to delete, so False here
                ' means it is in use; for example, a schedule with three returns, one of them in
                ' trnVATSubmitted, gives a count of 1 and the delete is refused.
                If Not CheckRecordUsed(intVATScheduleID) Then Return False

                Dim strText As String = "Delete from MstVatSchedule where PK_VatSheduleID = " & intVATScheduleID
                Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
                Dim strError As String = String.Empty

                dbCommand.CommandText = strText
                dbCommand.CommandTimeout = 0
                dbCommand.CommandType = CommandType.Text

                DataAccessLayer.ExecuteNonQuery(dbCommand, _sqliteProviderName)
                If Not ErrorMessage = String.Empty Then
                    Throw New Exception(ErrorMessage)
                End If

                ' Only unsubmitted returns can remain at this point, because the check above
                ' refused schedules with submitted ones. They are removed in a separate command
                ' after the schedule row, so an error here raises an exception with the schedule
                ' already deleted.
                strText = "Delete from trnVatReturns where FK_VatScheduleID = " & intVATScheduleID
                Dim dbCommand2 As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
                dbCommand2.CommandText = strText
                dbCommand2.CommandTimeout = 0
                dbCommand2.CommandType = CommandType.Text

                DataAccessLayer.ExecuteNonQuery(dbCommand2, _sqliteProviderName)
                If Not ErrorMessage = String.Empty Then
                    Throw New Exception(ErrorMessage)
                End If
                Return True

            Catch selException As Exception
                Throw selException
            End Try

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Returns True when no return of the schedule has a submission record and False when at least
    ''' one does.
    ''' </summary>
    Public Function CheckRecordUsed(intVATScheduleID As Integer) As Boolean
        Try
            Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            Dim strText As String = String.Empty
            Dim sql As New System.Text.StringBuilder

            sql.Append("SELECT COUNT(*) FROM trnVatReturns ")
            ' The inner joins count only returns whose schedule row exists and which have a
            ' matching trnVATSubmitted row, so unsubmitted returns do not count.
            sql.Append("INNER JOIN mstVatSchedule ON PK_VatSheduleID = FK_VatScheduleID ")
            sql.Append("INNER JOIN trnVATSubmitted ON PK_VatReturnID = FK_VatReturnID ")
            sql.Append("WHERE FK_VatScheduleID = " + intVATScheduleID.ToString())

            strText = sql.ToString()

            dbCommand.CommandText = strText
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text

            ' COUNT(*) without GROUP BY yields exactly one value, which implicit conversion turns
            ' into an Integer here.
            Dim intCount As Integer = DataAccessLayer.ExecuteScalar(dbCommand, _sqliteProviderName)

            ' A positive count returns before ErrorMessage is examined.
            If intCount > 0 Then
                Return False
            End If

            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return True
        Catch selException As Exception
            Throw selException
        End Try
    End Function

    ''' <summary>
    ''' Returns False if the proposed start-to-end range overlaps any other schedule of the same
    ''' company, and True otherwise. The row whose key equals id is left out of every test, so a
    ''' schedule being edited does not clash with its own stored period.
    ''' </summary>
    Public Function CheckPeriod(ByVal dateStart As DateTime, ByVal dateEnd As DateTime, ByVal intCompanyID As Integer, ByVal id As Integer) As Boolean
        Try
            Dim dtParam As New DataTable

            Dim strText As String = String.Empty

            ' The tests compare yyyy-MM-dd text, which sorts in calendar order, so they rely on
            ' dStartDate and dEndDate being stored in that same form, as InsertUpdateVATSchedules
            ' writes them.
            Dim strStartDate As String = dateStart.ToString("yyyy-MM-dd")
            Dim strEndDate As String = dateEnd.ToString("yyyy-MM-dd")
            '' ============== check within period ============================== 

            strText = "select count(*) from MstVatSchedule  where '" & strStartDate & "' Between dStartDate and dEnddate and PK_VatSheduleID != " & id & _
                        "   and FK_CompanyID = " & intCompanyID

            ' First test: the new start falls inside an existing period. BETWEEN is inclusive, so
            ' a new period starting on the very day an existing one ends counts as an overlap.
            Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            dbCommand.CommandText = strText
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text
            Dim intCount As Integer = DataAccessLayer.ExecuteScalar(dbCommand, _sqliteProviderName)
            ' Each test returns False as soon as it finds a clash, so later queries run only when
            ' the earlier ones found nothing.
            If intCount > 0 Then
                Return False
            End If


            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            ' Second test: the new end falls inside an existing period; existing February to April
            ' against new January to March is caught here because the new end lies in March.
            strText = "select count(*) from MstVatSchedule  where '" & strEndDate & "' Between dStartDate and dEnddate  and PK_VatSheduleID != " & id & _
                            " and FK_CompanyID = " & intCompanyID
            Dim dbCommand1 As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            dbCommand1.CommandText = strText
            dbCommand1.CommandTimeout = 0
            dbCommand1.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(dbCommand1, _sqliteProviderName)
            If intCount > 0 Then
                Return False
            End If


            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            '' ============== check includes period ============================== 
            strText = "select count(*) from MstVatSchedule  where dStartDate between '" & strStartDate & "'  and '" & strEndDate & "' and PK_VatSheduleID != " & id & _
                                " and FK_CompanyID = " & intCompanyID
            ' Third test: the new period encloses an existing one, which the first two tests miss.
            ' New January to June against existing March to April has neither endpoint inside the
            ' old period, but the old start lies between the new dates.
            Dim dbCommand2 As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            dbCommand2.CommandText = strText
            dbCommand2.CommandTimeout = 0
            dbCommand2.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(dbCommand2, _sqliteProviderName)
            If intCount > 0 Then
                Return False
            End If



            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            '' ============== check includes enddate ============================== 
            strText = "select count(*) from MstVatSchedule  where dEnddate between '" & strStartDate & "'  and '" & strEndDate & "' and PK_VatSheduleID != " & id & _
                                " and FK_CompanyID = " & intCompanyID
            ' Fourth test: an existing period whose end date falls inside the new range.
            Dim dbCommand3 As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            dbCommand3.CommandText = strText
            dbCommand3.CommandTimeout = 0
            dbCommand3.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(dbCommand3, _sqliteProviderName)
            If intCount > 0 Then
                Return False
            End If
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            ' Reaching here means none of the four counts found an overlapping period for the
            ' company.
            Return True
        Catch selException As Exception
            Throw selException
        End Try
    End Function

    ''' <summary>
    ''' Runs the same four overlap tests without excluding any row, for a period not yet stored; run
    ''' against an already saved schedule, that schedule's own row makes the first test match and
    ''' the method returns False.
    ''' </summary>
    Public Function CheckPeriod(ByVal dateStart As DateTime, ByVal dateEnd As DateTime, ByVal intCompanyID As Integer) As Boolean
        Try
            Dim dtParam As New DataTable

            Dim strText As String = String.Empty

            Dim strStartDate As String = dateStart.ToString("yyyy-MM-dd")
            Dim strEndDate As String = dateEnd.ToString("yyyy-MM-dd")
            '' ============== check within period ============================== 


            strText = "select count(*) from MstVatSchedule  where '" & strStartDate & "' Between dStartDate and dEnddate   and FK_CompanyID = " & intCompanyID
            Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            dbCommand.CommandText = strText
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text
            Dim intCount As Integer = DataAccessLayer.ExecuteScalar(dbCommand, _sqliteProviderName)
            If intCount > 0 Then
                Return False
            End If


            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If


            strText = "select count(*) from MstVatSchedule  where '" & strEndDate & "' Between dStartDate and dEnddate   and FK_CompanyID = " & intCompanyID
            Dim dbCommand1 As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            dbCommand1.CommandText = strText
            dbCommand1.CommandTimeout = 0
            dbCommand1.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(dbCommand1, _sqliteProviderName)
            If intCount > 0 Then
                Return False
            End If


            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            '' ============== check includes period ============================== 
            strText = "select count(*) from MstVatSchedule  where dStartDate between '" & strStartDate & "'  and '" & strEndDate & "'  and FK_CompanyID = " & intCompanyID
            Dim dbCommand2 As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            dbCommand2.CommandText = strText
            dbCommand2.CommandTimeout = 0
            dbCommand2.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(dbCommand2, _sqliteProviderName)
            If intCount > 0 Then
                Return False
            End If



            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            '' ============== check includes enddate ============================== 
            strText = "select count(*) from MstVatSchedule  where dEnddate between '" & strStartDate & "'  and '" & strEndDate & "'  and FK_CompanyID = " & intCompanyID
            Dim dbCommand3 As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            dbCommand3.CommandText = strText
            dbCommand3.CommandTimeout = 0
            dbCommand3.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(dbCommand3, _sqliteProviderName)
            If intCount > 0 Then
                Return False
            End If
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If


            Return True
        Catch selException As Exception
            Throw selException
        End Try
    End Function

    ''' <summary>
    ''' Returns Object: Nothing without a connection string, otherwise a DataTable with one row
    ''' holding the latest dEndDate of the company's schedules; if the company has none, MAX yields
    ''' NULL and the cell holds DBNull.
    ''' </summary>
    Public Function GetLastMonthOfcompany(ByVal iCompanyID As Integer)
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            Dim strText As String = String.Empty
            Dim dbCommand As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            strText = "SELECT MAX(dEndDate) FROM MstVatSchedule WHERE FK_CompanyID = " & iCompanyID
            dbCommand.CommandText = strText
            dbCommand.CommandTimeout = 0
            dbCommand.CommandType = CommandType.Text
            Dim dt As DataTable
            dt = DataAccessLayer.GetTable(dbCommand, _sqliteProviderName, True)
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If
            Return dt
        Catch selException As Exception
            Throw selException
        End Try
    End Function

    ''' <summary>
    ''' Releases managed and unmanaged parts, then SuppressFinalize keeps the finalizer from running
    ''' Dispose(False) later for the same object.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag separates the explicit path, which may touch the managed component, from
    ''' the finalizer path, which must not because that object may already have been finalized.
    ''' </summary>
    Private Sub Dispose(ByVal disposing As Boolean)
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
            handle = IntPtr.Zero

            ' Note that this is not thread safe.
        End If
        disposed = True
    End Sub

    ''' <summary>
    ''' Runs only if Dispose was never called, since Dispose suppresses finalization.
    ''' </summary>
    Protected Overrides Sub Finalize()
        ' Do not re-create Dispose clean-up code here.
        ' Calling Dispose(false) is optimal for readability and maintainability.
        Dispose(False)
        MyBase.Finalize()
    End Sub


End Class
