Imports VATFiler.DataAccessLayer
Imports Microsoft.Win32
Imports System.IO
Imports System.Threading
Imports Microsoft.SqlServer.Management.Smo
Imports DevExpress.XtraEditors
Imports winDebit
Imports System.Security.Permissions
Imports System.ServiceModel
Imports System.Xml
Imports System.Configuration

Imports System.Diagnostics

Imports AxRegisterControl
Imports System.Data.Common
Imports System.Text

''' <summary>
''' Shared fields act as process-wide settings. CheckDefaultSettings and
''' ReadValuesFromWindowsRegistry fill the paths and connection strings, and the licence methods
''' fill CMPath, MaxCompanies and the registration flag. The data methods then read
''' _sqliteProviderName and _sqliteConnectionString, so the settings methods must run before any
''' database call.
''' </summary>
Public Class Common

    ''' <summary>
    ''' File name only. Both CheckDefaultSettings and SetDataSourcePath join it to
    ''' Application.StartupPath to find the config file they load.
    ''' </summary>
    Public Shared _applicationConfigFile As String = "VATFiler.exe.config"



    Public Shared _applicationName As String = "VAT Filer"
    ''' <summary>
    ''' Read once, when the type is first used, from the UI culture of the thread that touches
    ''' Common first. Later culture changes do not update it.
    ''' </summary>
    Public Shared _currencySymbol As String = System.Threading.Thread.CurrentThread.CurrentUICulture.NumberFormat.CurrencySymbol
    ''' <summary>
    ''' ISO code of the machine's current region, also captured once at type initialisation, so a
    ''' region change needs a restart to show here.
    ''' </summary>
    Public Shared _currencyName As String = System.Globalization.RegionInfo.CurrentRegion.ISOCurrencySymbol
    Public Shared _version As String = Convert.ToString(System.Reflection.Assembly.GetExecutingAssembly().GetName().Version)

    ''' <summary>
    ''' These appSettings values are read once at type initialisation, and a missing key yields
    ''' Nothing. CheckDefaultSettings and ReadValuesFromWindowsRegistry later replace the SQLite
    ''' connection string read here.
    ''' </summary>
    Public Shared _sqliteProviderName As String = System.Configuration.ConfigurationManager.AppSettings.[Get]("_sqliteProviderName")
    Public Shared _sqliteConnectionString As String = System.Configuration.ConfigurationManager.AppSettings.[Get]("_sqliteConnectionString")
    Public Shared _pervasiveProviderName As String = System.Configuration.ConfigurationManager.AppSettings.[Get]("_pervasiveProviderName")
    Public Shared _sqlProviderName As String = System.Configuration.ConfigurationManager.AppSettings.[Get]("_sqlProviderName")
    ''' <summary>
    ''' Convert.ToInt16 turns a missing key (Nothing) into 0. A non-numeric value throws during type
    ''' initialisation, which makes the first use of any Common member fail.
    ''' </summary>
    Public Shared _isPastelPartnerSelected As Int16 = System.Convert.ToInt16(System.Configuration.ConfigurationManager.AppSettings.[Get]("_pastelVerion"))

    ''' <summary>
    ''' These start as Nothing and are filled by CheckDefaultSettings, ReadValuesFromWindowsRegistry
    ''' and SetDataSourcePath. Code that reads them before those calls sees Nothing.
    ''' </summary>
    Public Shared _pervasiveConnectionString As String = Nothing
    Public Shared _dataSource As String = Nothing
    Public Shared _pervasiveDataPath As String = Nothing
    Public Shared _pervasiveCompanyName As String = Nothing
    Public Shared _sqlConnectionString As String = Nothing
    Public Shared _XMLPath As String = Nothing

    ''' <summary>
    ''' Stays 0 until a login sets it. UpdateSetting writes this number into the modified-by column.
    ''' </summary>
    Public Shared _logedInAgentID As Integer = 0
    Public Shared _logedInAgentName As String = Nothing

    Public Shared Keepdata As Boolean

    ''' <summary>
    ''' Set only by CheckDefaultSettings, and only when the _IsLive key has a non-blank value.
    ''' Otherwise both endpoints remain Nothing.
    ''' </summary>
    Public Shared _HMRCSubmitPath As String = Nothing
    Public Shared _HMRCCheckPath As String = Nothing

    ''' <summary>
    ''' Instance state shared by ReadValuesFromWindowsRegistry and SetDataSourcePath. It has to be
    ''' set on the same instance before SetDataSourcePath is called with flag 0, 1 or 2.
    ''' </summary>
    Private strVATDBPath As String
    Private strXmlPath As String

    Private sPasswordOld As String = "DB_PASSWORD_OLD"
    Private sPasswordNew As String = "DB_PASSWORD_NEW"
    'Used by SOP for access denide error 
    Public Shared _oledbConnectionString As String = ""
    Public Shared _oledbProviderName As String = "System.Data.OleDb"


    ''' <summary>
    ''' Filled from the current user's DataPath registry value by GetRegisteredModules,
    ''' GetLicenceDetails and isInvalidLicence, always with a trailing backslash.
    ''' </summary>
    Public Shared CMPath As String
    Public Const CMDBName As String = "ClientDB09A.mdb"
    ''' <summary>
    ''' Set from the licence's GetNumber in GetRegisteredModules. A value of 0 there marks the
    ''' product as not registered.
    ''' </summary>
    Public Shared MaxCompanies As Long
    ''' <summary>
    ''' Passed to the licence classes as the product number. Showterms passes the same number, 19,
    ''' as a literal on the command line.
    ''' </summary>
    Public Const ProductNumber As Long = 19
    ''' <summary>
    ''' Prefix built by SetConnectionString. It must be set before GetRegisteredModules or
    ''' GetLicenceDetails, which pass it straight to the licence classes.
    ''' </summary>
    Public Shared connectionPath As String

    'licencing details
    Public Shared ProductName As String = "VAT Filer"
    Public Shared Version As String = Convert.ToString(System.Reflection.Assembly.GetExecutingAssembly().GetName().Version)

    ''' <summary>
    ''' Written only by GetRegisteredModules and read by isModulesRegister. It stays False until
    ''' GetRegisteredModules has run.
    ''' </summary>
    Public Shared _isOnlineVATReturnRegistered As Boolean = False
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Builds a Jet OLE DB string that ends at "Data Source=" with no path, so whatever uses it
    ''' must append the database file. For example, a password of "pw" gives "...Database
    ''' Password=pw;Data Source=". Each call overwrites the shared value for all later callers.
    ''' </summary>
    Public Shared Sub SetConnectionString(ByVal sPassword As String)
        connectionPath = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=" + sPassword + ";Data Source="
    End Sub

    Public Shared _DebugMode As Boolean = False

    ''' <summary>
    ''' Reads VATFiler.exe.config from the startup folder as raw XML. It then sets up the data
    ''' folder and SQLite connection string, the XML output folder, the submission and polling
    ''' endpoints, and the debug flag. Any failure is rethrown, so a True result means every step
    ''' finished.
    ''' </summary>
    Public Function CheckDefaultSettings() As Boolean

        Dim XmlDoc As New XmlDocument
        Dim dtSettings As New DataTable
        Dim strSectionXmlKeyValue As String = ""

        'Variable declare for LIVE OR TEST setting
        Dim strSectionXmlDescKeyValue As String = ""
        Dim strLiveTestXmlKeyValue As String = ""
        Dim strDebugXmlKeyValue As String = ""

        Try

            XmlDoc.Load(Application.StartupPath & "\" & Common._applicationConfigFile)


            Dim nodeAppSettingsStartupPath As XmlNode = XmlDoc.SelectSingleNode("configuration/appSettings")


            ' Each key is looked up in its own loop. Exit For keeps the first matching entry, so a
            ' duplicated key after it is ignored.
            For Each nodeReader As XmlNode In nodeAppSettingsStartupPath
                If nodeReader.Attributes("key").Value = "_dataSource" Then
                    _dataSource = nodeReader.Attributes("value").Value

                    ' The bundled VATDB folder is seeded into the configured data folder before
                    ' the connection string points there. Files already present are never
                    ' overwritten.
                    CopyDatabaseFileToDetination(Application.StartupPath & "\VATDB", _dataSource)


                    ' The value is trimmed and the database file name appended. For example,
                    ' "C:\Data " becomes "Data Source =C:\Data\OnlineVATDB.db3"; a value ending in
                    ' a backslash gives a doubled separator.
                    _sqliteConnectionString = "Data Source =" & _dataSource.Trim() & "\OnlineVATDB.db3"

                    Exit For
                End If
            Next


            For Each nodeReader As XmlNode In nodeAppSettingsStartupPath
                If nodeReader.Attributes("key").Value = "_XMLPath" Then
                    _XMLPath = nodeReader.Attributes("value").Value

                    ' The folder is created on demand, so later writes of XML files into _XMLPath
                    ' can assume it exists.
                    If Not Directory.Exists(_XMLPath) Then
                        Directory.CreateDirectory(_XMLPath)
                    End If

                    Exit For
                End If
            Next

            For Each nodeReader As XmlNode In nodeAppSettingsStartupPath
                If nodeReader.Attributes("key").Value = "_IsLive" Then
                    strLiveTestXmlKeyValue = nodeReader.Attributes("value").Value
                    Exit For
                End If
            Next

            ' A blank or missing _IsLive leaves both endpoints untouched. A value of exactly "0"
            ' (after trimming) picks the test pair, and any other non-blank value picks the live
            ' pair.
            If Not strLiveTestXmlKeyValue.Trim() = "" Then
                If strLiveTestXmlKeyValue.Trim() = "0" Then
                    strSectionXmlKeyValue = "_TestHMRCSubmitURL"
                    strSectionXmlDescKeyValue = "_TestHMRCCheckURL"
                    _HMRCSubmitPath = "https://test-transaction-engine.tax.service.gov.uk/submission"
                    _HMRCCheckPath = "https://test-transaction-engine.tax.service.gov.uk/poll"
                Else
                    strSectionXmlKeyValue = "_LiveHMRCSubmitURL"
                    strSectionXmlDescKeyValue = "_LiveHMRCCheckURL"
                    _HMRCSubmitPath = "https://transaction-engine.tax.service.gov.uk/submission"
                    _HMRCCheckPath = "https://transaction-engine.tax.service.gov.uk/poll"
                End If
                ' A gateway address key present in the config takes the place of the default.
                _HMRCSubmitPath = If(nodeAppSettingsStartupPath.SelectSingleNode("add[@key='" & strSectionXmlKeyValue & "']/@value")?.Value, _HMRCSubmitPath)
                ' The null-conditional returns Nothing only when the key is absent, so If() keeps
                ' the default. A key that is present with an empty value replaces the default with
                ' an empty string.
                _HMRCCheckPath = If(nodeAppSettingsStartupPath.SelectSingleNode("add[@key='" & strSectionXmlDescKeyValue & "']/@value")?.Value, _HMRCCheckPath)
            End If

            For Each nodeReader As XmlNode In nodeAppSettingsStartupPath
                If nodeReader.Attributes("key").Value = "_DebugMode" Then
                    strDebugXmlKeyValue = nodeReader.Attributes("value").Value
                    Exit For
                End If
            Next
            ' Only a trimmed value of "1" turns debug mode on. Nothing here ever sets it back to
            ' False, so it stays on for the rest of the process once set.
            If Not strDebugXmlKeyValue.Trim() = "" Then
                If strDebugXmlKeyValue.Trim() = "1" Then
                    _DebugMode = True
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            XmlDoc = Nothing

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Finds the data folder from the current user's DataPath registry value and asks
    ''' clsRegistration whether the product licence is active. Registration stays True only when the
    ''' licence is active and reports a non-zero company count, which is kept in MaxCompanies.
    ''' connectionPath must already be set by SetConnectionString.
    ''' </summary>
    Public Shared Sub GetRegisteredModules()

        Dim RegPerm As RegistryPermission

        Try
            Dim lm As New winDebit.LM(ProductName)
            lm.ProductVersion = Version
            'Demand read and write registry access for the user.
            RegPerm = New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
            'Add the path to our key.
            RegPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
            'Ensure that the user currently running the application can access the key
            'and its sub keys.
            RegPerm.Demand()

            Dim regkey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)

            CMPath = CStr(regkey.GetValue("DataPath", ""))

            ' Appending the separator lets CMPath be joined directly with CMDBName by the licence
            ' classes without a missing backslash.
            If Not CMPath.EndsWith("\") Then
                CMPath += "\"
            End If

            _isOnlineVATReturnRegistered = True
            If CMPath = "" Then
                _isOnlineVATReturnRegistered = False
            Else
                Dim _licence As New clsRegistration(connectionPath, _oledbProviderName, CMPath, ProductNumber, CMDBName)
                _licence.GetRegistrationDetails()
                If Not _licence.IsActive Then
                    _isOnlineVATReturnRegistered = False
                Else
                    MaxCompanies = _licence.GetNumber
                    If MaxCompanies = 0 Then
                        _isOnlineVATReturnRegistered = False
                    End If
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try


    End Sub
    ''' <summary>
    ''' Returns the cached result of GetRegisteredModules without checking the licence again. It
    ''' stays False if GetRegisteredModules has not run in this process.
    ''' </summary>
    Public Shared Function isModulesRegister() As Boolean


        Try

            If _isOnlineVATReturnRegistered Then
                Return True
            Else
                Return False
            End If
        Catch
            Throw
        End Try


    End Function
    ''' <summary>
    ''' Returns all MstSetting rows. When skipdata is True it returns a new empty table without
    ''' touching the database. When no SQLite connection string is set it returns Nothing, so
    ''' callers must handle both an empty table and Nothing.
    ''' </summary>
    Public Function GetHMRCSetting(ByVal skipdata As Boolean) As DataTable

        Dim dt As New DataTable
        Dim cmmd As DbCommand
        Dim sqlQuery As String

        Try
            If Not skipdata Then
                ' In Visual Basic a Nothing string compares equal to String.Empty, so this test
                ' catches both the unset and the blank connection string.
                If _sqliteConnectionString = Nothing Or _sqliteConnectionString = String.Empty Then
                    Return Nothing
                End If
                cmmd = GetCommand(_sqliteProviderName)
                sqlQuery = String.Empty
                sqlQuery = "Select * from MstSetting"
                cmmd.CommandText = sqlQuery
                cmmd.CommandTimeout = 0
                cmmd.CommandType = CommandType.Text

                dt = GetTable(cmmd, _sqliteProviderName, True)
                ' Failures in the data-access helpers show up through a non-empty ErrorMessage
                ' rather than an exception, so it is checked and turned into one after every call.
                If ErrorMessage <> String.Empty Then
                    Throw New Exception(ErrorMessage)
                End If

                Return dt
            Else
                Return dt
            End If
        Catch ex As Exception
            Throw (ex)
        End Try

    End Function
    ''' <summary>
    ''' Stores the submission and polling endpoints. The statement has no WHERE clause, so every row
    ''' in MstSetting receives the same values. It returns True, typed as Object, or throws when
    ''' ErrorMessage is set after execution.
    ''' </summary>
    Public Function UpdateSetting(ByVal strSubmitpath As String, ByVal strPollPath As String)

        Dim cmmd As DbCommand
        Dim strQuery1 As String = ""
        Dim strAgentName As String = CStr(_logedInAgentID)

        Try

            cmmd = GetCommand(_sqliteProviderName)
            ' Only the paths come from callers, and they travel as parameters. The concatenated
            ' value is the shared integer agent ID.
            strQuery1 = "Update MstSetting set cSubmitPath = @SubmitPath , cPollingPath =@PollPath ,FK_LastModifiedBy = DATETIME('NOW','localtime'),FK_LastModifiedBy = " & _logedInAgentID

            Dim prmSubmitPath As DbParameter = cmmd.CreateParameter()
            prmSubmitPath.ParameterName = "@SubmitPath"
            ' A Nothing path is stored as an empty string rather than a database null.
            prmSubmitPath.Value = If(strSubmitpath, String.Empty)
            cmmd.Parameters.Add(prmSubmitPath)

            Dim prmPollPath As DbParameter = cmmd.CreateParameter()
            prmPollPath.ParameterName = "@PollPath"
            prmPollPath.Value = If(strPollPath, String.Empty)
            cmmd.Parameters.Add(prmPollPath)

            cmmd.CommandText = strQuery1
            cmmd.CommandTimeout = 0
            cmmd.CommandType = CommandType.Text
            ExecuteNonQuery(cmmd, _sqliteProviderName)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If



            Return True
        Catch ex As Exception
            Throw (ex)
        End Try

    End Function
    ''' <summary>
    ''' Brings an older SQLite database up to the current schema. It runs three idempotent steps: it
    ''' forces the admin agent's ID to "1", adds MstSetting.iUserID (default 1) and adds
    ''' TrnECSales.bIsValidEntry (default 0). Running it again on an upgraded database changes
    ''' nothing.
    ''' </summary>
    Public Shared Sub UpdateDatabase()
        Dim cmmd As DbCommand
        Dim sqlQuery As String = ""

        Try

            Dim ex1 As Exception
            Dim ex2 As Exception

            cmmd = GetCommand(_sqliteProviderName)

            cmmd = GetCommand(_sqliteProviderName)
            sqlQuery = "select cAgentID from MstAgent where lower (cUserName)='admin'"
            cmmd.CommandText = sqlQuery
            cmmd.CommandTimeout = 0
            cmmd.CommandType = CommandType.Text

            Dim agentId As String = Convert.ToString(ExecuteScalar(cmmd, _sqliteProviderName))
            ' When the admin ID is anything but "1", including no admin row, which gives an empty
            ' string, the update also sets ID "1" on a sysadmin row so either login name maps to
            ' agent 1.
            If Not agentId = "1" Then
                cmmd = Nothing

                cmmd = GetCommand(_sqliteProviderName)
                sqlQuery = "Update MstAgent set cAgentID='1' where lower (cUserName) in ('admin','sysadmin')"
                cmmd.CommandText = sqlQuery
                cmmd.CommandTimeout = 0
                cmmd.CommandType = CommandType.Text
                ExecuteNonQuery(cmmd, _sqliteProviderName)

                If Not ErrorMessage = String.Empty Then
                    Throw New Exception(ErrorMessage)
                End If
            End If

            cmmd = Nothing
            Try
                cmmd = GetCommand(_sqliteProviderName)
                sqlQuery = "select iUserID from MstSetting"
                cmmd.CommandText = sqlQuery
                cmmd.CommandTimeout = 0
                cmmd.CommandType = CommandType.Text

                ' This probe query is used only to find out whether the column exists. SQLite
                ' reports a missing column with "no such column", and ErrorMessage is checked for
                ' that text.
                ExecuteScalar(cmmd, _sqliteProviderName)
                If ErrorMessage.Contains("no such column") Then

                    cmmd = Nothing
                    cmmd = GetCommand(_sqliteProviderName)
                    ' SQLite fills existing rows with the DEFAULT when the column is added, so
                    ' every current setting row gets iUserID 1.
                    sqlQuery = "alter table MstSetting add column iUserID INT DEFAULT 1"
                    cmmd.CommandText = sqlQuery
                    cmmd.CommandTimeout = 0
                    cmmd.CommandType = CommandType.Text
                    ExecuteNonQuery(cmmd, _sqliteProviderName)

                    If Not ErrorMessage = String.Empty Then
                        Throw New Exception(ErrorMessage)
                    End If

                End If
            Catch ex1
                Throw
            End Try

            Try
                cmmd = GetCommand(_sqliteProviderName)
                sqlQuery = "select bIsValidEntry from TrnECSales"
                cmmd.CommandText = sqlQuery
                cmmd.CommandTimeout = 0
                cmmd.CommandType = CommandType.Text

                ExecuteScalar(cmmd, _sqliteProviderName)
                If ErrorMessage.Contains("no such column") Then

                    cmmd = Nothing
                    cmmd = GetCommand(_sqliteProviderName)
                    ' Existing EC sales rows get 0 in the new column once it is added.
                    sqlQuery = "alter table TrnECSales add column bIsValidEntry INT DEFAULT 0"
                    cmmd.CommandText = sqlQuery
                    cmmd.CommandTimeout = 0
                    cmmd.CommandType = CommandType.Text
                    ExecuteNonQuery(cmmd, _sqliteProviderName)

                    If Not ErrorMessage = String.Empty Then
                        Throw New Exception(ErrorMessage)
                    End If

                End If
            Catch ex2
                Throw
            End Try

            
        Catch ex As Exception
            Throw (ex)
        End Try

    End Sub

    ''' <summary>
    ''' Renames the agent whose user and company names are both exactly 'Admin' to 'sysadmin'. It
    ''' also sets its password to the hash of a fixed default produced by OneWayEncrypt. If no row
    ''' matches, nothing changes and no error is raised.
    ''' </summary>
    Public Shared Sub UpdateSysAdmin()

        Dim cmmd As DbCommand
        Dim strQuery1 As String = ""

        Try

            cmmd = GetCommand(_sqliteProviderName)
            cmmd = GetCommand(_sqliteProviderName)

            Dim dPassword As String = "admin"

            strQuery1 = "Update MstAgent set cUserName = 'sysadmin', cAgentCompanyName = 'sysadmin', cPassword = '" + OneWayEncrypt(dPassword) + "' where cUserName ='Admin'and cAgentCompanyName ='Admin'"

            cmmd.CommandText = strQuery1
            cmmd.CommandTimeout = 0
            cmmd.CommandType = CommandType.Text
            ExecuteNonQuery(cmmd, _sqliteProviderName)

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If


        Catch ex As Exception
            Throw (ex)
        End Try

    End Sub

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the password with MD5 and writes each of the 16 bytes as two
    ''' lowercase hex digits, giving a 32-character string. A byte of 10 becomes "0a". Any stored
    ''' value compared with this one must be built by the same steps.
    ''' </summary>
    Private Shared Function OneWayEncrypt(ByRef password As String) As String
        Dim md5hasher As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encoder As New System.Text.UTF8Encoding()
        Dim hashedDataBytes As Byte()

        hashedDataBytes = encoder.GetBytes(password)

        hashedDataBytes = md5hasher.ComputeHash(hashedDataBytes)

        'convert hash to string

        Dim encrPwd As StringBuilder = New StringBuilder()

        Dim iLoop As Byte

        For Each iLoop In hashedDataBytes

            encrPwd.Append(iLoop.ToString("x2").ToLower())

        Next

        Return encrPwd.ToString()

    End Function

    ''' <summary>
    ''' Returns, as Object, how many MstAgent rows have user name 'admin'. Zero means no such row
    ''' exists.
    ''' </summary>
    Public Shared Function CheckAdminUser()


        Try
            Dim cmmd As DbCommand
            Dim sqlQuery As String = ""
            Dim count As Integer = 0

            cmmd = GetCommand(_sqliteProviderName)
            cmmd = GetCommand(_sqliteProviderName)
            sqlQuery = "select count(*) from MstAgent where cUserName = 'admin'"
            cmmd.CommandText = sqlQuery
            cmmd.CommandTimeout = 0
            cmmd.CommandType = CommandType.Text
            count = CInt(ExecuteScalar(cmmd, _sqliteProviderName))

            If ErrorMessage <> String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            Return count


        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Copies only the top-level files of the source folder into the destination, creating the
    ''' destination if needed. Subfolders are not copied and existing destination files are never
    ''' overwritten, so a database already in use keeps its data.
    ''' </summary>
    Private Sub CopyDatabaseFileToDetination(ByVal pSourcePath As String, ByVal pDestinationPath As String)

        Try

            ' Because a Nothing string equals String.Empty in Visual Basic, both halves test the
            ' same thing: an empty or unset destination skips the copy.
            If pDestinationPath <> String.Empty Or pDestinationPath <> Nothing Then
                If (Directory.Exists(pSourcePath)) Then
                    If Not (Directory.Exists(pDestinationPath)) Then
                        Directory.CreateDirectory(pDestinationPath)
                    End If

                    Dim s As New DirectoryInfo(pSourcePath)
                    Dim t As New DirectoryInfo(pDestinationPath)

                    Dim files As FileInfo() = s.GetFiles()
                    For Each sourceFile As FileInfo In files
                        If (Not File.Exists(Path.Combine(t.FullName, sourceFile.Name))) Then
                            sourceFile.CopyTo(Path.Combine(t.FullName, sourceFile.Name), False)
                        End If
                    Next

                End If
            End If

        Catch ex As Exception
            ' A copy can still meet a file created after the Exists check. That "already exists."
            ' error is swallowed, so the file that is present wins.
            If Not ex.Message.Contains("already exists.") Then
                Throw ex
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads the database folder, XML folder and SQLite connection string from three machine-wide
    ''' registry keys, using fixed defaults when a key is missing. Each value is written into the
    ''' config file through SetDataSourcePath, and the folders are then written back to the
    ''' registry. Errors are shown in a message box instead of being rethrown.
    ''' </summary>
    Public Sub ReadValuesFromWindowsRegistry()

        Dim RegPerm As RegistryPermission
        Dim registryModifyKey As Microsoft.Win32.RegistryKey = Nothing
        Dim registryModifyKey2 As Microsoft.Win32.RegistryKey = Nothing
        Dim registryModifyKey3 As Microsoft.Win32.RegistryKey = Nothing

        'Reading from Windows Registry
        Try

            RegPerm = New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_LOCAL_MACHINE\\SOFTWARE\\")
            RegPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_LOCAL_MACHINE\\SOFTWARE\\")
            RegPerm.Demand()

            Dim registrySubKey As String = "SOFTWARE\\LanviRia\\VATDBPath"
            ' Opening with write access requires write rights on HKEY_LOCAL_MACHINE even though
            ' the key is only read here. A missing key returns Nothing and takes the default
            ' branch.
            registryModifyKey = Registry.LocalMachine.OpenSubKey(registrySubKey, True)

            If Not registryModifyKey Is Nothing Then
                'VATDBPath has been already exists in windows Registry
                strVATDBPath = Convert.ToString(registryModifyKey.GetValue("VATDBPath"))
                SetDataSourcePath(0)

            Else
                strVATDBPath = "C:\Lanviria\OnlineVAT\VATDB\"
                SetDataSourcePath(0)
            End If

            '---------------------------------------------------------------------------------------

            Dim registrySubKey1 As String = "SOFTWARE\\LanviRia\\XMLPath"
            registryModifyKey2 = Registry.LocalMachine.OpenSubKey(registrySubKey1, True)

            If Not registryModifyKey2 Is Nothing Then
                strXmlPath = Convert.ToString(registryModifyKey2.GetValue("XMLPath"))


                ' SetDataSourcePath(1) updates only the config file, so the shared _XMLPath is
                ' assigned here in both branches.
                _XMLPath = strXmlPath.Trim

                SetDataSourcePath(1)

            Else
                strXmlPath = "C:\Lanviria\OnlineVAT\XML\"
                _XMLPath = "C:\Lanviria\OnlineVAT\XML\"
                SetDataSourcePath(1)
            End If

            '----------------------------------------------------------------------------------------

            Dim registrySubKey2 As String = "SOFTWARE\\LanviRia\\SQLiteConnString"
            registryModifyKey3 = Registry.LocalMachine.OpenSubKey(registrySubKey2, True)

            If Not registryModifyKey3 Is Nothing Then
                _sqliteConnectionString = Convert.ToString(registryModifyKey3.GetValue("SQLiteConnString"))
                ' SetDataSourcePath(2) rebuilds the connection string from strVATDBPath when the
                ' config has the key. The registry value read just above is then replaced by "Data
                ' Source = <db folder>\OnlineVATDB.db3".
                SetDataSourcePath(2)

            Else
                _sqliteConnectionString = "Data Source = C:\Lanviria\OnlineVAT\VATDB\\OnlineVATDB.db3"
                SetDataSourcePath(2)

            End If

            ' Writing back creates the keys on a first run, so the defaults chosen above become
            ' the stored values next time.
            SaveVATDBPath_XMLFilePath_And_SQLiteConnectionString_In_WindowsRegistry(strVATDBPath, strXmlPath)

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the config file, changes one appSettings value picked by iFlag (0 for the data folder,
    ''' 1 for the XML folder, 2 for the connection string built from strVATDBPath), and saves the
    ''' whole file. Any other flag re-saves the file unchanged. Each call does its own load and
    ''' save, so three calls in a row mean three rewrites.
    ''' </summary>
    Private Function SetDataSourcePath(ByVal iFlag As Integer) As Boolean 'Boolean

        Dim objXml As New XmlDocument
        Dim objCommon As New Common
        Try
            objXml.Load(Application.StartupPath & "\" & Common._applicationConfigFile)

            Dim nodeAppSettingsStartupPath As XmlNode = objXml.SelectSingleNode("configuration/appSettings")

            If iFlag = 0 Then
                For Each nodeReader As XmlNode In nodeAppSettingsStartupPath
                    If nodeReader.Attributes("key").Value = "_dataSource" Then
                        nodeReader.Attributes("value").Value = strVATDBPath
                        ' Only flag 0 also updates a shared field here. Flag 1 leaves _XMLPath to
                        ' the caller, and flag 2 sets _sqliteConnectionString itself.
                        _dataSource = strVATDBPath.Trim
                        Exit For
                    End If
                Next

            ElseIf iFlag = 1 Then
                For Each nodeReader As XmlNode In nodeAppSettingsStartupPath
                    If nodeReader.Attributes("key").Value = "_XMLPath" Then
                        nodeReader.Attributes("value").Value = strXmlPath.Trim
                        Exit For
                    End If
                Next

            ElseIf iFlag = 2 Then
                For Each nodeReader As XmlNode In nodeAppSettingsStartupPath
                    If nodeReader.Attributes("key").Value = "_sqliteConnectionString" Then
                        nodeReader.Attributes("value").Value = "Data Source = " & strVATDBPath.Trim & "\OnlineVATDB.db3"
                        _sqliteConnectionString = "Data Source = " & strVATDBPath.Trim & "\OnlineVATDB.db3"
                        Exit For
                    End If
                Next
            End If

            ' The file is loaded from the startup folder but saved beside the executing assembly.
            ' These are the same file when the executable runs from that folder.
            ' ConfigurationManager caches appSettings, so values read through it earlier do not
            ' see this change.
            objXml.Save(Reflection.Assembly.GetExecutingAssembly.Location & ".config")

        Catch ex As Exception
            Throw ex
        Finally
            objXml = Nothing
            objCommon = Nothing
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Creates or opens the three machine-wide keys and stores the data folder, the XML folder, and
    ''' a connection string built in the same format SetDataSourcePath uses. For example, "D:\Data\"
    ''' gives "Data Source = D:\Data\\OnlineVATDB.db3". Failures are shown in a message box.
    ''' </summary>
    Private Sub SaveVATDBPath_XMLFilePath_And_SQLiteConnectionString_In_WindowsRegistry(ByVal pVATDBPath As String, ByVal pXMLPath As String)

        Dim RegPerm As RegistryPermission

        'Writing in Windows Registry
        Try
            RegPerm = New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_LOCAL_MACHINE\\SOFTWARE\\")
            RegPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_LOCAL_MACHINE\\SOFTWARE\\")
            RegPerm.Demand()

            Dim Key1 As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\LanviRia\\VATDBPath")

            If Not Key1 Is Nothing Then
                Key1.SetValue("VATDBPath", pVATDBPath)
            End If

            Dim Key2 As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\LanviRia\\XMLPath")
            If Not Key2 Is Nothing Then
                Key2.SetValue("XMLPath", pXMLPath)
            End If

            Dim sqliteConnString As String = "Data Source = " & pVATDBPath.Trim & "\OnlineVATDB.db3"

            Dim Key3 As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\LanviRia\\SQLiteConnString")
            If Not Key3 Is Nothing Then
                Key3.SetValue("SQLiteConnString", sqliteConnString)
            End If


        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub





    ''' <summary>
    ''' Shows the message in a modal form and always disposes it. Exceptions raised while showing
    ''' are swallowed, so callers never see a failure from this method.
    ''' </summary>
    Public Shared Sub ShowMessage(ByVal strMessage As String, ByVal strCaption As String)
        Dim frmMsg As New frmMessageDisplay
        Try
            frmMsg.Message = strMessage
            frmMsg.caption = strCaption


            frmMsg.ShowDialog()

        Catch ex As Exception

        Finally
            frmMsg.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Counts companies by loading every MstCompany ID and taking the row count. The count is read
    ''' before ErrorMessage is checked, and any error is raised before the value is returned.
    ''' </summary>
    Public Shared Function GetNumberOfCompanies() As Long
        Dim count As Long

        Try
            Dim strSql As String = "select PK_CompanyID from MstCompany"

            Dim cmmd As DbCommand = GetCommand(_sqliteProviderName)
            cmmd.CommandText = strSql
            cmmd.CommandTimeout = 0
            cmmd.CommandType = CommandType.Text
            Dim dt As DataTable = GetTable(cmmd, _sqliteProviderName)
            count = dt.Rows.Count
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

        Catch ex As Exception
            Throw ex
        Finally

        End Try

        Return count

    End Function

    ''' <summary>
    ''' Checks app.config in the startup folder for a system.serviceModel section. If it is missing,
    ''' the method inserts a client endpoint and binding for the public EU VAT number check service
    ''' just before the closing configuration tag. Before that, it records "1" under the VB program
    ''' setting "Config Update No" the first time it runs.
    ''' </summary>
    Public Shared Sub setUpdateConfigFile()

        Dim IsSystem As Boolean

        'add the path for the config file
        Dim sbconfig As StringBuilder = New StringBuilder()
        sbconfig.Append("<system.serviceModel>" & vbCrLf)
        sbconfig.Append(vbTab & "<bindings>" & vbCrLf)
        sbconfig.Append(vbTab & vbTab & "<basicHttpBinding>" & vbCrLf)
        sbconfig.Append(vbTab & vbTab & vbTab & "<binding name=""checkVatBinding"" />" & vbCrLf)
        sbconfig.Append(vbTab & vbTab & " </basicHttpBinding>" & vbCrLf)
        sbconfig.Append(vbTab & " </bindings>" & vbCrLf)
        sbconfig.Append(vbTab & "<client>" & vbCrLf)
        sbconfig.Append(vbTab & "<endpoint address=""http://ec.europa.eu/taxation_customs/vies/services/checkVatService""" & vbCrLf)
        sbconfig.Append(vbTab & "binding=""basicHttpBinding"" bindingConfiguration=""checkVatBinding""" + vbCrLf)
        sbconfig.Append(vbTab & "contract=""ServiceReference1.checkVatPortType"" name=""checkVatPort"" />" & vbCrLf)
        sbconfig.Append(vbTab & "</client>" & vbCrLf)
        sbconfig.Append(vbTab & "</system.serviceModel>" & vbCrLf)
        Dim configEntery As String = sbconfig.ToString()

        'make sure that this entry does not exists in the file
        'is it first time
        Dim strRead As String
        Dim configstatus As String

        configstatus = GetSetting("VATFiler", "UpdateInfo", "Config Update No", "")

        If configstatus = "" Then
            SaveSetting("VATFiler", "UpdateInfo", "Config Update No", "1")
        End If


        Dim file As New System.IO.StreamReader(System.Windows.Forms.Application.StartupPath & "\app.config")
        IsSystem = False

        Try
            ' ReadToEnd consumes the whole file, so this loop runs at most once. An empty file
            ' skips it, leaving strRead Nothing and IsSystem False.
            While file.Peek() >= 0

                strRead = file.ReadToEnd()

                If strRead.Contains("<system.serviceModel>") Then
                    IsSystem = True
                Else
                    MsgBox("The config file does not have up to date web service.")
                End If
            End While

            file.Close()

            If Not IsSystem Then
                Dim writeTextFile As New System.IO.StreamWriter(System.Windows.Forms.Application.StartupPath & "\app.config", False)
                ' The closing tag is the insertion point. The file is rewritten in full with the
                ' new block placed just inside it.
                writeTextFile.Write(If(strRead, "").Replace("</configuration>", configEntery & "</configuration>"))
                writeTextFile.Close()
            End If

        Catch ex As Exception
            Throw (ex)
        End Try

    End Sub

    ''' <summary>
    ''' Makes sure the licence database has the agreement field, then returns True if the user
    ''' already accepted the licence. Otherwise it shows the licence text. OK with Yes stores
    ''' acceptance and returns True, OK with No stores refusal and returns False, and closing the
    ''' form without OK stores nothing and returns False.
    ''' </summary>
    Public Shared Function GetLicenceDetails() As Boolean
        Dim Success As Boolean = False

        Dim RegPerm As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.Demand()


        Dim regkey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)

        CMPath = CStr(regkey.GetValue("DataPath", ""))

        If Not CMPath.EndsWith("\") Then
            CMPath += "\"
        End If

        Dim _licence As New clsLicence(connectionPath, _oledbProviderName, CMPath, ProductNumber, CMDBName)

        Try
            ' A failure to add the field is only shown to the user. The agreement check below
            ' still runs.
            _licence.AddDBField("vf_agreement", "SYSTEM_INFO", 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


        If Not _licence.GetAgreementValue Then
            Dim frmLicence As New frmLicenceWarning()
            frmLicence.rtb_Licence.LoadFile(Application.StartupPath + "\licence.rtf")

            If frmLicence.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If frmLicence.optAgreementYes.Checked = True Then
                    _licence.SetAgreementValue(True)
                    Success = True

                Else
                    _licence.SetAgreementValue(False)
                    Success = False
                End If
            End If
        Else

            Success = True
        End If

        Return Success
    End Function

    ''' <summary>
    ''' Reads the agreement flag from the licence database, then calls Showterms exactly once. If
    ''' the user has not agreed, it asks for the terms to be displayed; otherwise it asks without
    ''' display. It returns what Showterms reports, or False if an exception is shown before the
    ''' call.
    ''' </summary>
    Public Shared Function isInvalidLicence() As Boolean
        '************** CHECK MODULE REGISTRATION ***********************
        Dim bTermsShown As Boolean
        Dim RegPerm As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.Demand()

        Dim _licence As clsLicence
        Dim bAgree As Boolean
        Dim bInvalid As Boolean

        Dim regkey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)

        CMPath = CStr(regkey.GetValue("DataPath", ""))

        If Not CMPath.EndsWith("\") Then
            CMPath += "\"
        End If

        ' This replaces the shared connectionPath, so any later licence call in the process uses
        ' the same password prefix.
        SetConnectionString("DB_PASSWORD_OLD")
        _licence = New clsLicence(connectionPath, _oledbProviderName, CMPath, ProductNumber, CMDBName)

        bAgree = _licence.GetAgreementValue

        Try
            _licence.AddDBField("vf_agreement", "SYSTEM_INFO", 1)

            If Not bAgree Then
                bInvalid = Showterms(True, True)
                bTermsShown = True
            End If

            ' bTermsShown keeps the second call from running when the first already did.
            If Not bTermsShown Then
                bInvalid = Showterms(True, False)
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return bInvalid


    End Function

    ''' <summary>
    ''' Runs LicenceTerms.exe from the folder stored in the VB program setting exePath and waits for
    ''' it to exit. Its result is then read from the LIC setting, where any non-zero number counts
    ''' as True. If the executable is missing, the user is told and True is returned.
    ''' </summary>
    Public Shared Function Showterms(ByVal bAgree As Boolean, ByVal bDisplay As Boolean) As Boolean

        Dim success As Boolean
        Dim sExePath As String

        ' sExePath has the folder of LicenceTerms.exe
        sExePath = GetSetting("CM+", "Controls", "exePath", Nothing)

        If File.Exists(System.IO.Path.Combine(sExePath, "LicenceTerms.exe")) Then
            ' The argument string joins the product number and both flags with "!". For example,
            ' bAgree True and bDisplay False give " -19!True!False", because CStr of a Boolean
            ' yields "True" or "False".
            ShellandWait(System.IO.Path.Combine(sExePath, "LicenceTerms.exe"), " -" & CStr(19) & "!" & CStr(bAgree) & "!" & CStr(bDisplay))

            ' The setting defaults to "0" when absent, so an external program that never wrote it
            ' counts as False.
            If CDbl(GetSetting("CM+", "Controls", "LIC", CStr(0))) <> 0 Then
                success = True
                Return success
            Else
                success = False
                Return success
            End If
        Else
            MessageBox.Show("Unable to find the file " & System.IO.Path.Combine(sExePath, "LicenceTerms.exe"))
            success = True
        End If

        Return success

    End Function
    ''' <summary>
    ''' Starts the process and blocks the calling thread until it exits, so the UI stays frozen
    ''' while the terms program is open. If the process cannot be started, the error is shown and
    ''' the method returns normally.
    ''' </summary>
    Private Shared Sub ShellandWait(ByVal ProcessPath As String, Optional ByVal sarguments As String = "")
        Try


            Dim proc As Process = New Process()
            proc.StartInfo.FileName = ProcessPath
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            If sarguments <> "" Then
                proc.StartInfo.Arguments = sarguments
            End If

            proc.Start()
            proc.WaitForExit()
            proc.Close()
        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try


    End Sub

    Public Shared Function GetSoftwareVersion() As String

        Dim lPosition As Integer
        Dim sVersion As String

        lPosition = InStrRev(Common._version, ".")
        sVersion = Mid(Common._version, 1, lPosition - 1)

        Return sVersion

    End Function

    ''' <summary>
    ''' Company names and schedule titles name the temp files that viewed XML is written to, so
    ''' characters a file name cannot hold, such as / or :, become _.
    ''' </summary>
    Public Shared Function SafeFileName(ByVal name As String) As String
        ' Each invalid character is replaced one at a time. For example, "Q1/Q2: Sales" becomes
        ' "Q1_Q2_ Sales".
        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        Return name
    End Function

End Class
