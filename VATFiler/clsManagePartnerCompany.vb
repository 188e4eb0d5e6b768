' Manages Pastel partner companies: the rows of MstPartnerCompany in the local SQLite database and
' the Pervasive database behind each company folder. ConnectPartnerCompany opens a Pervasive
' session for a folder and registers the folder as a named database. It then fills the shared
' _pervasiveConnectionString, _pervasiveDataPath and _pervasiveCompanyName through
' GetPervasiveConnectionString, GetServerDataPath and GetPastelPartnerCompanyName.
' CheckDuplicatePartnerCompany compares against the same trimmed paths that SavePartnerCompany
' stores, and DeletePartnerCompany refuses companies still referenced in TrnCompanyLinking. The
' SQLite methods use the shared GetCommand and execution helpers and rethrow a non-empty
' ErrorMessage as an exception.
Imports System.IO
Imports System.Net
Imports System.Data
Imports DTOLib2
Imports Pervasive.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class clsManagePartnerCompany
    Implements System.IDisposable

    Public Sub New()
        component = New Component()
    End Sub

    ''begin...Step8.................................................
    ''Get All Partner Companies from lite database
    Public Function GetAllPartnerCompaniese() As DataTable

        Dim dt As New DataTable()
        Dim strSql As String = String.Empty
        Dim cmd As System.Data.Common.DbCommand

        Try
            ' Returns Nothing rather than an empty table when no SQLite connection string is set.
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            cmd = GetCommand(_sqliteProviderName)

            strSql = "select * from MstPartnerCompany"
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            dt = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)

            Return dt

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''end...Step8.................................................
    ''function for checking available company in folder
    Public Function CheckDuplicatePartnerCompany(pCompanyPath As String) As Boolean
        ' Returns False when the path is already registered. It returns True otherwise, including
        ' when the table is empty or no SQLite connection is configured. Both sides are trimmed,
        ' so " C:\Co " matches a stored "C:\Co".
        Try
            Dim dtCompanies As DataTable = GetAllCompanyFolderNames()
            If dtCompanies IsNot Nothing Then
                If dtCompanies.Rows.Count > 0 Then
                    For Each row As DataRow In dtCompanies.Rows
                        If row("cPartnerCompanyPath").ToString.Trim = pCompanyPath.Trim Then Return False
                    Next
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return True

    End Function


    'login into the pervasive company
    Public Function ConnectPartnerCompany(ByVal pCompanyPath As String, Optional ByVal pUserName As String = "", Optional ByVal pPassword As String = "") As Boolean

        Dim strDDFPath As String
        Dim strDataPath As String
        Dim CompCodes() As String
        Dim mDtoDatabase As DtoDatabase
        Dim mDtoSession As DtoSession
        ' These message boxes appear only when _DebugMode is set and mark progress through the
        ' connection steps.
        If _DebugMode Then XtraMessageBox.Show("In Function", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        If _DebugMode Then XtraMessageBox.Show("result", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        If _DebugMode Then XtraMessageBox.Show("mDtoSession", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        If _DebugMode Then XtraMessageBox.Show("mDtoDatabase", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Dim objClass As New DtoDatabase()

        If _DebugMode Then XtraMessageBox.Show("objClass", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        mDtoSession = New DtoSession()
        mDtoDatabase = New DtoDatabase()

        If _DebugMode Then XtraMessageBox.Show("variable instance initialised", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The company folder serves as both the DDF path and the data path of the Pervasive
        ' database.
        strDDFPath = pCompanyPath
        strDataPath = pCompanyPath
        Dim strServerName As String = String.Empty

        Try
            strServerName = GetServerName(pCompanyPath)
            ' A non-zero Connect result returns False before any of the shared Pervasive values
            ' are changed.
            Dim result As dtoResult = mDtoSession.Connect(strServerName, pUserName, pPassword)
            If result <> 0 Then Return False

            ' The database name is the folder's last path segment with special characters blanked:
            ' "\\SRV\Pastel\ACME(1)" gives "ACME(1)", which becomes "ACME 1". A path ending in a
            ' backslash yields an empty last segment.
            CompCodes = strDDFPath.Split("\"c)
            mDtoDatabase.Name = RemoveSpectialCharactersFromString(CompCodes(CompCodes.Length - 1))
            mDtoDatabase.DdfPath = strDDFPath
            mDtoDatabase.DataPath = strDataPath
            If _DebugMode Then XtraMessageBox.Show("Function Mid.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            mDtoDatabase.Flags = dtoDbFlags.dtoDbFlagDefault
            result = mDtoSession.Databases.Add(mDtoDatabase, mDtoDatabase.Name)
            If _DebugMode Then XtraMessageBox.Show("Method Invoked", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The shared connection string, data path and company name are assigned before the Add
            ' result is examined, so they change even when this function then returns False. The
            ' user ID and password are passed empty.
            _pervasiveConnectionString = GetPervasiveConnectionString(strServerName, mDtoDatabase.[Name].Trim(), "", "")
            _pervasiveDataPath = GetServerDataPath(strServerName, mDtoDatabase.[Name], "", "")
            'get Pastel company name
            _pervasiveCompanyName = GetPastelPartnerCompanyName(_pervasiveConnectionString)
            ' Add results 0, 7019 and 7004 are all accepted as success; any other code returns
            ' False.
            If result = 0 Or result = 7019 Or result = 7004 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        Finally
            mDtoDatabase = Nothing
            mDtoSession = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Derives the Pervasive server from the path root. A local path "C:\Data\Co" has root "C:\",
    ''' whose first segment "C:" is non-empty, so the local host name is returned. A UNC path
    ''' "\\SRV\share\Co" has root "\\SRV\share", which splits into "", "", "SRV", "share"; the loop
    ''' stops before the final segment and returns "SRV". A relative path has an empty root and
    ''' gives Nothing.
    ''' </summary>
    Private Function GetServerName(ByVal companyPath As String) As String
        Dim sysServerName As String = Dns.GetHostName()
        Dim strArray As String()
        Try
            strArray = System.IO.Path.GetPathRoot(companyPath).Split("\"c)

            If strArray.Length > 0 Then
                If strArray(0) <> "" Then Return sysServerName
                For i As Integer = 0 To strArray.Length - 2
                    If strArray(i) <> "" Then Return strArray(i)
                Next
            End If

            Return Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Each listed character becomes a space, and then only the outer spaces are trimmed, so inner
    ''' spaces stay: "A&amp;B" becomes "A B".
    ''' </summary>
    Private Function RemoveSpectialCharactersFromString(ByVal inputString As String) As String
        Dim Characters() As Char = "!@#$%^&*(){}[]""_+<>?/".ToCharArray
        Try
            For Each c As Char In Characters
                inputString = inputString.Replace(c, " "c)
            Next

            Return inputString.Trim()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads only the stored paths, for the duplicate check. It returns Nothing when no SQLite
    ''' connection string is set.
    ''' </summary>
    Private Function GetAllCompanyFolderNames() As DataTable
        Dim dt As DataTable = Nothing
        Dim strSql As String = String.Empty
        Dim cmd As System.Data.Common.DbCommand
        Try
            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            cmd = GetCommand(_sqliteProviderName)

            strSql = "select cPartnerCompanyPath from MstPartnerCompany"
            cmd.CommandText = strSql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            dt = GetTable(cmd, _sqliteProviderName, True)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)

            Return dt

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds a Pervasive connection string. Every argument is trimmed, so none may be Nothing.
    ''' Server "SRV" and database "ACME" with empty credentials give "Server Name=SRV;Database
    ''' Name=ACME;User ID=;Password=;Pooling=True; Persist Security Info=True".
    ''' </summary>
    Private Function GetPervasiveConnectionString(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As String
        Dim ConnectString As String
        Try

            ConnectString = "Server Name=" + Server.Trim() + ";Database Name=" + Database.Trim + ";User ID=" + UserName.Trim() + ";Password=" + Password.Trim() + ";Pooling=True; Persist Security Info=True"

            Return ConnectString

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    'Getting Partner Company name from Pastel
    Private Function GetPastelPartnerCompanyName(ByVal ConnectionString As String) As String
        Dim strCoName As String = Nothing
        Dim pConn As PsqlConnection = Nothing
        Dim sqlCommand As PsqlCommand = Nothing

        Try


            ' An empty connection string skips the query and returns Nothing. Otherwise the first
            ' column of the first row of LedgerParameters is read, and Convert.ToString makes a
            ' Nothing result an empty string before trimming.
            If ConnectionString <> String.Empty Then
                pConn = New PsqlConnection(ConnectionString)
                pConn.Open()

                sqlCommand = New PsqlCommand("select coName from LedgerParameters", pConn)
                strCoName = Convert.ToString(sqlCommand.ExecuteScalar()).Trim()
                If pConn.[State] = ConnectionState.Open Then
                    pConn.Close()
                End If
                Return strCoName
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return strCoName

    End Function

    ''' <summary>
    ''' Inserts a new partner row and returns True; failures surface as exceptions. The path, name
    ''' and data path are trimmed before storage, so they must not be Nothing, and the trimmed path
    ''' is what CheckDuplicatePartnerCompany compares against.
    ''' </summary>
    Public Function SavePartnerCompany(IsNewCompany As Boolean, CompanyPath As String, CompanyName As String, DataPath As String, IsActive As Byte, ConnectionString As String) As Boolean
        Dim cmd As System.Data.Common.DbCommand
        Try
            cmd = GetCommand(_sqliteProviderName)
            ' Today's date is formatted yyyy-MM-dd so that SQLite's Date() function inside the
            ' statement accepts it.
            Dim [date] As String = DateTime.Today.ToString("yyyy-MM-dd")
            cmd.CommandText = "INSERT INTO MstPartnerCompany(cPartnerCompanyPath,cPartnerCompanyName,cPartnerCompanyDataPath,cConnectionString," & _
                              "FK_LastModifiedBy,LastModifiedDate) VALUES(" & _
                              "@CompanyPath,@CompanyName,@DataPath,@ConnectionString," & _logedInAgentID.ToString & ",Date('" & [date] & "'))"
            AddParameter(cmd, "@CompanyPath", CompanyPath.Trim)
            AddParameter(cmd, "@CompanyName", CompanyName.Trim)
            AddParameter(cmd, "@DataPath", DataPath.Trim)
            AddParameter(cmd, "@ConnectionString", ConnectionString)
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0
            ExecuteNonQuery(cmd, _sqliteProviderName)
            If ErrorMessage <> String.Empty Then Throw New Exception(ErrorMessage)
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' A Nothing value is bound as an empty string, so these columns receive "" rather than NULL.
    ''' </summary>
    Private Sub AddParameter(ByVal cmd As System.Data.Common.DbCommand, ByVal name As String, ByVal value As String)
        Dim param As System.Data.Common.DbParameter = cmd.CreateParameter()
        param.ParameterName = name
        param.Value = If(value Is Nothing, String.Empty, value)
        cmd.Parameters.Add(param)
    End Sub

    ''' <summary>
    ''' Returns the folder where the database files are reachable from this machine. When the server
    ''' is this host (compared case-insensitively), DdfPath is returned unchanged. For a local-drive
    ''' DdfPath on another server, the drive root is swapped for the server share: "D:\Pastel\ACME"
    ''' on SRV becomes "\\SRV\Pastel\ACME", returned only if that folder exists. A UNC DdfPath
    ''' instead returns DataPath when that folder exists; otherwise the result is Nothing.
    ''' </summary>
    Public Function GetServerDataPath(ServerName As String, DatabaseName As String, username As String, password As String) As String
        Dim DtoDatabase As New DtoDatabase()
        Dim DtoSession As New DtoSession()
        Dim FullPath As String = String.Empty
        Dim hostName As String = Dns.GetHostName()
        Dim driveLetter As String = String.Empty
        Try
            Dim result As dtoResult = DtoSession.Connect(ServerName, username, password)
            ' set database name
            DtoDatabase.Name = DatabaseName
            ' DdfPath and DataPath are read below only after the database has been tied to the
            ' connected session under the name set above.
            DtoDatabase.Session = DtoSession
            If hostName.ToUpper() = ServerName.ToUpper() Then
                Return DtoDatabase.DdfPath
            End If

            Dim url As New Uri(DtoDatabase.DdfPath)
            If url.IsUnc = False Then
                driveLetter = Path.GetPathRoot(DtoDatabase.DdfPath)
                FullPath = DtoDatabase.DdfPath.Replace(driveLetter, "\\" + ServerName + "\")
                Dim objdir As New DirectoryInfo(FullPath)
                If objdir.Exists Then Return objdir.FullName
            Else
                Dim objdir As New DirectoryInfo(DtoDatabase.DataPath)
                If objdir.Exists Then Return objdir.FullName
            End If

            Return Nothing

        Catch ex As Exception
            Throw ex
        Finally
            DtoDatabase = Nothing
            DtoSession = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns False without deleting when the company is linked or no SQLite connection string is
    ''' set. The link check runs first.
    ''' </summary>
    Public Function DeletePartnerCompany(CompanyID As Int32) As Boolean
        Dim cmd As System.Data.Common.DbCommand
        Try

            If CheckRecordUsed(CompanyID) = False Then Return False

            Dim strSql As String = String.Empty

            If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                Return False
            End If

            cmd = GetCommand(_sqliteProviderName)

            strSql = "delete from MstPartnerCompany Where PK_PartnerCompanyID = " & CompanyID.ToString()
            cmd.CommandText = strSql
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
    ''' Returns True when no TrnCompanyLinking row references this ID with bIsPartnerCompany = 1.
    ''' Partner and Evolution IDs share the FK_SageCompany column and are told apart by that flag,
    ''' so a count of 1 returns False.
    ''' </summary>
    Public Function CheckRecordUsed(ByVal intCompanyID As Integer) As Boolean
        Dim strSql As String
        Try
            strSql = "Select Count(*) from TrnCompanyLinking where FK_SageCompany = " & intCompanyID & " and bIsPartnerCompany = 1"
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
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposed flag makes repeated calls do nothing. Only the explicit path (disposing True)
    ''' releases the Component, while the finalizer path closes just the handle.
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
