' Keeps the register of Evolution companies in the local SQLite database, listing, adding and
' deleting rows of MstEvolutionCompany, and reads a company name from the Evolution database
' itself through the other provider. Every method builds a command with the shared GetCommand
' helper and runs it through GetTable, ExecuteNonQuery or ExecuteScalar. It then treats a
' non-empty shared ErrorMessage as failure and throws it. DeleteEvolutionCompany calls
' CheckRecordUsed first, so a company still referenced in TrnCompanyLinking is not deleted. The
' class owns a Component that is released through the Dispose pattern at the end.
Imports System.ComponentModel
Imports System.Data
Public Class clsManageEvolutionCompany
    Implements IDisposable

    Public Sub New()
        component = New Component()
    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty table, when no SQLite connection string is set, so callers
    ''' must test for Nothing. An ID above zero filters to one company: 7 gives "select * from
    ''' MstEvolutionCompany where PK_EvolutionCompanyID = 7". Zero (the default) or a negative ID
    ''' returns every row.
    ''' </summary>
    Public Function GetEvolutionCompanies(Optional ByVal intEvolutionCompanyID As Int32 = 0) As DataTable

        Dim dt As New DataTable()
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Dim sqlQuery As String
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If
            cmd = GetCommand(_sqliteProviderName)
            sqlQuery = String.Empty
            If intEvolutionCompanyID > 0 Then
                sqlQuery = " select * from MstEvolutionCompany where PK_EvolutionCompanyID = " & intEvolutionCompanyID
            Else
                sqlQuery = " select * from MstEvolutionCompany"
            End If
            cmd.CommandText = sqlQuery
            ' A CommandTimeout of 0 lets the command run with no time limit; every command in
            ' these classes uses it.
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            dt = GetTable(cmd, _sqliteProviderName, True)

            ' The shared helpers report failure through ErrorMessage, and rethrowing here turns
            ' that into an exception for the caller.
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return dt
        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Inserts a new company marked active (bIsEvolutionCompanyActive = 1) and stamps it with
    ''' _logedInAgentID and the local time from SQLite's DATETIME('NOW','localtime'). The function
    ''' has no declared return type, so it returns a boxed True on success; a failure arrives as an
    ''' exception rather than False.
    ''' </summary>
    Public Function InsertEvolutionComapny(ByVal strCompanyName As String, _
                                           ByVal strServerName As String, _
                                           ByVal strConnectionString As String, _
                                           ByVal strDatabaseName As String)

        Try
            Dim strSql As String = ""
            Dim cmd As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            strSql = "INSERT INTO MstEvolutionCompany " & _
                             "(cCompanyName,cCompanyServerName,bIsEvolutionCompanyActive,cConnectionString,cDatabaseName,FK_LastModifiedBy,LastModifiedDate) " & _
                            "VALUES ( @CompanyName, @ServerName,1, @ConnectionString, @DatabaseName ," & _logedInAgentID & ", DATETIME('NOW','localtime') )"

            cmd = GetCommand(_sqliteProviderName)
            cmd.CommandText = strSql
            AddParameter(cmd, "@CompanyName", strCompanyName)
            AddParameter(cmd, "@ServerName", strServerName)
            AddParameter(cmd, "@ConnectionString", strConnectionString)
            AddParameter(cmd, "@DatabaseName", strDatabaseName)
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text
            ExecuteNonQuery(cmd, _sqliteProviderName)

            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Binds a named parameter. A Nothing value is stored as an empty string, so these columns
    ''' never receive NULL from this class.
    ''' </summary>
    Private Sub AddParameter(ByVal cmd As System.Data.Common.DbCommand, ByVal name As String, ByVal value As String)
        Dim param As System.Data.Common.DbParameter = cmd.CreateParameter()
        param.ParameterName = name
        param.Value = If(value Is Nothing, String.Empty, value)
        cmd.Parameters.Add(param)
    End Sub

    ''' <summary>
    ''' Uses _sqlProviderName rather than the SQLite provider, so it reads the Evolution company
    ''' database. ExecuteScalar yields the first column of the first row of Entities, and
    ''' Convert.ToString turns Nothing into an empty string, so an empty table gives "" rather than
    ''' an error.
    ''' </summary>
    Public Function ReadCompanyName_FromEvolutionDB() As String

        Dim strCompanyName As String = ""
        Try
            Dim cmdEvolutiondatabase As System.Data.Common.DbCommand = GetCommand(_sqlProviderName)
            Dim strSql As String = String.Empty
            strSql = " select Name from Entities"

            cmdEvolutiondatabase.CommandText = strSql
            cmdEvolutiondatabase.CommandTimeout = 0
            cmdEvolutiondatabase.CommandType = CommandType.Text

            strCompanyName = Convert.ToString(ExecuteScalar(cmdEvolutiondatabase, _sqlProviderName))

            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return strCompanyName
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns False without deleting when CheckRecordUsed finds the company linked. It returns
    ''' True only after the delete has run with no ErrorMessage.
    ''' </summary>
    Public Function DeleteEvolutionCompany(ByVal intEvoCompanyID As Int32) As Boolean
        Try
            If CheckRecordUsed(intEvoCompanyID) = False Then Return False
            Dim cmd As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            Dim sqlQuery As String = String.Empty

            sqlQuery = " Delete from MstEvolutionCompany where PK_EvolutionCompanyID = " & intEvoCompanyID
            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            ExecuteNonQuery(cmd, _sqliteProviderName)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Returns True when the company is free to delete. bIsPartnerCompany = 0 restricts the count
    ''' to Evolution-side links, so a count of 2 returns False; the partner class runs the same
    ''' query with the flag set to 1.
    ''' </summary>
    Public Function CheckRecordUsed(ByVal intCompanyID As Integer) As Boolean
        Dim strSql As String
        Try
            strSql = "Select Count(*) from TrnCompanyLinking where FK_SageCompany = " & intCompanyID & " and bIsPartnerCompany = 0"
            Dim cmDuplicate As System.Data.Common.DbCommand = GetCommand(_sqliteProviderName)
            Dim sqlQuery As String = String.Empty
            cmDuplicate.CommandText = strSql
            cmDuplicate.CommandTimeout = 0
            cmDuplicate.CommandType = CommandType.Text

            Dim Total As Integer = CType(ExecuteScalar(cmDuplicate, _sqliteProviderName), Integer)
            If Total > 0 Then
                Return False
            End If

            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region "Dispose"
    Private disposed As Boolean = False
    Private handle As IntPtr
    Private component As Component

    <System.Runtime.InteropServices.DllImport("Kernel32")> _
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
    End Function

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Stops the finalizer from running Dispose(False) again after an explicit Dispose.
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Dispose(True) from the public method releases the managed Component and the handle. The
    ''' finalizer passes False, so only the handle is closed, because other managed objects may
    ''' already have been finalized. The disposed flag makes repeated calls do nothing.
    ''' </summary>
    Private Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                component.Dispose()
            End If

            CloseHandle(handle)
            handle = IntPtr.Zero
        End If
        disposed = True

    End Sub

    Protected Overrides Sub Finalize()
        Dispose(False)
    End Sub
#End Region

End Class
