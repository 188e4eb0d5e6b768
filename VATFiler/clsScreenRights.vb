' Manages each agent's screen access rights, stored as one TrnAgentScreen row per screen.
' CheckAgentScreenExists seeds those rows by calling InsertRights when an agent has none.
' InsertRights walks GetModules and GetScreen and adds one unassigned row for each screen outside
' the Settings module. GetAgentsScreen returns the rows joined to screen and module names for
' editing, and UpdateRights writes the edited bIsAssigned flags back, stamping the shared
' logged-in agent ID as the modifier. Each database call is followed by a check of the shared
' ErrorMessage, which is raised as an exception.
Imports System.Data.Common

Public Class clsScreenRights
    Implements IDisposable

    ''' <summary>
    ''' Lists the agents whose rights can be edited. User names 'admin' and 'sysadmin' are excluded
    ''' in any letter case, and only rows with bIsAdmin = 0 pass. An agent whose bIsAdmin is null is
    ''' therefore also left out, because null = 0 is not true in SQL.
    ''' </summary>
    Public Function GetAgents() As DataTable
        Dim dtAgents As New DataTable
        Try
            Dim bIsConnectionStringEmpty As Boolean
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            strSql = "select * from MstAgent where ( lower (cUserName) != 'admin' and  lower (cUserName) != 'sysadmin') and bIsAdmin =0"

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            dtAgents = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dtAgents

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns all modules; InsertRights walks this list to group the screens module by module.
    ''' </summary>
    Public Function GetModules() As DataTable
        Dim dtAgents As New DataTable

        Try
            Dim bIsConnectionStringEmpty As Boolean
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            strSql = "Select * from MstModule"

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            dtAgents = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dtAgents

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Returns screens whose module is not the one named 'Settings'. As a result, Settings screens
    ''' never receive TrnAgentScreen rows from InsertRights and never appear in an agent's rights
    ''' list.
    ''' </summary>
    Public Function GetScreen() As DataTable
        Dim dtAgents As New DataTable
        Try

            Dim bIsConnectionStringEmpty As Boolean
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            strSql = "Select * from MstScreen where Fk_Moduleid not in (  select PK_ModuleiD from MstModule where cSModuleName = 'Settings') "

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            dtAgents = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dtAgents

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Seeds an agent's rights on first use and returns True, both when rows already exist and
    ''' after seeding. The return type is not declared, so the value comes back as Object.
    ''' </summary>
    Public Function CheckAgentScreenExists(ByVal intAgentID As Integer)
        Try
            Dim strSql As String = "select count(*) from TrnAgentScreen where FK_AgentID = " & intAgentID
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strUser As String = String.Empty
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = Data.CommandType.Text
            ' A count of zero or less triggers seeding. Once rows exist, later calls leave them
            ' untouched, so calling this repeatedly adds rows only the first time.
            Dim iCount As Integer = ExecuteScalar(cmd, _sqliteProviderName)

            If iCount <= 0 Then InsertRights(intAgentID)

            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Adds one row per eligible screen with bIsAssigned 0, so a new agent starts with every screen
    ''' listed but none granted. For example, two modules with 3 and 2 screens produce 5 inserts.
    ''' </summary>
    Public Function InsertRights(ByVal intAgentID As Integer)
        Dim dtModules As New DataTable
        Dim dtScreens As New DataTable
        Try
            ' Both tables are read once, before the loop; the screen table is then filtered per
            ' module rather than queried again.
            dtModules = GetModules()

            dtScreens = GetScreen()

            Dim strInsertScreen As String
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)

            For i As Integer = 0 To dtModules.Rows.Count - 1

                ' Replaces the view's filter with the current module on each pass. DefaultView(j)
                ' below indexes this filtered view, not the full screen table.
                dtScreens.DefaultView.RowFilter = "FK_ModuleID = " & dtModules.Rows(i)("PK_ModuleID")

                For j As Integer = 0 To dtScreens.DefaultView.Count - 1
                    ' The screen ID, the agent ID and the shared logged-in agent ID are
                    ' concatenated as numbers. DATETIME('NOW','localtime') lets SQLite stamp the
                    ' local time when the statement runs.
                    strInsertScreen = "INSERT INTO TrnAgentScreen (FK_ScreenID,FK_AgentID,bIsAssigned,FK_LastModifiedBy,LastModifiedDate) VALUES " & _
                        " ( " & dtScreens.DefaultView(j)("PK_ScreenID") & ", " & intAgentID & ",0," & _logedInAgentID & ", DATETIME('NOW','localtime') )"
                    cmd = Nothing
                    cmd = GetCommand(_sqliteProviderName)
                    cmd.CommandText = strInsertScreen
                    cmd.CommandTimeout = 0
                    cmd.CommandType = Data.CommandType.Text
                    ExecuteNonQuery(cmd, _sqliteProviderName)
                    ' Stops at the first failed insert; rows inserted for earlier screens are not
                    ' undone here.
                    If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
                Next
            Next

            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the agent's rights rows with screen and module names, sorted by module name. The
    ''' rows carry the bIsAssigned and PK_AgentScreenID columns that UpdateRights reads when the
    ''' edited table is passed back.
    ''' </summary>
    Public Function GetAgentsScreen(ByVal intAgentID As Integer) As DataTable
        Dim dtAgents As New DataTable
        Try

            Dim bIsConnectionStringEmpty As Boolean
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty

            strSql = "select TrnAgentScreen.*,MStScreen.cScreenName,MstModule.cSModuleName  as cModuleName ,MstModule.PK_ModuleID from " & _
              "TrnAgentScreen  " & _
             "INNER JOIN MstScreen on TrnAgentScreen.FK_ScreenID = MstScreen.PK_ScreenID " & _
             " INNER JOIN MstModule on MstScreen.FK_ModuleID = MstModule.PK_ModuleID " & _
             " where FK_AgentID = " & intAgentID & " order  by MstModule.cSModuleName "

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            dtAgents = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dtAgents

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Writes bIsAssigned for every row of the table, changed or not, each as its own UPDATE keyed
    ''' by PK_AgentScreenID. A Nothing table returns False without touching the database; otherwise
    ''' the result is True.
    ''' </summary>
    Public Function UpdateRights(ByVal dtableAgentScreen As DataTable)
        Try
            Dim bIsAssigned As Integer
            Dim strUpdateAgentScreen As String
            If dtableAgentScreen Is Nothing Then Return False
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)

            For i As Integer = 0 To dtableAgentScreen.Rows.Count - 1

                ' CBool turns True or any nonzero number into 1 and False or zero into 0. A DBNull
                ' cell makes CBool throw, which ends the loop.
                If CBool(dtableAgentScreen.Rows(i)("bIsAssigned")) = True Then
                    bIsAssigned = 1
                Else
                    bIsAssigned = 0
                End If


                ' Each update also restamps the modifier with the shared logged-in agent ID and
                ' sets the modification time to the local time of execution.
                strUpdateAgentScreen = "UPDATE TrnAgentScreen set bIsAssigned = " & bIsAssigned & " , FK_LastModifiedBy = " & _logedInAgentID & " ,LastModifiedDate = DATETIME('NOW','localtime') " & _
                    " where PK_AgentScreenID = " & dtableAgentScreen.Rows(i)("PK_AgentScreenID")
                cmd = Nothing
                cmd = GetCommand(_sqliteProviderName)
                cmd.CommandText = strUpdateAgentScreen
                cmd.CommandTimeout = 0
                cmd.CommandType = Data.CommandType.Text
                ExecuteNonQuery(cmd, _sqliteProviderName)
                ' Stops at the first failed update; updates already written for earlier rows
                ' remain applied.
                If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)


            Next
            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads bIsAdmin for one agent and converts it to Boolean through the function's return
    ''' variable: 1 gives True and 0 gives False.
    ''' </summary>
    Public Function CheckAgentAdmin(ByVal intAgentID As Integer) As Boolean
        Try

            Dim strSql As String = "select bIsAdmin from MstAgent where PK_AgentID = " & intAgentID
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strUser As String = String.Empty
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = Data.CommandType.Text
            CheckAgentAdmin = ExecuteScalar(cmd, _sqliteProviderName)

            ' Raised after the conversion, so a failure recorded in ErrorMessage overrides the
            ' value assigned above.
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)

        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Returns the agent's user name in lower case, comparable with the lower() checks on cUserName
    ''' in GetAgents. It returns Nothing when the connection string is empty.
    ''' </summary>
    Public Function GetUserName(ByVal intAgentID As Integer)
        Dim dtModules As New DataTable
        Dim strUserName As String = ""
        Try
            Dim bIsConnectionStringEmpty As Boolean
            bIsConnectionStringEmpty = _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty
            If bIsConnectionStringEmpty Then Return Nothing
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            Dim strSql As String = String.Empty
            strSql = "Select cUserName from MstAgent where PK_AgentID = " & intAgentID

            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            strUserName = ExecuteScalar(cmd, _sqliteProviderName).ToString
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return strUserName.ToLower
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

#Region "IDisposable Support"
    Private Declare Function CloseHandle Lib "Kernel32" Alias "CloseHandle" (ByVal handle As IntPtr) As Boolean

    Private handle As IntPtr
    Private component As System.ComponentModel.Component = New System.ComponentModel.Component()
    ' to detect redundant calls
    Private disposed As Boolean = False

    ''' <summary>
    ''' Same cleanup pattern as the report class: the Component is disposed only on the explicit
    ''' path, while the native handle is closed and zeroed on both paths.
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
        ' Marking the object disposed makes a second Dispose call, or the finalizer, skip the
        ' cleanup.
        Me.disposed = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Prevents the finalizer from repeating cleanup that Dispose has already done.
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
