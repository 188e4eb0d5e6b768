Option Explicit On

Imports System.Data.Common
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Keeps the agent records in the MstAgent table of the SQLite database. It lists agents, checks a
''' login, inserts and updates agents, tests name and ID uniqueness, and deletes an agent only when
''' no other table refers to it. The next agent ID comes from a counter in MstSetting. Each method
''' builds its command from GetCommand with the provider name and runs it through the shared
''' helpers. A non-empty ErrorMessage after a write or a counter read is turned into an exception.
''' </summary>
Public Class clsManageAgent
    Implements IDisposable

    ' This boolean will be used to determine whether IDisposable.Dispose() has already been called on this object or not.
    Private disposed As Boolean = False

    ' This Component object will be used to wrap all our managed resources.
    Dim component As New ComponentModel.Component

    ' Handles to any unmanaged resources go here as private variables.
    Private handle As IntPtr

    ' Declare any Win32 unmanaged resources here.
    <Runtime.InteropServices.DllImport("Kernel32")> _
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
    End Function

    Private Shared Function AddParameter(ByVal cmd As DbCommand, ByVal name As String, ByVal value As Object) As String
        Dim param As DbParameter = cmd.CreateParameter()
        param.ParameterName = name
        ' CObj gives both branches of If the type Object, so the value keeps its own type instead
        ' of being forced to String.
        param.Value = If(value Is Nothing, CObj(String.Empty), value)
        cmd.Parameters.Add(param)
        Return name
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty table, when no connection string is set, so callers must test
    ''' for Nothing before reading rows.
    ''' </summary>
    Public Function GetAllAgents() As DataTable

        Dim dtResult As New DataTable

        Try
            If _sqliteConnectionString Is Nothing Or _sqliteConnectionString = String.Empty Then
                Return Nothing
            End If

            Dim cmdSel As DbCommand = GetCommand(_sqliteProviderName)
            Dim sqlSel As String = String.Empty

            ' The row whose user name is 'sysadmin' is left out of the list. Every other column of
            ' every other row is returned.
            sqlSel = "Select * from MstAgent where cuserName != 'sysadmin'"

            cmdSel.CommandText = sqlSel
            ' In ADO.NET a CommandTimeout of 0 means the command waits without a time limit. The
            ' other methods set the same value.
            cmdSel.CommandTimeout = 0
            cmdSel.CommandType = CommandType.Text
            dtResult = GetTable(cmdSel, _sqliteProviderName, True)

            Return dtResult

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns True when a row matches the trimmed user name case-insensitively and the stored
    ''' cPassword equals the hash of the given password. On a match it records that agent's key and
    ''' name in _logedInAgentID and _logedInAgentName. SaveAgent later writes _logedInAgentID into
    ''' FK_LastModifiedBy. A failed login leaves the previously recorded values unchanged. Returns
    ''' False without querying when no connection string is set.
    ''' </summary>
    Public Function Authenticate(ByVal pAgentName As String, ByVal pPassword As String) As Boolean
        Dim cmdSelect As DbCommand
        Dim isExist As Short = 0
        Dim dtrec As DataTable = Nothing
        Dim selectQuery As String
        Try

            If _sqliteConnectionString = String.Empty Or _sqliteConnectionString Is Nothing Then
                Return False
            End If

            ' The stored cPassword is compared against the 32-character lowercase hex digest from
            ' OneWayEncrypt. Only passwords stored in that form, as SaveAdministratorAgent does,
            ' can ever match.
            Dim strAgentPassword As String = OneWayEncrypt(pPassword)

            cmdSelect = GetCommand(_sqliteProviderName)

            ' Lower() is applied to both the column and the bound value, and the input is trimmed
            ' first. So a typed " Admin " matches a stored "admin".
            selectQuery = "select * From MstAgent" & _
                        " Where Lower(cUserName) = Lower(" & AddParameter(cmdSelect, "@AgentName", pAgentName.Trim) & ")" & _
                        " AND cPassword = '" & strAgentPassword.Trim & "'"

            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            dtrec = GetTable(cmdSelect, _sqliteProviderName)

            ' If more than one row matches, only the first row's key and name are recorded.
            ' CheckUniqueAgentUserName is the check that counts case-insensitive duplicates of a
            ' user name.
            isExist = dtrec.Rows.Count
            If isExist > 0 Then
                _logedInAgentID = Convert.ToInt32(dtrec.Rows(0)("PK_AgentID"))
                _logedInAgentName = Convert.ToString(dtrec.Rows(0)("cUserName"))

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the password with MD5 and writes each of the 16 result bytes as
    ''' two lowercase hex digits, giving 32 characters. For example, bytes 0x0A and 0xFF become
    ''' "0aff". The same input always gives the same text, which is what Authenticate relies on.
    ''' </summary>
    Function OneWayEncrypt(ByRef password As String) As String

        Dim encryptor As New MD5CryptoServiceProvider()
        Dim pwdBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(password)
        pwdBytes = encryptor.ComputeHash(pwdBytes)
        Dim sb = New StringBuilder()

        For Each Bit As Byte In pwdBytes
            sb.Append(Bit.ToString("x2").ToLower)
        Next

        Return sb.ToString

    End Function

    Public Function SaveAgent(ByVal IsNewAgent As Boolean, ByVal pList As ArrayList, ByVal isPwdChange As Boolean) As Boolean

        Dim cmd As DbCommand
        Dim sql As String

        Try
            If pList.Count > 0 Then
                cmd = GetCommand(_sqliteProviderName)
                sql = String.Empty
                If (IsNewAgent = True) Then
                    ' cAgentID comes from GetNextAgentID and is quoted, so it is stored as text,
                    ' for example '6'. bIsAdmin is pasted into the SQL as literal text, so
                    ' pList(21) must be a value SQLite can read directly, such as 0 or 1.
                    ' cPassword is stored exactly as passed, with no hashing here.
                    sql = "INSERT INTO MstAgent " & _
                            "(cAgentID,cAgentCompanyName,cAddress,cPostCode,cCountry,cTitle," & _
                            "cForename,cSurname,cEmailType,cPersonalEmailID,cWorkEmailID,cPhoneType," & _
                            "cPhoneNumber,cPhoneExtn,cMobileType,cMobileNumber, " & _
                            "cFaxType,cFaxNumber,cFaxExtn,cUserName,cPassword," & _
                            "FK_LastModifiedBy,LastModifiedDate,bIsAdmin)" & _
                            "VALUES('" & GetNextAgentID.ToString & "'," & AddParameter(cmd, "@p1", pList(1).ToString) & "," & AddParameter(cmd, "@p2", pList(2).ToString) & "," & AddParameter(cmd, "@p3", pList(3).ToString) & _
                            "," & AddParameter(cmd, "@p4", pList(4).ToString) & "," & AddParameter(cmd, "@p5", pList(5).ToString) & "," & AddParameter(cmd, "@p6", pList(6).ToString) & "," & AddParameter(cmd, "@p7", pList(7).ToString) & ", " & _
                            AddParameter(cmd, "@p8", pList(8).ToString) & "," & AddParameter(cmd, "@p9", pList(9).ToString) & "," & AddParameter(cmd, "@p10", pList(10).ToString) & "," & AddParameter(cmd, "@p11", pList(11).ToString) & "," & _
                            AddParameter(cmd, "@p12", pList(12).ToString) & "," & AddParameter(cmd, "@p13", pList(13).ToString) & "," & AddParameter(cmd, "@p14", pList(14).ToString) & "," & AddParameter(cmd, "@p15", pList(15).ToString) & ", " & _
                            AddParameter(cmd, "@p16", pList(16).ToString) & " , " & AddParameter(cmd, "@p17", pList(17).ToString) & "," & AddParameter(cmd, "@p18", pList(18).ToString) & "," & _
                            AddParameter(cmd, "@p19", pList(19).ToString) & "," & AddParameter(cmd, "@p20", pList(20).ToString) & "," & _
                            _logedInAgentID.ToString & ",DATETIME('NOW','localtime')," & pList(21).ToString & " )"
                Else
                    ' The two update branches differ only in whether cPassword is set. Because of
                    ' that, the bIsAdmin and key positions shift by one between them.
                    If Not isPwdChange Then
                        sql = "UPDATE MstAgent " & _
                            "SET cAgentCompanyName = " & AddParameter(cmd, "@p1", pList(1).ToString) & ",cAddress=" & AddParameter(cmd, "@p2", pList(2).ToString) & _
                            ",cPostCode=" & AddParameter(cmd, "@p3", pList(3).ToString) & ",cCountry=" & AddParameter(cmd, "@p4", pList(4).ToString) & _
                            ",cTitle=" & AddParameter(cmd, "@p5", pList(5).ToString) & ",cForename=" & AddParameter(cmd, "@p6", pList(6).ToString) & _
                            ",cSurname=" & AddParameter(cmd, "@p7", pList(7).ToString) & ",cEmailType=" & AddParameter(cmd, "@p8", pList(8).ToString) & _
                            ",cPersonalEmailID=" & AddParameter(cmd, "@p9", pList(9).ToString) & ",cWorkEmailID=" & AddParameter(cmd, "@p10", pList(10).ToString) & _
                            ",cPhoneType=" & AddParameter(cmd, "@p11", pList(11).ToString) & ",cPhoneNumber=" & AddParameter(cmd, "@p12", pList(12).ToString) & _
                            ",cPhoneExtn=" & AddParameter(cmd, "@p13", pList(13).ToString) & ",cMobileType=" & AddParameter(cmd, "@p14", pList(14).ToString) & _
                            ",cMobileNumber=" & AddParameter(cmd, "@p15", pList(15).ToString) & ", cFaxType=" & AddParameter(cmd, "@p16", pList(16).ToString) & _
                            ",cFaxNumber=" & AddParameter(cmd, "@p17", pList(17).ToString) & ",cFaxExtn=" & AddParameter(cmd, "@p18", pList(18).ToString) & _
                            ",cUserName=" & AddParameter(cmd, "@p19", pList(19).ToString) & _
                            ",FK_LastModifiedBy=" & _logedInAgentID.ToString & ",LastModifiedDate=DATETIME('NOW','localtime')" & _
                            ",bIsAdmin=" & pList(20).ToString & " WHERE PK_AgentID = " & pList(21).ToString.Trim & ""
                    Else
                        ' Here pList(20) is stored as cPassword unchanged. For Authenticate to
                        ' accept the new password, the caller must pass the OneWayEncrypt digest
                        ' rather than the plain text.
                        sql = "UPDATE MstAgent " & _
                            "SET cAgentCompanyName = " & AddParameter(cmd, "@p1", pList(1).ToString) & ",cAddress=" & AddParameter(cmd, "@p2", pList(2).ToString) & _
                            ",cPostCode=" & AddParameter(cmd, "@p3", pList(3).ToString) & ",cCountry=" & AddParameter(cmd, "@p4", pList(4).ToString) & _
                            ",cTitle=" & AddParameter(cmd, "@p5", pList(5).ToString) & ",cForename=" & AddParameter(cmd, "@p6", pList(6).ToString) & _
                            ",cSurname=" & AddParameter(cmd, "@p7", pList(7).ToString) & ",cEmailType=" & AddParameter(cmd, "@p8", pList(8).ToString) & _
                            ",cPersonalEmailID=" & AddParameter(cmd, "@p9", pList(9).ToString) & ",cWorkEmailID=" & AddParameter(cmd, "@p10", pList(10).ToString) & _
                            ",cPhoneType=" & AddParameter(cmd, "@p11", pList(11).ToString) & ",cPhoneNumber=" & AddParameter(cmd, "@p12", pList(12).ToString) & _
                            ",cPhoneExtn=" & AddParameter(cmd, "@p13", pList(13).ToString) & ",cMobileType=" & AddParameter(cmd, "@p14", pList(14).ToString) & _
                            ",cMobileNumber=" & AddParameter(cmd, "@p15", pList(15).ToString) & ", cFaxType=" & AddParameter(cmd, "@p16", pList(16).ToString) & _
                            ",cFaxNumber=" & AddParameter(cmd, "@p17", pList(17).ToString) & ",cFaxExtn=" & AddParameter(cmd, "@p18", pList(18).ToString) & _
                            ",cUserName=" & AddParameter(cmd, "@p19", pList(19).ToString) & ",cPassword=" & AddParameter(cmd, "@p20", pList(20).ToString) & _
                            ",FK_LastModifiedBy=" & _logedInAgentID.ToString & ",LastModifiedDate=DATETIME('NOW','localtime')" & _
                            ",bIsAdmin=" & pList(21).ToString & " WHERE PK_AgentID = " & pList(22).ToString.Trim & ""
                    End If

                End If

                cmd.CommandText = sql
                cmd.CommandTimeout = 0
                cmd.CommandType = CommandType.Text

                ' A non-empty ErrorMessage after the write becomes an exception. That means the ID
                ' counter below is not advanced when the write reports an error.
                ExecuteNonQuery(cmd, _sqliteProviderName)
                If Not ErrorMessage = String.Empty Then
                    Throw New Exception(ErrorMessage)
                End If

                ' The counter is advanced only after a successful insert. For example, if iUserID
                ' is 5, the insert uses '6' and the counter then becomes 6, so the next insert
                ' gets '7'.
                If (IsNewAgent = True) Then
                    UpdateNextAgentID()
                End If

                Return True
            End If

        Catch ex As Exception
            Throw ex
        Finally
        End Try

        ' Reached only when pList is empty.
        Return False

    End Function

    ''' <summary>
    ''' True means no agent already uses this ID. Both sides are lowered, the value in .NET and the
    ''' column with lower(), so 'AG1' and 'ag1' count as the same. With no connection string it
    ''' returns False, which callers cannot tell apart from "taken".
    ''' </summary>
    Public Function CheckUniqueAgentId(ByVal AgentId As String) As Boolean
        Dim cmdSel As DbCommand
        Dim sql As String

        Try

            If _sqliteConnectionString Is Nothing Or _sqliteConnectionString = String.Empty Then
                Return False
            End If

            cmdSel = DataAccessLayer.GetCommand(_sqliteProviderName)
            sql = String.Empty
            sql = "Select Count(*) Count from MstAgent Where lower(cAgentID) = " & AddParameter(cmdSel, "@AgentID", AgentId.Trim().ToLower)
            cmdSel.CommandText = sql
            cmdSel.CommandTimeout = 0
            cmdSel.CommandType = CommandType.Text
            ' Convert.ToInt16 throws an OverflowException if the count exceeds 32767.
            If Convert.ToInt16(DataAccessLayer.ExecuteScalar(cmdSel, _sqliteProviderName)) > 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Company names are compared exactly as stored after trimming the input, with no change of
    ''' case. An AgentID of 0 or less counts every row, as for a new agent. A positive AgentID
    ''' leaves out that agent's own row, so agent 7 saving its unchanged name counts 0 and returns
    ''' True.
    ''' </summary>
    Public Function CheckUniqueAgentFullName(ByVal cAgentCompanyName As String, ByVal AgentID As Integer) As Boolean
        Dim cmdSel As DbCommand
        Dim sql As String

        Try

            If _sqliteConnectionString Is Nothing Or _sqliteConnectionString = String.Empty Then
                Return False
            End If

            cmdSel = DataAccessLayer.GetCommand(_sqliteProviderName)
            sql = String.Empty
            If AgentID <= 0 Then
                sql = "Select Count(*) Count from MstAgent Where cAgentCompanyName = " & AddParameter(cmdSel, "@CompanyName", cAgentCompanyName.Trim)
            Else
                sql = "Select Count(*) Count from MstAgent Where cAgentCompanyName = " & AddParameter(cmdSel, "@CompanyName", cAgentCompanyName.Trim) & _
                        " and PK_AgentID != " & AgentID
            End If
            cmdSel.CommandText = sql
            cmdSel.CommandTimeout = 0
            cmdSel.CommandType = CommandType.Text
            If Convert.ToInt16(DataAccessLayer.ExecuteScalar(cmdSel, _sqliteProviderName)) > 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Same scheme as the company name check, but compared case-insensitively. Renaming agent 7 to
    ''' "Bob" returns False if any other agent already has "bob".
    ''' </summary>
    Public Function CheckUniqueAgentUserName(ByVal cUserName As String, ByVal AgentID As Integer) As Boolean
        Dim cmdSel As DbCommand
        Dim sql As String

        Try

            If _sqliteConnectionString Is Nothing Or _sqliteConnectionString = String.Empty Then
                Return False
            End If

            cmdSel = DataAccessLayer.GetCommand(_sqliteProviderName)
            sql = String.Empty
            If AgentID <= 0 Then
                sql = "Select Count(*) Count from MstAgent Where lower(cUserName) = " & AddParameter(cmdSel, "@UserName", cUserName.Trim.ToLower)
            Else
                sql = "Select Count(*) Count from MstAgent Where lower(cUserName) = " & AddParameter(cmdSel, "@UserName", cUserName.Trim().ToLower) & _
                       " and PK_AgentID != " & AgentID.ToString
            End If

            cmdSel.CommandText = sql
            cmdSel.CommandTimeout = 0
            cmdSel.CommandType = CommandType.Text
            If Convert.ToInt16(DataAccessLayer.ExecuteScalar(cmdSel, _sqliteProviderName)) > 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' CheckAgentIsUsed returns True only when no referencing rows were found, so the delete runs
    ''' only in that case. Otherwise it returns False and nothing is removed.
    ''' </summary>
    Public Function DeleteAgent(ByVal pAgentId As Integer) As Boolean
        Dim cmd As DbCommand
        Try
            Dim isExist As Boolean = CheckAgentIsUsed(pAgentId)

            If isExist Then
                cmd = GetCommand(_sqliteProviderName)
                cmd.CommandText = "Delete from MstAgent where PK_AgentID = " & pAgentId.ToString
                cmd.CommandTimeout = 0
                cmd.CommandType = CommandType.Text

                ExecuteNonQuery(cmd, _sqliteProviderName)
                If Not ErrorMessage = String.Empty Then
                    Throw New Exception(ErrorMessage)
                End If

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Counts rows referring to the agent in eight tables in a fixed order. TrnActionHistory and
    ''' TrnAgentCompany are matched on FK_AgentID; the others are matched on FK_LastModifiedBy. The
    ''' first non-zero count returns False at once. True is returned only after all eight counts are
    ''' zero.
    ''' </summary>
    Private Function CheckAgentIsUsed(ByVal pAgentId As Integer) As Boolean

        Dim cmdSelect As DbCommand
        Dim isExist As Short = 0
        Dim selectQuery As String = String.Empty

        Try
            selectQuery = "Select Count(*) from MstCompany where FK_LastModifiedBy = " & pAgentId
            cmdSelect = GetCommand(_sqliteProviderName)
            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            ' The scalar result is converted implicitly to Short, so a count above 32767 raises an
            ' overflow instead of returning.
            isExist = ExecuteScalar(cmdSelect, _sqliteProviderName)

            If isExist > 0 Then
                Return False
            End If

            ' ErrorMessage is examined only after the count test. So a non-zero count returns
            ' False before any error text is looked at.
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            selectQuery = "Select Count(*) from MstCompany_AL where FK_LastModifiedBy = " & pAgentId
            cmdSelect = GetCommand(_sqliteProviderName)
            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            isExist = ExecuteScalar(cmdSelect, _sqliteProviderName)

            If isExist > 0 Then
                Return False
            End If

            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            selectQuery = "Select Count(*) from MstVatSchedule where FK_LastModifiedBy = " & pAgentId
            cmdSelect = GetCommand(_sqliteProviderName)
            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            isExist = ExecuteScalar(cmdSelect, _sqliteProviderName)

            If isExist > 0 Then
                Return False
            End If

            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            selectQuery = "Select Count(*) from TrnActionHistory where FK_AgentID = " & pAgentId
            cmdSelect = GetCommand(_sqliteProviderName)
            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            isExist = ExecuteScalar(cmdSelect, _sqliteProviderName)

            If isExist > 0 Then
                Return False
            End If

            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            selectQuery = "Select Count(*) from TrnAgentCompany where FK_AgentID = " & pAgentId
            cmdSelect = GetCommand(_sqliteProviderName)
            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            isExist = ExecuteScalar(cmdSelect, _sqliteProviderName)

            If isExist > 0 Then
                Return False
            End If

            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            selectQuery = "Select Count(*) from TrnCompanyLinking where FK_LastModifiedBy = " & pAgentId
            cmdSelect = GetCommand(_sqliteProviderName)
            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            isExist = ExecuteScalar(cmdSelect, _sqliteProviderName)

            If isExist > 0 Then
                Return False
            End If

            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            selectQuery = "Select Count(*) from TrnVatReturns where FK_LastModifiedBy = " & pAgentId
            cmdSelect = GetCommand(_sqliteProviderName)
            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            isExist = ExecuteScalar(cmdSelect, _sqliteProviderName)

            If isExist > 0 Then
                Return False
            End If

            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            selectQuery = "Select Count(*) from TrnVatReturns_AL where FK_LastModifiedBy = " & pAgentId
            cmdSelect = GetCommand(_sqliteProviderName)
            cmdSelect.CommandText = selectQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            isExist = ExecuteScalar(cmdSelect, _sqliteProviderName)

            If isExist > 0 Then
                Return False
            End If

            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Reads iUserID+1 from MstSetting without changing it. Repeated calls therefore return the
    ''' same value until UpdateNextAgentID runs. Returns 0 when no connection string is set.
    ''' </summary>
    Public Function GetNextAgentID() As Integer

        Dim iUserID As Integer
        Dim cmdSelect As DbCommand
        Dim selQuery As [String]

        Try
            If _sqliteConnectionString Is Nothing Or _sqliteConnectionString = String.Empty Then
                Return 0
            End If

            'GET iUserID from SQLITE
            cmdSelect = GetCommand(_sqliteProviderName)
            selQuery = String.Empty
            selQuery = "select iUserID+1 from MstSetting"
            cmdSelect.CommandText = selQuery
            cmdSelect.CommandTimeout = 0
            cmdSelect.CommandType = CommandType.Text
            ' ExecuteScalar yields the first column of the first row, so only one MstSetting row
            ' is expected here.
            iUserID = Convert.ToInt32(ExecuteScalar(cmdSelect, _sqliteProviderName))
            If Not ErrorMessage = [String].Empty Then
                Throw New Exception(ErrorMessage)
            End If

            Return iUserID

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Shared, so it can be called without an instance. It has no WHERE clause and therefore
    ''' increments iUserID in every MstSetting row.
    ''' </summary>
    Public Shared Sub UpdateNextAgentID()
        Dim cmd As DbCommand
        Dim sql As String = ""
        Try
            'UPDATE NEXT AGENT ID IN SQLITE DATABASE
            cmd = GetCommand(_sqliteProviderName)
            sql = "Update MstSetting set iUserID = iUserID+1"
            cmd.CommandText = sql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            ExecuteNonQuery(cmd, _sqliteProviderName)
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the administrator row with fixed values: cAgentID '1', FK_LastModifiedBy 1 and
    ''' bIsAdmin 1. Unlike SaveAgent, it hashes the password itself. It does not check the
    ''' connection string and does not advance the agent ID counter. With no declared return type it
    ''' returns Object, here a boxed True.
    ''' </summary>
    Public Function SaveAdministratorAgent(ByVal strAgentFullName As String, ByVal strUserName As String, ByVal strPassword As String)
        Dim sql As String = String.Empty

        Try
            Dim cmd As DbCommand = GetCommand(_sqliteProviderName)
            sql = "INSERT INTO MstAgent " & _
                    "(cAgentID,cAgentCompanyName,cUserName,cPassword," & _
                    "FK_LastModifiedBy,LastModifiedDate,bIsAdmin)" & _
                    "VALUES('1' ," & AddParameter(cmd, "@AgentFullName", strAgentFullName) & " , " & AddParameter(cmd, "@UserName", strUserName) & " , '" & _
                    OneWayEncrypt(strPassword) & "', 1 , DATETIME('NOW','localtime'),1)"

            cmd.CommandText = sql
            cmd.CommandTimeout = 0
            cmd.CommandType = CommandType.Text

            ExecuteNonQuery(cmd, _sqliteProviderName)
            If Not ErrorMessage = String.Empty Then
                Throw New Exception(ErrorMessage)
            End If

            Return True

        Catch ex As Exception
            Throw
        End Try


    End Function

    ' Implement IDisposable.
    ' Do not make this method Overridable (virtual) because a derived 
    ' class should not be able to override this method.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Dispose(True) runs first, so managed and unmanaged cleanup happen before finalization is
        ' suppressed.
        Dispose(True)
        ' This object will be cleaned up by the Dispose method.
        ' Therefore, you should call GC.SupressFinalize to
        ' take this object off the finalization queue 
        ' and prevent finalization code for this object
        ' from executing a second time.
        GC.SuppressFinalize(Me)
    End Sub

    ' Dispose(ByVal disposing As Boolean) executes in two distinct scenarios.
    ' If disposing equals true, the method has been called directly
    ' or indirectly by a user's code. Managed and unmanaged resources
    ' can be disposed.
    ' If disposing equals false, the method has been called by the 
    ' runtime from inside the finalizer and you should not reference  
    ' other objects. Only unmanaged resources can be disposed.
    Private Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Check to see if Dispose has already been called.
        If Not disposed Then
            ' If disposing equals true, dispose all managed 
            ' and unmanaged resources.
            If disposing Then
                ' Dispose managed resources.
                component.Dispose()
            End If

            ' Release unmanaged resources. If disposing is false, 
            ' only the following code is executed.
            CloseHandle(handle)
            ' The handle is cleared after closing, so the field no longer holds the closed value.
            handle = IntPtr.Zero
            
            ' Note that this is not thread safe.
        End If
        ' disposed is set outside the If, so every later Dispose call skips all cleanup.
        disposed = True
    End Sub

    Protected Overrides Sub Finalize()
        ' Do not re-create Dispose clean-up code here.
        ' Calling Dispose(disposing As Boolean) with a value of False is a logical equivalent
        Dispose(False)
        ' The base finalizer runs after this class's own unmanaged cleanup.
        MyBase.Finalize()
    End Sub
End Class
