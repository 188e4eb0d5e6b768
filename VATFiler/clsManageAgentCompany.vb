''' <summary>
''' Reads and maintains the links between agents and companies held in TrnAgentCompany, joining
''' MstAgent and MstCompany for display. Every method builds a command through
''' DataAccessLayer.GetCommand with the provider name from Common and runs it through a
''' DataAccessLayer helper. It then reads DataAccessLayer.ErrorMessage and rethrows any non-empty
''' text as an exception, so callers see database failures only as exceptions. GetCompanies_AddEdit
''' returns rows with a ChkSelect column, and InsertAgentCompanies and UpdateAgentCompanies read
''' that column back to decide which links to write or remove. The class also implements the dispose
''' pattern over a component and a native handle.
''' </summary>
Public Class clsManageAgentCompany

    Implements IDisposable

    ''' <summary>
    ''' Native handle that Dispose(Boolean) passes to CloseHandle and then resets to IntPtr.Zero.
    ''' </summary>
    Dim handle As IntPtr
    Dim component As New System.ComponentModel.Component()
    ''' <summary>
    ''' Set once cleanup has run, so repeated Dispose calls or a later finalizer do not release
    ''' anything twice.
    ''' </summary>
    Dim disposed As Boolean = False

    <System.Runtime.InteropServices.DllImport("Kernel32")> _
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' A positive intAgentID limits the rows to that agent's links, for example 5 gives "Where
    ''' FK_AgentID =5". Zero or a negative value, including the default, returns every link. Each
    ''' row carries all TrnAgentCompany columns plus the agent ID, agent company name and company
    ''' name, sorted by agent company name. Because the joins are inner joins, a link whose agent or
    ''' company row is missing is left out.
    ''' </summary>
    Public Function GetAgentCompaniesList(Optional ByVal intAgentID As Integer = 0) As DataTable

        Dim dtResult As New DataTable
        Dim cmd As System.Data.Common.DbCommand
        Dim sqlQuery As String

        Try
            ' In VB a Nothing string compares equal to String.Empty, so each side catches both
            ' cases. The method returns Nothing, not an empty table, so callers must check for
            ' Nothing before reading rows.
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then

                Return Nothing
            End If

            cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
            sqlQuery = String.Empty

            If intAgentID > 0 Then

                sqlQuery = "Select TrnAgentCompany.*,MstAgent.cAgentID,MstAgent.cAgentCompanyName,MstCompany.cCompanyName " _
                            & "from TrnAgentCompany INNER JOIN MstAgent on TrnAgentCompany.FK_AgentID=MstAgent.PK_AgentID INNER JOIN MstCompany on TrnAgentCompany.FK_CompanyID= MstCompany.PK_CompanyID " _
                            & "Where FK_AgentID =" & intAgentID & " " _
                            & "order by MstAgent.cAgentCompanyName"
            Else

                sqlQuery = "Select TrnAgentCompany.*,MstAgent.cAgentID,MstAgent.cAgentCompanyName,MstCompany.cCompanyName " _
           & "from TrnAgentCompany INNER JOIN MstAgent on TrnAgentCompany.FK_AgentID=MstAgent.PK_AgentID INNER JOIN MstCompany on TrnAgentCompany.FK_CompanyID= MstCompany.PK_CompanyID " _
           & "order by MstAgent.cAgentCompanyName"
            End If

            cmd.CommandText = sqlQuery
            ' In ADO.NET a timeout of 0 means the command waits without a time limit.
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text

            dtResult = DataAccessLayer.GetTable(cmd, Common._sqliteProviderName, True)

            ' DataAccessLayer reports failure through ErrorMessage rather than by throwing, so
            ' this check is what turns a failed query into an exception.
            If DataAccessLayer.ErrorMessage <> String.Empty Then

                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtResult

        Catch ex As Exception

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds the checklist used when assigning companies to an agent. For a positive agent ID,
    ''' companies linked to no agent come back with ChkSelect 0, and that agent's own companies come
    ''' back with ChkSelect 1. A company linked only to other agents meets neither condition, so it
    ''' never appears. For zero or less, only unlinked companies are listed, all unchecked. The two
    ''' UNION branches cannot overlap because one requires NOT IN and the other IN.
    ''' </summary>
    Public Function GetCompanies_AddEdit(ByVal intAgentID As Integer) As DataTable

        Dim dtResult As New DataTable
        Dim cmd As System.Data.Common.DbCommand
        Dim sqlQuery As String

        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then

                Return Nothing
            End If

            cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
            sqlQuery = String.Empty

            If intAgentID > 0 Then

                sqlQuery = "select cast(0 as bit) as ChkSelect, PK_CompanyID , cCompanyName from MstCompany where PK_CompanyID not in (select FK_CompanyID from TrnAgentCompany) union " _
                                    & " select cast(1 as bit) as ChkSelect, PK_CompanyID , cCompanyName from MstCompany where PK_CompanyID in ( select FK_CompanyID from TrnAgentCompany where FK_AgentID= " & intAgentID & " )"
            Else
                sqlQuery = "select cast(0 as bit) as ChkSelect, PK_CompanyID , cCompanyName from MstCompany where PK_CompanyID not in (select FK_CompanyID from TrnAgentCompany)"
            End If

            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text

            dtResult = DataAccessLayer.GetTable(cmd, Common._sqliteProviderName, True)

            If DataAccessLayer.ErrorMessage <> String.Empty Then

                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtResult

        Catch ex As Exception

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns every agent except those whose user name is admin or sysadmin. The names are
    ''' compared in any letter case because both sides go through lower().
    ''' </summary>
    Public Function GetAgents() As DataTable

        Dim dtResult As New DataTable
        Dim cmd As System.Data.Common.DbCommand
        Dim sqlQuery As String

        Try
            If Common._sqliteConnectionString = Nothing Or Common._sqliteConnectionString = String.Empty Then

                Return Nothing
            End If

            cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
            sqlQuery = String.Empty

            sqlQuery = "Select * from MstAgent where lower(cUserName) != 'admin' AND lower(cUserName) != 'sysadmin'"

            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 0
            cmd.CommandType = System.Data.CommandType.Text

            dtResult = DataAccessLayer.GetTable(cmd, Common._sqliteProviderName, True)

            If DataAccessLayer.ErrorMessage <> String.Empty Then

                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtResult

        Catch ex As Exception

            Throw ex
        End Try
    End Function

    Public Function InsertAgentCompanies(ByVal intAgentID As Integer, ByVal dtableCompany As DataTable)

        Dim cmd As System.Data.Common.DbCommand
        Dim sqlQuery As String

        Try

            sqlQuery = ""

            For Each row As DataRow In dtableCompany.Rows

                ' ChkSelect comes from GetCompanies_AddEdit as 0 or 1. A DBNull value would make
                ' CBool throw.
                If CBool(row("ChkSelect")) Then
                    ' DATETIME('NOW','localtime') is SQLite's current local date and time, stored
                    ' as the modification stamp.
                    sqlQuery = "Insert into TrnAgentCompany (FK_AgentID,FK_CompanyID,FK_LastModifiedBy,LastModifiedDate) " _
                            & "Values  ( " & intAgentID & " , @CompanyID , " & Common._logedInAgentID & " , DATETIME('NOW','localtime'))"

                    cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
                    cmd.CommandText = sqlQuery
                    cmd.CommandTimeout = 0
                    cmd.CommandType = CommandType.Text
                    AddParameter(cmd, "@CompanyID", row("PK_CompanyID"))

                    DataAccessLayer.ExecuteNonQuery(cmd, Common._sqliteProviderName)

                    If DataAccessLayer.ErrorMessage <> String.Empty Then
                        Throw New Exception(DataAccessLayer.ErrorMessage)
                    End If
                End If
            Next

            Return True

        Catch ex As Exception

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Brings the stored links in line with the checklist, row by row. A checked company with no
    ''' link is inserted, and an unchecked company that has a link is deleted. Any other row causes
    ''' no write. For example, checked company 7 with no link gets an insert, while unchecked
    ''' company 9 with a link gets a delete. Each row costs one count query plus at most one write,
    ''' and earlier changes stay if a later row fails.
    ''' </summary>
    Public Function UpdateAgentCompanies(ByVal intAgentID As Integer, ByVal dtableCompany As DataTable)

        Dim cmd As System.Data.Common.DbCommand
        Dim sqlQuery As String

        Try

            sqlQuery = ""

            For Each row As DataRow In dtableCompany.Rows

                If CBool(row("ChkSelect")) Then

                    ' The PK_CompanyID value is converted implicitly to Integer for the existence
                    ' check.
                    If CheckAgentCompanyExist(intAgentID, row("PK_CompanyID")) = False Then

                        sqlQuery = "Insert into TrnAgentCompany (FK_AgentID,FK_CompanyID,FK_LastModifiedBy,LastModifiedDate) " _
                                         & "Values  ( " & intAgentID & " , " & row("PK_CompanyID") & " , " & Common._logedInAgentID & " , DATETIME('NOW','localtime'))"

                        cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
                        cmd.CommandText = sqlQuery
                        cmd.CommandTimeout = 0
                        cmd.CommandType = CommandType.Text

                        DataAccessLayer.ExecuteNonQuery(cmd, Common._sqliteProviderName)

                        If DataAccessLayer.ErrorMessage <> String.Empty Then
                            Throw New Exception(DataAccessLayer.ErrorMessage)
                        End If

                    End If

                Else
                    If CheckAgentCompanyExist(intAgentID, row("PK_CompanyID")) = True Then

                        sqlQuery = " Delete from TrnAgentCompany where FK_AgentID = " & intAgentID & " AND FK_CompanyID = " & row("PK_CompanyID")

                        cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)

                        cmd.CommandText = sqlQuery
                        cmd.CommandTimeout = 0
                        cmd.CommandType = CommandType.Text

                        DataAccessLayer.ExecuteNonQuery(cmd, Common._sqliteProviderName)

                        If DataAccessLayer.ErrorMessage <> String.Empty Then
                            Throw New Exception(DataAccessLayer.ErrorMessage)
                        End If
                    End If
                End If

            Next

            Return True

        Catch ex As Exception

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Counts the rows pairing this agent and company and returns True for a count above zero. The
    ''' scalar result is converted implicitly to Integer.
    ''' </summary>
    Public Function CheckAgentCompanyExist(ByVal intAgentID As Integer, ByVal intCompanyID As Integer) As Boolean

        Dim cmd As System.Data.Common.DbCommand
        Dim intCount As Integer
        Dim sqlQuery As String

        Try

            sqlQuery = ""
            sqlQuery = "select count(*) from TrnAgentCompany where FK_AgentID = " & intAgentID & " AND FK_CompanyID = " & intCompanyID

            cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            intCount = DataAccessLayer.ExecuteScalar(cmd, Common._sqliteProviderName)

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            If intCount > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Removes all of the agent's links in one statement. If the agent has no links, the statement
    ''' affects no rows and the method still returns True.
    ''' </summary>
    Public Function DeleteAgentCompanies(ByVal intAgentID As Integer)

        Try

            Dim cmd As System.Data.Common.DbCommand
            Dim sqlQuery As String
            sqlQuery = ""

            sqlQuery = "Delete from TrnAgentCompany  where FK_AgentID = " & intAgentID

            cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            DataAccessLayer.ExecuteNonQuery(cmd, Common._sqliteProviderName)

            If DataAccessLayer.ErrorMessage <> String.Empty Then

                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return True

        Catch ex As Exception

            Throw ex
        End Try
    End Function

    Private Sub AddParameter(ByVal cmd As System.Data.Common.DbCommand, ByVal strName As String, ByVal objValue As Object)

        Dim prm As System.Data.Common.DbParameter = cmd.CreateParameter()
        prm.ParameterName = strName
        prm.Value = objValue
        cmd.Parameters.Add(prm)
    End Sub

        ''' <summary>
        ''' Runs the full cleanup, then stops the finalizer from running it again.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose

            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub


        ''' <summary>
        ''' disposing is True only when called from Dispose(), which is the only path where the
        ''' managed component is released. The finalizer passes False and leaves managed objects
        ''' alone. The native handle is closed on both paths.
        ''' </summary>
        Private Sub Dispose(ByVal disposing As Boolean)

            If Not Me.disposed Then

                If disposing Then

                    component.Dispose()
                End If

                CloseHandle(handle)
                handle = IntPtr.Zero
            End If

            disposed = True
        End Sub

        ''' <summary>
        ''' Runs only when Dispose was never called, because Dispose suppresses finalization.
        ''' </summary>
        Protected Overrides Sub Finalize()

            Dispose(False)
        End Sub
End Class
