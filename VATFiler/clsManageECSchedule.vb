' Reads and writes EC schedule rows in a SQLite store through DataAccessLayer, building each SQL
' statement as text and running it on a command from GetCommand for the provider in
' _sqliteProviderName. Most methods follow one sequence: return Nothing if _sqliteConnectionString
' is empty, build the SQL, set text, timeout and type, execute, then turn a non-empty
' DataAccessLayer.ErrorMessage into an exception. Listing queries use _logedInAgentName and
' _logedInAgentID to limit rows to the agent's companies, except for admin and sysadmin.
' DeleteECSchedule calls CheckRecordUsed first, and the CheckPeriod overloads test a date range
' for overlap before a schedule is saved.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.Common

Public Class clsManageECSchedule
    Implements IDisposable

    ''' <summary>
    ''' Passed to CloseHandle in Dispose(Boolean) and reset to IntPtr.Zero there.
    ''' </summary>
    Private handle As IntPtr
    ''' <summary>
    ''' Disposed only on the explicit Dispose path, never from Finalize.
    ''' </summary>
    Private component As New System.ComponentModel.Component
    ''' <summary>
    ''' Set on the first Dispose(Boolean) call so that later calls do no cleanup.
    ''' </summary>
    Private disposed As Boolean = False

    ''' <summary>
    ''' Returns schedules joined with their company name, sorted by start date. An ID above zero
    ''' selects that one schedule, while zero or a negative ID selects all schedules the agent may
    ''' see. Returns Nothing when no connection string is set.
    ''' </summary>
    Public Function GetECSchedulesList(Optional ByVal intECScheduleID As Integer = 0) As DataTable
        Dim dtblTable As New DataTable
        Dim cmdTemp As DbCommand
        Dim strSql As String
        Dim strSqlWhere As String = String.Empty
        Try
            ' With VB's = operator a Nothing string already equals String.Empty, so either test
            ' alone catches both cases. Callers must handle a Nothing result.
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
            strSql = String.Empty
            strSqlWhere = String.Empty
            ' The branch decides whether the query already has a WHERE clause, which fixes how the
            ' agent filter below must start.
            If intECScheduleID > 0 Then
                strSql = "Select PK_ECSheduleID,cScheduleTitle,FK_CompanyID,  dStartDate, dEndDate, dDueDate,cOtherDetails, MstCompany.cCompanyName  from MstECSchedule INNER JOIN MstCompany  on MstECSchedule.FK_CompanyID=MstCompany.PK_CompanyID where PK_ECSheduleID = " & intECScheduleID
            Else
                strSql = "Select PK_ECSheduleID,cScheduleTitle,FK_CompanyID, dStartDate  , dEndDate,dDueDate,cOtherDetails, MstCompany.cCompanyName  from MstECSchedule INNER JOIN MstCompany  on MstECSchedule.FK_CompanyID=MstCompany.PK_CompanyID"
            End If
            ' ToLower makes the admin check case-insensitive, so "Admin" or "SYSADMIN" also sees
            ' every company.
            If _logedInAgentName.ToLower <> "admin" And _logedInAgentName.ToLower <> "sysadmin" Then
                If intECScheduleID > 0 Then
                    ' Because the single-row query already has a WHERE, the filter starts with
                    ' "and". For ID 5 and agent 3 the text ends "where PK_ECSheduleID = 5 and
                    ' FK_CompanyID in (... FK_AgentID = 3)".
                    strSqlWhere = " and FK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & _logedInAgentID & ") "
                Else
                    strSqlWhere = " where FK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & _logedInAgentID & ") "
                End If
            Else
                strSqlWhere = ""
            End If
            ' The ORDER BY must come after any WHERE or AND filter, so it is appended last.
            strSql = strSql & strSqlWhere & " order by dStartDate "
            cmdTemp.CommandText = strSql
            cmdTemp.CommandTimeout = 0
            cmdTemp.CommandType = CommandType.Text
            dtblTable = DataAccessLayer.GetTable(cmdTemp, _sqliteProviderName, True)
            ' DataAccessLayer reports failures through ErrorMessage and does not raise them, so
            ' every call is followed by this check to turn a failure into an exception.
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtblTable
        Catch ex As Exception
            ' The handler only rethrows, so every failure, including the ErrorMessage exception
            ' above, reaches the caller.
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns every column of MstCompany. For agents other than admin and sysadmin, only companies
    ''' linked to the agent in TrnAgentCompany are returned. Here the filter matches on PK_CompanyID
    ''' because the table is MstCompany itself.
    ''' </summary>
    Public Function GetCompanies() As DataTable
        Dim dtblTable As New DataTable
        Dim cmdTemp As DbCommand
        Dim strSql As String
        Dim strSqlWhere As String = String.Empty
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
            strSql = String.Empty
            strSqlWhere = String.Empty
            strSql = "Select * from MstCompany"
            If _logedInAgentName.ToLower <> "admin" And _logedInAgentName.ToLower <> "sysadmin" Then
                strSqlWhere = " where PK_CompanyID in (Select FK_CompanyID from  TrnAgentCompany where FK_AgentID = " & _logedInAgentID & ") "
            Else
                strSqlWhere = ""
            End If
            strSql = strSql & strSqlWhere
            cmdTemp.CommandText = strSql
            cmdTemp.CommandTimeout = 0
            cmdTemp.CommandType = CommandType.Text
            dtblTable = DataAccessLayer.GetTable(cmdTemp, _sqliteProviderName, True)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtblTable
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fetches one schedule by primary key without the company join and without the agent filter,
    ''' so any agent can load any ID.
    ''' </summary>
    Public Function GetECSchedules(ByVal intECScheduleID As Integer) As DataTable
        Dim dtblTable As New DataTable
        Dim cmdTemp As DbCommand
        Dim strSql As String
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
            strSql = String.Empty
            strSql = "Select PK_ECSheduleID,cScheduleTitle,FK_CompanyID,  dStartDate, dEndDate,dDueDate,cOtherDetails from MstECSchedule Where PK_ECSheduleID = " & intECScheduleID
            cmdTemp.CommandText = strSql
            cmdTemp.CommandTimeout = 0
            cmdTemp.CommandType = CommandType.Text
            dtblTable = DataAccessLayer.GetTable(cmdTemp, _sqliteProviderName, True)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtblTable
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Updates the schedule when the ID is above zero and inserts a new one otherwise. Returns True
    ''' after the statement runs, or Nothing when no connection string is set. The function has no
    ''' declared type, so the result is an Object.
    ''' </summary>
    Public Function InsertUpdateECSchedules(ByVal intECScheduleID As Integer, ByVal strScheduleTitle As String, ByVal intCompanyID As Integer, ByVal dateStart As System.DateTime, ByVal dateEnd As System.DateTime, ByVal dateDue As DateTime, ByVal strDetails As String)
        Dim cmdTemp As DbCommand
        Dim strSql As String
        Dim strdateStart, strdateEnd, strdateDue As String
        Try
            ' Only the date part is kept as yyyy-MM-dd text. This is the same format CheckPeriod
            ' compares against, so overlap tests on stored values stay consistent.
            strdateStart = Convert.ToDateTime(dateStart).ToString("yyyy-MM-dd")
            strdateEnd = Convert.ToDateTime(dateEnd).ToString("yyyy-MM-dd")
            strdateDue = Convert.ToDateTime(dateDue).ToString("yyyy-MM-dd")
            ' Doubling single quotes keeps a title such as it's from ending the SQL string literal
            ' early; it is stored as it''s in the statement text. A Nothing title or details value
            ' throws here, before the connection check.
            strScheduleTitle = strScheduleTitle.Replace("'", "''")
            strDetails = strDetails.Replace("'", "''")

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
            strSql = String.Empty
            If intECScheduleID > 0 Then
                ' The update also stamps the agent ID and SQLite's local current time into
                ' FK_LastModifiedBy and LastModifiedDate.
                strSql = "Update MstECSchedule  SET  cScheduleTitle = '" & strScheduleTitle & "' ,FK_CompanyID =  " & intCompanyID & "  ,dStartDate = DATE('" & strdateStart & "') ,dEndDate = DATE('" & strdateEnd & "') ,dDueDate = DATE('" & strdateDue & "') ,cOtherDetails = '" & strDetails & "' ,  FK_LastModifiedBy = " & _logedInAgentID.ToString & " ,LastModifiedDate = DATETIME('NOW','localtime') WHERE PK_ECSheduleID =  " & intECScheduleID.ToString
            Else
                strSql = "Insert INTO MstECSchedule (cScheduleTitle,FK_CompanyID,dStartDate,dEndDate,dDueDate,cOtherDetails, FK_LastModifiedBy,LastModifiedDate) VALUES ( '" & strScheduleTitle & "' ," & intCompanyID & " ,DATE('" & strdateStart & "'),DATE('" & strdateEnd & "'),DATE('" & strdateDue & "'), '" & strDetails & "' , " & _logedInAgentID & ", DATETIME('NOW','localtime'))"
            End If
            cmdTemp.CommandText = strSql
            cmdTemp.CommandTimeout = 0
            cmdTemp.CommandType = CommandType.Text
            ' The affected-row count is not read, so an update whose ID matches no row still
            ' returns True.
            DataAccessLayer.ExecuteNonQuery(cmdTemp, _sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns False without deleting when sales rows reference the schedule, and True after the
    ''' delete runs. Unlike the other methods, it does not check the connection string first.
    ''' </summary>
    Public Function DeleteECSchedule(ByVal intECScheduleID As Integer) As Boolean
        Try
            Dim strSql As String
            Dim cmdTemp As DbCommand
            Dim strSqlWhere As String
            Try
                ' CheckRecordUsed returns False when the schedule is in use, so False here means
                ' the schedule must be kept.
                If CheckRecordUsed(intECScheduleID) = False Then
                    Return False
                End If
                strSql = "Delete from MstECSchedule where PK_ECSheduleID = " & intECScheduleID
                cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
                strSqlWhere = String.Empty
                cmdTemp.CommandText = strSql
                cmdTemp.CommandTimeout = 0
                cmdTemp.CommandType = CommandType.Text
                DataAccessLayer.ExecuteNonQuery(cmdTemp, _sqliteProviderName)
                If DataAccessLayer.ErrorMessage <> String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If
                Return True
            Catch ex As Exception
                Throw ex
            End Try
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Counts TrnECSales rows that point at the schedule. Returns False when at least one exists
    ''' and True when none do, so True means the schedule is free to delete.
    ''' </summary>
    Public Function CheckRecordUsed(ByVal intECScheduleID As Integer) As Boolean
        Dim cmdTemp As DbCommand
        Dim strSql, strSqlWhere As String
        Dim intCount As Integer
        Try
            strSql = "Select Count(*) from TrnECSales where FK_ECScheduleID = " & intECScheduleID
            cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
            strSqlWhere = String.Empty

            cmdTemp.CommandText = strSql
            cmdTemp.CommandTimeout = 0
            cmdTemp.CommandType = CommandType.Text
            ' A Nothing scalar converts to 0 in VB. The count is tested before ErrorMessage, so a
            ' failed query falls through to the error check below.
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp, _sqliteProviderName)
            If intCount > 0 Then
                Return False
            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the start to end range overlaps no other schedule of the same company. The
    ''' schedule with the given ID is left out, so a record being edited does not clash with its own
    ''' stored range.
    ''' </summary>
    Public Function CheckPeriod(ByVal dateStart As System.DateTime, ByVal dateEnd As System.DateTime, ByVal intCompanyID As Integer, ByVal id As Integer) As Boolean
        Dim cmdTemp, cmdTemp1, cmdTemp2, cmdTemp3 As DbCommand
        Dim dtblTable As New DataTable
        Dim strSql, strDateStart, strDateEnd As String
        Dim intCount As Integer
        Try
            strDateStart = dateStart.ToString("yyyy-MM-dd")
            ' The ISO-style text sorts like the dates themselves, which lets the BETWEEN tests
            ' below compare it with the stored DATE() text.
            strDateEnd = dateEnd.ToString("yyyy-MM-dd")

            ' Test one looks for an existing schedule that contains the new start date. BETWEEN
            ' includes both ends, so a schedule ending on the day the new one starts counts as an
            ' overlap.
            strSql = "select count(*) from MstECSchedule  where '" & strDateStart & "' Between dStartDate and dEnddate and PK_ECSheduleID != " & id & "   and FK_CompanyID = " & intCompanyID
            cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
            cmdTemp.CommandText = strSql
            cmdTemp.CommandTimeout = 0
            cmdTemp.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp, _sqliteProviderName)
            ' The method returns at the first test that finds a row, so later queries run only
            ' when earlier ones find nothing.
            If intCount > 0 Then
                Return False

            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' Test two looks for an existing schedule that contains the new end date.
            strSql = "select count(*) from MstECSchedule  where '" & strDateEnd & "' Between dStartDate and dEnddate  and PK_ECSheduleID != " & id & " and FK_CompanyID = " & intCompanyID
            cmdTemp1 = DataAccessLayer.GetCommand(_sqliteProviderName)
            cmdTemp1.CommandText = strSql
            cmdTemp1.CommandTimeout = 0
            cmdTemp1.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp1, _sqliteProviderName)
            If intCount > 0 Then
                Return False

            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If


            ' Test three catches an existing schedule that lies fully inside the new range, which
            ' tests one and two miss. With an existing range of days 10 to 20 and a new range of
            ' days 5 to 25, neither new endpoint falls in 10 to 20, but the existing start, day
            ' 10, falls in 5 to 25, so the method returns False.
            strSql = "select count(*) from MstECSchedule  where dStartDate between '" & strDateStart & "'  and '" & strDateEnd & "' and PK_ECSheduleID != " & id & " and FK_CompanyID = " & intCompanyID
            cmdTemp2 = DataAccessLayer.GetCommand(_sqliteProviderName)
            cmdTemp2.CommandText = strSql
            cmdTemp2.CommandTimeout = 0
            cmdTemp2.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp2, _sqliteProviderName)
            If intCount > 0 Then
                Return False

            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            ' Test four checks whether an existing end date falls inside the new range. Together
            ' the four tests reject any overlap between the two ranges.
            strSql = "select count(*) from MstECSchedule  where dEnddate between '" & strDateStart & "'  and '" & strDateEnd & "' and PK_ECSheduleID != " & id & " and FK_CompanyID = " & intCompanyID
            cmdTemp3 = DataAccessLayer.GetCommand(_sqliteProviderName)
            cmdTemp3.CommandText = strSql
            cmdTemp3.CommandTimeout = 0
            cmdTemp3.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp3, _sqliteProviderName)
            If intCount > 0 Then
                Return False

            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Runs the same four overlap tests without excluding any ID, so it suits a new schedule. For
    ''' an existing record, its own stored range would match and the method would return False.
    ''' </summary>
    Public Function CheckPeriod(ByVal dateStart As System.DateTime, ByVal dateEnd As System.DateTime, ByVal intCompanyID As Integer) As Boolean
        Dim cmdTemp, cmdTemp1, cmdTemp2, cmdTemp3 As DbCommand
        Dim dtblTable As New DataTable
        Dim strSql, strDateStart, strDateEnd As String
        Dim intCount As Integer
        Try
            strDateStart = dateStart.ToString("yyyy-MM-dd")
            strDateEnd = dateEnd.ToString("yyyy-MM-dd")

            strSql = "select count(*) from MstECSchedule  where '" & strDateStart & "' Between dStartDate and dEnddate   and FK_CompanyID = " & intCompanyID
            cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
            cmdTemp.CommandText = strSql
            cmdTemp.CommandTimeout = 0
            cmdTemp.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp, _sqliteProviderName)
            If intCount > 0 Then
                Return False

            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            strSql = "select count(*) from MstECSchedule  where '" & strDateEnd & "' Between dStartDate and dEnddate   and FK_CompanyID = " & intCompanyID
            cmdTemp1 = DataAccessLayer.GetCommand(_sqliteProviderName)
            cmdTemp1.CommandText = strSql
            cmdTemp1.CommandTimeout = 0
            cmdTemp1.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp1, _sqliteProviderName)
            If intCount > 0 Then
                Return False

            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If


            strSql = "select count(*) from MstECSchedule  where dStartDate between '" & strDateStart & "'  and '" & strDateEnd & "'  and FK_CompanyID = " & intCompanyID
            cmdTemp2 = DataAccessLayer.GetCommand(_sqliteProviderName)
            cmdTemp2.CommandText = strSql
            cmdTemp2.CommandTimeout = 0
            cmdTemp2.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp2, _sqliteProviderName)
            If intCount > 0 Then
                Return False

            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            strSql = "select count(*) from MstECSchedule  where dEnddate between '" & strDateStart & "'  and '" & strDateEnd & "'  and FK_CompanyID = " & intCompanyID
            cmdTemp3 = DataAccessLayer.GetCommand(_sqliteProviderName)
            cmdTemp3.CommandText = strSql
            cmdTemp3.CommandTimeout = 0
            cmdTemp3.CommandType = CommandType.Text
            intCount = DataAccessLayer.ExecuteScalar(cmdTemp3, _sqliteProviderName)
            If intCount > 0 Then
                Return False

            End If
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the schedule only when it belongs to the given company, together with the company
    ''' name and IsLinkToSageCompany. If the pair does not match, the table has no rows.
    ''' </summary>
    Public Function GetECScheduleByCompany(ByVal CompanyId As Integer, ByVal ECScheduleID As Integer) As DataTable
        Dim dtblTable As New DataTable
        Dim cmdTemp As DbCommand
        Dim strSql As String
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            cmdTemp = DataAccessLayer.GetCommand(_sqliteProviderName)
            strSql = String.Empty
            strSql = "select A.cCompanyName,B.FK_CompanyID,B.cScheduleTitle, B.dStartDate, B.dEndDate, B.dDueDate, A.IsLinkToSageCompany " & _
                    " From MstCompany A INNER JOIN MstECSchedule B ON B.FK_CompanyID = A.PK_CompanyID " & _
                    "WHERE B.FK_CompanyID = " & CompanyId.ToString & " AND B.PK_ECSheduleID = " & ECScheduleID.ToString & " "
            cmdTemp.CommandText = strSql
            cmdTemp.CommandTimeout = 0
            cmdTemp.CommandType = CommandType.Text
            dtblTable = DataAccessLayer.GetTable(cmdTemp, _sqliteProviderName, True)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtblTable
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Returns a one-row, one-column table holding the latest end date among the company's
    ''' schedules. A company with no schedules gets a NULL cell, which shows as DBNull. The function
    ''' has no declared type, so the result is an Object.
    ''' </summary>
    Public Function GetLastMonthOfcompany(ByVal iCompanyID As Integer)
        Dim cmdSelect As DbCommand
        Dim dtbl As DataTable
        Dim strSelect As String
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            cmdSelect = DataAccessLayer.GetCommand(_sqliteProviderName)
            strSelect = String.Empty
            ' MAX works on the stored yyyy-MM-dd text, which orders the same way as the dates.
            strSelect = "SELECT MAX(dEndDate) FROM MstECSchedule WHERE FK_CompanyID = " & iCompanyID

            cmdSelect.CommandText = strSelect
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            dtbl = DataAccessLayer.GetTable(cmdSelect, _sqliteProviderName, True)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtbl
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region " IDisposable Support "
    ''' <summary>
    ''' The managed component is disposed only when called from Dispose(). CloseHandle runs on the
    ''' first call from either path.
    ''' </summary>
    Private Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Check to see if Dispose has already been called.
        If Not Me.disposed Then
            ' If disposing equals true, dispose all managed
            ' and unmanaged resources.
            If disposing Then
                ' Dispose managed resources.
                component.Dispose()
            End If

            ' Clean up unmanaged resources here.
            ' If disposing is false,
            ' only the following code is executed.
            CloseHandle(handle)
            ' Zeroing the field keeps later code from passing the already-closed handle again.
            handle = IntPtr.Zero

            ' Note that this is not thread safe.
        End If
        ' Set outside the If block, so a second call from either Dispose() or Finalize skips all
        ' cleanup.
        Me.disposed = True
    End Sub

    ' Use interop to call the method necessary
    ' to clean up the unmanaged resource.
    <System.Runtime.InteropServices.DllImport("Kernel32")> _
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As [Boolean]
    End Function

    ' This Finalize method will run only if the
    ' Dispose method does not get called.
    Protected Overrides Sub Finalize()
        ' Do not re-create Dispose clean-up code here.
        Dispose(False)
        ' Passing False keeps the finalizer from touching the component, which may already have
        ' been finalized.
        MyBase.Finalize()
    End Sub

    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Cleanup runs with disposing True, so both the component and the handle are released.
        Dispose(True)
        ' After explicit disposal the finalizer has nothing left to do, so it is suppressed.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
