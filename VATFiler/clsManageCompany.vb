' Reads and writes VAT company records, their agent assignments and their links to partner or
' evolution companies in a SQLite database through DataAccessLayer. The provider name, connection
' string and logged-in agent ID all come from shared fields on common. Each database method builds
' a fresh DbCommand, runs it, then reads DataAccessLayer.ErrorMessage and turns a non-empty
' message into an exception, so callers see failures as exceptions rather than return codes.
' DeleteCompany depends on CheckRecordUsed, and AssignAgentCompany depends on GetNewestCompany, so
' the company just inserted must hold the highest ID when it runs.
Imports System.Data.Common


''' <summary>
''' Implements IDisposable around an unmanaged handle and a Component, neither of which the database
''' methods use, so disposing an instance affects only those two fields and leaves later database
''' calls unaffected.
''' </summary>
Public Class clsManageCompany
    Implements IDisposable

#Region "Private interface"
    ''' <summary>
    ''' Passed to CloseHandle during Dispose and then reset to IntPtr.Zero.
    ''' </summary>
    Private handle As IntPtr
    ' Pointer to an external unmanaged resource. 
    Private component As New System.ComponentModel.Component()
    ' Other managed resource this class uses. 
    Private disposed As Boolean = False
    ' Track whether Dispose has been called. 

    <System.Runtime.InteropServices.DllImport("Kernel32")> _
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As [Boolean]
    End Function

    ''' <summary>
    ''' Appends a named parameter to the command; the names must match the @ placeholders in its
    ''' CommandText, since binding is by name.
    ''' </summary>
    Private Sub AddParameter(ByVal objCommand As DbCommand, ByVal strName As String, ByVal objValue As Object)
        Dim objParameter As DbParameter = objCommand.CreateParameter()
        objParameter.ParameterName = strName
        ' A Nothing or DBNull value is stored as an empty string, so the column receives '' rather
        ' than SQL NULL; a caller that needs NULL cannot get it through this helper.
        If objValue Is Nothing OrElse IsDBNull(objValue) Then
            objParameter.Value = String.Empty
        Else
            objParameter.Value = objValue
        End If
        objCommand.Parameters.Add(objParameter)
    End Sub

#End Region

#Region "Public interface"

    ''' <summary>
    ''' Returns every MstCompany row, or only the row whose PK_CompanyID matches a positive
    ''' intCompanyID; returns Nothing instead of a table when no connection string is set, so
    ''' callers must check for Nothing.
    ''' </summary>
    Public Function GetCompanies(Optional intCompanyID As Integer = 0) As DataTable
        Dim dtbCompany As New DataTable
        Dim objCommand As DbCommand
        Try
            ' In VB, comparing a String to Nothing with = is also true for an empty string, so
            ' both tests cover the same two cases.
            If common._sqliteConnectionString = Nothing Or common._sqliteConnectionString = String.Empty Then Return Nothing
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            Dim strSQL As String = String.Empty
            ' The default of 0, or any negative ID, selects all companies; the ID is an Integer,
            ' so the concatenated text holds only digits and an optional sign.
            If intCompanyID > 0 Then
                strSQL = "Select * from MstCompany where PK_CompanyID = " & intCompanyID
            Else
                strSQL = "Select * from MstCompany"
            End If
            objCommand.CommandText = strSQL
            ' A CommandTimeout of 0 means ADO.NET waits without limit, the same setting every
            ' command in this class uses.
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            dtbCompany = DataAccessLayer.GetTable(objCommand, common._sqliteProviderName, True)
            ' DataAccessLayer reports failure through its ErrorMessage property rather than by
            ' throwing, so this check is what makes a failed query raise an exception.
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtbCompany


        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns all MstPartnerCompany rows unfiltered, or Nothing when no connection string is set;
    ''' these are the rows a link with bIsPartnerCompany = 1 points to.
    ''' </summary>
    Public Function GetPartnerCompanise() As DataTable
        Dim dtbPartnerComnpanise As New DataTable
        Dim objCommand As DbCommand
        Try
            If common._sqliteConnectionString = Nothing Or common._sqliteConnectionString = String.Empty Then Return Nothing
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            Dim strSQL As String = "Select * from MstPartnerCompany"
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            dtbPartnerComnpanise = DataAccessLayer.GetTable(objCommand, common._sqliteProviderName, True)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtbPartnerComnpanise


        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns all MstEvolutionCompany rows unfiltered, or Nothing when no connection string is
    ''' set; these are the rows a link with bIsPartnerCompany = 0 points to.
    ''' </summary>
    Public Function GetEvolutionCompanise() As DataTable
        Dim dtbEvolutionComnpanise As New DataTable
        Dim objCommand As DbCommand
        Try
            If common._sqliteConnectionString = Nothing Or common._sqliteConnectionString = String.Empty Then Return Nothing
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            Dim strSQL As String = "Select * from MstEvolutionCompany"
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            dtbEvolutionComnpanise = DataAccessLayer.GetTable(objCommand, common._sqliteProviderName, True)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtbEvolutionComnpanise


        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function InsertUpdateCompany(ByVal arrParamList As ArrayList)
        'if company ID is zero then insert comany
        Try

            Dim strSQL As String = ""
            ' The agent ID and the DATETIME('NOW','localtime') timestamp are written into the SQL
            ' text directly, not as parameters, so the agent ID must be text SQLite can read as a
            ' value.
            Dim strAgentId As String = common._logedInAgentID
            If arrParamList.Count > 0 Then

                ' An ID of 0 in element 0 selects INSERT; any other value selects UPDATE of the
                ' row whose PK_CompanyID equals @p0.
                If arrParamList(0) = 0 Then
                    ' More than 22 elements selects the longer form, which also writes the EC
                    ' login, branch number, postcode and submitter name from @p22 to @p26.
                    ' Example: a list of 27 entries with element 0 equal to 0 produces this INSERT
                    ' with all 26 value placeholders bound.
                    If arrParamList.Count > 22 Then
                        strSQL = "INSERT INTO MstCompany (cCompanyName,cContactName,cContactTitle,cContactForename, " & _
                       " cContactSurname,bIsWorkEmail,cWorkEmail,cPersonalEmail,cLandLineType,cLandLineNumber,cLandLineExtension, " & _
                       " cMobileType,cMobileNumber,bPreferedLadLine,cFaxType,cFaxNumber,cFaxExtension,cHRMCUserName,cHRMCPassword, IsLinkToSageCompany,FK_LastModifiedBy,LastModifiedDate,cVATRegNo, " & _
                       "cECUserName,cECPassword,cBranchNo,cPostCode, cSubmitterName ) " & _
                       "VALUES(@p1 ,@p2,@p3 ,@p4," & _
                       "@p5 , @p6 ,@p7,@p8, @p9,@p10,@p11," & _
                       " @p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19," & _
                       " @p20," & strAgentId & ", DATETIME('NOW','localtime'), @p21, @p22, @p23, @p24, @p25, @p26 )"
                    Else
                        ' The shorter form uses @p1 to @p21, matching a list of exactly 22
                        ' entries; the EC and submitter columns are left to their table defaults.
                        strSQL = "INSERT INTO MstCompany (cCompanyName,cContactName,cContactTitle,cContactForename, " & _
                       " cContactSurname,bIsWorkEmail,cWorkEmail,cPersonalEmail,cLandLineType,cLandLineNumber,cLandLineExtension, " & _
                       " cMobileType,cMobileNumber,bPreferedLadLine,cFaxType,cFaxNumber,cFaxExtension,cHRMCUserName,cHRMCPassword, IsLinkToSageCompany,FK_LastModifiedBy,LastModifiedDate,cVATRegNo) " & _
                       "VALUES(@p1 ,@p2,@p3 ,@p4," & _
                       "@p5 , @p6 ,@p7,@p8, @p9,@p10,@p11," & _
                       " @p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19," & _
                       " @p20," & strAgentId & ", DATETIME('NOW','localtime'), @p21  )"
                    End If
                Else
                    ' The update uses the same 22-element threshold, so a list built for one form
                    ' works for insert and update alike once element 0 is set.
                    If arrParamList.Count > 22 Then
                        strSQL = "UPDATE MstCompany set cCompanyName = @p1,cContactName = @p2,cContactTitle = @p3,cContactForename = @p4, " & _
                               " cContactSurname = @p5,bIsWorkEmail = @p6,cWorkEmail = @p7,cPersonalEmail =@p8,cLandLineType = @p9,cLandLineNumber = @p10,cLandLineExtension = @p11, " & _
                               " cMobileType =@p12,cMobileNumber = @p13,bPreferedLadLine = @p14,cFaxType = @p15,cFaxNumber = @p16,cFaxExtension = @p17 ,cHRMCUserName = @p18,cHRMCPassword =@p19, " & _
                               "IsLinkToSageCompany = @p20,FK_LastModifiedBy = " & strAgentId & ",LastModifiedDate = DATETIME('NOW','localtime'),cVATRegNo = @p21, cECUserName = @p22, cECPassword = @p23, cBranchNo = @p24 , cPostCode =@p25, cSubmitterName =@p26 WHERE PK_CompanyID =  @p0"
                    Else
                        strSQL = "UPDATE MstCompany set cCompanyName = @p1,cContactName = @p2,cContactTitle = @p3,cContactForename = @p4, " & _
                             " cContactSurname = @p5,bIsWorkEmail = @p6,cWorkEmail = @p7,cPersonalEmail =@p8,cLandLineType = @p9,cLandLineNumber = @p10,cLandLineExtension = @p11, " & _
                             " cMobileType =@p12,cMobileNumber = @p13,bPreferedLadLine = @p14,cFaxType = @p15,cFaxNumber = @p16,cFaxExtension = @p17 ,cHRMCUserName = @p18,cHRMCPassword =@p19, " & _
                             "IsLinkToSageCompany = @p20,FK_LastModifiedBy = " & strAgentId & ",LastModifiedDate = DATETIME('NOW','localtime'),cVATRegNo = @p21 WHERE PK_CompanyID =  @p0"

                    End If
                End If
                Dim objCommand As DbCommand
                objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
                Dim strSchDesc As String = String.Empty
                objCommand.CommandText = strSQL
                objCommand.CommandTimeout = 0
                objCommand.CommandType = CommandType.Text
                ' Binds every element as @p0, @p1 and so on by index; the insert text does not
                ' reference @p0, so there the ID in element 0 only chooses the branch.
                For intIndex As Integer = 0 To arrParamList.Count - 1
                    AddParameter(objCommand, "@p" & intIndex, arrParamList(intIndex))
                Next
                DataAccessLayer.ExecuteNonQuery(objCommand, common._sqliteProviderName)
                If DataAccessLayer.ErrorMessage = String.Empty Then
                    Return False
                Else
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If

            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Removes a company's agent assignments, then deletes the company itself only if
    ''' CheckRecordUsed finds no other references; returns True after deletion and False when the
    ''' company is still in use.
    ''' </summary>
    Public Function DeleteCompany(ByVal intCompanyID As Integer) As Boolean
        Try
            Dim strSQL As String
            ' Agent links are removed first because CheckRecordUsed counts TrnAgentCompany rows,
            ' and any assigned agent would otherwise make every company look in use.
            strSQL = "Delete from TrnAgentCompany where FK_CompanyID = " & intCompanyID
            Dim objCommand As DbCommand
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            DataAccessLayer.ExecuteNonQuery(objCommand, common._sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            ' When the company is still referenced this returns False, but the agent links deleted
            ' above stay deleted.
            If CheckRecordUsed(intCompanyID) = False Then Return False

            ' Reached only after CheckRecordUsed returned True, meaning no schedules, agent links,
            ' company links or history rows point at this ID.
            strSQL = "Delete from MstCompany where PK_CompanyID = " & intCompanyID
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            DataAccessLayer.ExecuteNonQuery(objCommand, common._sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns True when no row in MstVatSchedule, TrnAgentCompany, TrnCompanyLinking or
    ''' TrnActionHistory references the company, and False at the first table with a match, so True
    ''' means the company is free to delete.
    ''' </summary>
    Public Function CheckRecordUsed(ByVal intCompanyID As Integer) As Boolean
        Try
            Dim objCommand As DbCommand
            Dim strSQL As String = "Select Count(*) from MstVatSchedule where FK_CompanyID = " & intCompanyID
            Dim intcount As Integer
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            Dim strSchDesc As String = String.Empty
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            intcount = DataAccessLayer.ExecuteScalar(objCommand, common._sqliteProviderName)
            ' A positive count returns False before ErrorMessage is read, so an error reported
            ' alongside a non-zero count is not raised here.
            If intcount > 0 Then
                Return False
            End If

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If


            ' Agent assignments block deletion here; DeleteCompany clears them before calling this
            ' method so they do not.
            strSQL = "Select Count(*) from TrnAgentCompany where FK_CompanyID = " & intCompanyID

            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            strSchDesc = String.Empty
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            intcount = DataAccessLayer.ExecuteScalar(objCommand, common._sqliteProviderName)
            If intcount > 0 Then
                Return False
            End If

            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            ' A link to a partner or evolution company also blocks deletion; UnLinkCompany must
            ' remove it first.
            strSQL = "Select Count(*) from TrnCompanyLinking where FK_CompanyID = " & intCompanyID
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            strSchDesc = String.Empty
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            intcount = DataAccessLayer.ExecuteScalar(objCommand, common._sqliteProviderName)
            If intcount > 0 Then
                Return False
            End If




            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If


            ' Any recorded action history for the company blocks deletion, so a company with
            ' history can never be removed through DeleteCompany.
            strSQL = "Select Count(*) from TrnActionHistory where FK_CompanyID = " & intCompanyID
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            strSchDesc = String.Empty
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            intcount = DataAccessLayer.ExecuteScalar(objCommand, common._sqliteProviderName)
            If intcount > 0 Then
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
    ''' Returns the MstCompany_AL audit rows, newest first by PK_CompanyID_AL, each with the name of
    ''' the agent who made the change; returns Nothing when no connection string is set.
    ''' </summary>
    Public Function GetAuditRecords()
        Dim dtbAuditRecord As New DataTable
        Dim objCommand As DbCommand
        Try
            If common._sqliteConnectionString = Nothing Or common._sqliteConnectionString = String.Empty Then Return Nothing
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            Dim strSQL As String = String.Empty
            ' The two flag columns are turned into labels: bIsWorkEmail 1 gives 'Work Email' and
            ' any other value 'Personal Email'; bPreferedLadLine 1 gives 'Land Line' and any other
            ' value 'Mobile'. The inner join drops audit rows whose FK_LastModifiedBy has no
            ' matching MstAgent row.
            strSQL = "select Company.FK_CompanyID," & _
                    "Company.cCompanyName,Company.cVATRegNo,Company.cContactName,Company.cContactTitle,Company.cContactForename,Company.cContactSurname," & _
                    "case Company.bIsWorkEmail when 1 then 'Work Email' else 'Personal Email' end as PreferedEmail ,Company.cWorkEmail,Company.cPersonalEmail,Company.cLandLineType,Company.cLandLineNumber,Company.cLandLineExtension," & _
                    "Company. cMobileType,Company.cMobileNumber,case Company.bPreferedLadLine when 1 then 'Land Line' else 'Mobile' end as PreferedNumber,Company.cFaxType,Company.cFaxNumber,Company.cFaxExtension,Company.cPreferdFaxNumber," & _
                    "Company.cHRMCUserName,Company.cHRMCPassword,Company. IsLinkToSageCompany,Company.FK_LastModifiedBy,Company.LastModifiedDate,Company.cTransactionType ," & _
                    "Agent.cAgentCompanyName from MstCompany_AL as Company INNER JOIN  MstAgent as Agent on Company.FK_LastModifiedBy = Agent.PK_AgentID Order by Company.PK_CompanyID_AL desc"
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            dtbAuditRecord = DataAccessLayer.GetTable(objCommand, common._sqliteProviderName, True)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return dtbAuditRecord


        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns True when no other company has the same name ignoring case, False when one does.
    ''' Passing the company's own positive ID lets an edit keep its current name without matching
    ''' itself.
    ''' </summary>
    Public Function CheckDuplicateCompanyName(Optional ByVal strCompanyName As String = "", Optional ByVal intCompanyID As Integer = 0) As Boolean
        Dim strSQL As String = ""
        Dim objCommand As DbCommand
        Try

            ' Example: editing company 5 named "Acme" while company 9 holds "ACME" gives a count
            ' of 1 and returns False; company 5's own row is excluded by the NOT IN clause.
            If intCompanyID > 0 Then
                strSQL = "Select count(*) from MstCompany where  lower(cCompanyName) = lower(@CompanyName) AND PK_CompanyID not in ( " & intCompanyID & ")"
            Else
                strSQL = "Select count(*) from MstCompany where  lower(cCompanyName) = lower(@CompanyName) "
            End If
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            ' The name goes in as a parameter, and lower() on both sides makes the match
            ' case-insensitive for the ASCII letters SQLite's lower() folds.
            AddParameter(objCommand, "@CompanyName", strCompanyName)

            Dim intcount As Integer = DataAccessLayer.ExecuteScalar(objCommand, common._sqliteProviderName)
            ' As in CheckRecordUsed, a positive count returns before ErrorMessage is checked.
            If intcount > 0 Then Return False
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same check as CheckDuplicateCompanyName applied to cVATRegNo: True when no other company
    ''' holds the VAT registration number ignoring case.
    ''' </summary>
    Public Function CheckDuplicateVatRegNumber(Optional ByVal strVatRegNo As String = "", Optional ByVal intCompanyID As Integer = 0) As Boolean
        Dim strSQL As String = ""
        Dim objCommand As DbCommand
        Try

            If intCompanyID > 0 Then
                strSQL = "Select count(*) from MstCompany where  lower(cVATRegNo) = lower(@VatRegNo) AND PK_CompanyID not in ( " & intCompanyID & ")"
            Else
                strSQL = "Select count(*) from MstCompany where  lower(cVATRegNo) = lower(@VatRegNo) "
            End If
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            AddParameter(objCommand, "@VatRegNo", strVatRegNo)

            Dim intcount As Integer = DataAccessLayer.ExecuteScalar(objCommand, common._sqliteProviderName)
            If intcount > 0 Then Return False
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function CheckDuplicateHMRCLogin(Optional ByVal strHMRCLogin As String = "", Optional ByVal intCompanyID As Integer = 0) As Boolean
        Dim strSQL As String = ""
        Dim objCommand As DbCommand
        Try

            If intCompanyID > 0 Then
                strSQL = "Select count(*) from MstCompany where  lower(cHRMCUserName) = lower(@HMRCLogin) AND PK_CompanyID not in ( " & intCompanyID & ")"
            Else
                strSQL = "Select count(*) from MstCompany where  lower(cHRMCUserName) = lower(@HMRCLogin) "
            End If
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            AddParameter(objCommand, "@HMRCLogin", strHMRCLogin)

            Dim intcount As Integer = DataAccessLayer.ExecuteScalar(objCommand, common._sqliteProviderName)
            If intcount > 0 Then Return False
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function CheckDuplicateECSLLogin(Optional ByVal strECSLLogin As String = "", Optional ByVal intCompanyID As Integer = 0) As Boolean
        Dim strSQL As String = ""
        Dim objCommand As DbCommand
        Try

            If intCompanyID > 0 Then
                strSQL = "Select count(*) from MstCompany where  lower(cECUserName) = lower(@ECSLLogin) AND PK_CompanyID not in ( " & intCompanyID & ")"
            Else
                strSQL = "Select count(*) from MstCompany where  lower(cECUserName) = lower(@ECSLLogin) "
            End If
            objCommand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            objCommand.CommandText = strSQL
            objCommand.CommandTimeout = 0
            objCommand.CommandType = CommandType.Text
            AddParameter(objCommand, "@ECSLLogin", strECSLLogin)

            Dim intcount As Integer = DataAccessLayer.ExecuteScalar(objCommand, common._sqliteProviderName)
            If intcount > 0 Then Return False
            If DataAccessLayer.ErrorMessage <> String.Empty Then Throw New Exception(DataAccessLayer.ErrorMessage)

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Adds one TrnCompanyLinking row tying a VAT company to a partner company (flag 1, the
    ''' default) or an evolution company (flag 0); returns True or throws.
    ''' </summary>
    Public Function LinkCompany(ByVal FK_CompanyID As Integer, ByVal FK_SageCompany As Integer, Optional bIsPartnerCompany As Int16 = 1) As Boolean
        Dim objComand As DbCommand
        Try
            objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)

            ' All values are concatenated into the text; LastModifiedDate gets today's date only
            ' as yyyy-MM-dd, unlike the date and time written by the other inserts.
            objComand.CommandText = "INSERT INTO TrnCompanyLinking  (FK_CompanyID,FK_SageCompany,bIsPartnerCompany,FK_LastModifiedBy,LastModifiedDate) " & _
                                    " VALUES(" & FK_CompanyID.ToString & "," & FK_SageCompany.ToString & "," & _
                                    bIsPartnerCompany.ToString & "," & common._logedInAgentID.ToString & ",'" & DateTime.Today.ToString("yyyy-MM-dd") & "')"

            objComand.CommandTimeout = 0
            objComand.CommandType = CommandType.Text
            DataAccessLayer.ExecuteNonQuery(objComand, common._sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Deletes one link by its PK_CompanyLinkingID, then deletes the TrnGLAccountMapping rows that
    ''' referenced it; returns True or throws.
    ''' </summary>
    Public Function UnLinkCompany(ByVal linkID As Integer) As Boolean

        Dim objComand As DbCommand
        Try
            objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            objComand.CommandText = "Delete From TrnCompanyLinking Where PK_CompanyLinkingID = " & linkID.ToString
            objComand.CommandTimeout = 0
            objComand.CommandType = CommandType.Text
            DataAccessLayer.ExecuteNonQuery(objComand, common._sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            objComand = Nothing

            objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            ' Runs after the link delete, so if this step fails the link is already gone while its
            ' mappings remain.
            objComand.CommandText = "Delete From TrnGLAccountMapping Where FK_CompanyLinkingID = " & linkID.ToString
            objComand.CommandTimeout = 0
            objComand.CommandType = CommandType.Text
            DataAccessLayer.ExecuteNonQuery(objComand, common._sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If


            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' bIsPartnerCompany is stored with FK_SageCompany, as in LinkCompany: 1 for a MstPartnerCompany
    ''' ID, 0 for a MstEvolutionCompany ID.
    ''' </summary>
    Public Function UpdateLink(ByVal LinkId As Integer, ByVal FK_CompanyID As Integer, ByVal FK_SageCompany As Integer, ByVal bIsPartnerCompany As Int16) As Boolean
        Dim objComand As DbCommand
        Try
            objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            ' Rewrites company, Sage company and flag on the link in one statement;
            ' FK_LastModifiedBy and LastModifiedDate are left as they were.
            objComand.CommandText = "Update TrnCompanyLinking Set " & _
                                    "FK_CompanyID = " & FK_CompanyID.ToString & ", FK_SageCompany = " & FK_SageCompany.ToString & _
                                    ", bIsPartnerCompany = " & bIsPartnerCompany.ToString & _
                                    " WHERE PK_CompanyLinkingID = " & LinkId.ToString & ""

            objComand.CommandTimeout = 0
            objComand.CommandType = CommandType.Text
            DataAccessLayer.ExecuteNonQuery(objComand, common._sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the VAT company has no link in TrnCompanyLinking, False when it has any,
    ''' counting links of both flag values.
    ''' </summary>
    Public Function CheckLinkingExistsForVATCompany(ByVal VAT_CompanmyID As Integer, ByVal IsPartnerCompany As Int16) As Boolean
        Dim objComand As DbCommand
        Dim _count As Int16
        Try
            objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            objComand.CommandText = "select Count(*) as Count from  TrnCompanyLinking Where FK_CompanyID = " & VAT_CompanmyID.ToString
            objComand.CommandTimeout = 0
            objComand.CommandType = CommandType.Text
            _count = CInt(DataAccessLayer.ExecuteScalar(objComand, common._sqliteProviderName))
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            ' A count of 0 maps to True, so True means a new link may be added for this company.
            If _count > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the Sage company has no link yet for the given flag, False when it has
    ''' one.
    ''' </summary>
    Public Function CheckLinkingExistsForSageCompany(ByVal SageCompanyId As Integer, ByVal IsPartnerCompany As Int16) As Boolean
        Dim objComand As DbCommand
        Dim _count As Int16
        Try
            objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            ' The flag is part of the filter because FK_SageCompany holds IDs from two tables;
            ' partner ID 3 and evolution ID 3 are different companies and are counted apart.
            objComand.CommandText = "select Count(*) as Count from  TrnCompanyLinking Where FK_SageCompany = " & SageCompanyId.ToString & " and " & _
                                     "bIsPartnerCompany = " & IsPartnerCompany
            objComand.CommandTimeout = 0
            objComand.CommandType = CommandType.Text

            _count = CInt(DataAccessLayer.ExecuteScalar(objComand, common._sqliteProviderName))
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If
            If _count > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns every link with the VAT company name and the linked company name resolved from the
    ''' table its flag selects.
    ''' </summary>
    Public Function LoadLinking() As DataTable
        Dim objComand As DbCommand
        Dim dtLinkings As DataTable = Nothing
        Try
            objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            ' The first half joins links with flag 1 to MstPartnerCompany, the second joins flag 0
            ' to MstEvolutionCompany, and the flag is shown as 'Yes' or 'NO'. Links with any other
            ' flag value, or whose company row is missing, appear in neither half, and UNION drops
            ' identical rows.
            objComand.CommandText = "Select A.PK_CompanyLinkingID as PK_CompanyLinkingID,A.FK_CompanyID as FK_CompanyID, A.FK_SageCompany as FK_SageCompany, " & _
                                        " case when A.bIsPartnerCompany  =1 then 'Yes' ELSE 'NO' end as bIsPartnerCompany, " & _
                                        " B.cCompanyName as cCompanyName, C.cPartnerCompanyName as SageCompanyName FROM TrnCompanyLinking A " & _
                                        " INNER JOIN MstCompany B ON A.FK_CompanyID = B.PK_CompanyID INNER JOIN " & _
                                        " MstPartnerCompany C ON A.FK_SageCompany = C.PK_PartnerCompanyID " & _
                                        " WHERE(A.bIsPartnerCompany = 1) " & _
                                        " UNION " & _
                                        " Select A.PK_CompanyLinkingID as PK_CompanyLinkingID,A.FK_CompanyID as FK_CompanyID, A.FK_SageCompany as FK_SageCompany, " & _
                                        " case when A.bIsPartnerCompany  =1 then 'Yes' ELSE 'NO' end as bIsPartnerCompany, " & _
                                        " B.cCompanyName as cCompanyName, C.cCompanyName as SageCompanyName " & _
                                        " FROM TrnCompanyLinking A " & _
                                        " INNER JOIN MstCompany B ON A.FK_CompanyID = B.PK_CompanyID INNER JOIN " & _
                                        " MstEvolutionCompany C ON A.FK_SageCompany = C.PK_EvolutionCompanyID " & _
                                        " WHERE A.bIsPartnerCompany = 0 "
            objComand.CommandTimeout = 0
            objComand.CommandType = CommandType.Text


            dtLinkings = DataAccessLayer.GetTable(objComand, common._sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return dtLinkings

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns the highest PK_CompanyID in MstCompany, which AssignAgentCompany treats as the
    ''' company just inserted.
    ''' </summary>
    Public Function GetNewestCompany() As Int32

        Try
            Dim objComand As DbCommand
            Dim id As Integer = 0
            Dim sql As String = "select max(PK_CompanyID) from MstCompany"

            objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
            Dim strSchDesc As String = String.Empty
            objComand.CommandText = sql

            objComand.CommandTimeout = 0
            objComand.CommandType = CommandType.Text
            id = DataAccessLayer.ExecuteScalar(objComand, common._sqliteProviderName)
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If

            Return id
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Assigns the logged-in agent to the newest company when that company has no TrnAgentCompany
    ''' row yet; meant to run straight after InsertUpdateCompany inserts, before any other company
    ''' is added.
    ''' </summary>
    Public Function AssignAgentCompany()

        Try
            Dim strCompanyId As String = GetNewestCompany().ToString()
            Dim strAgentId As String = common._logedInAgentID
            Dim iCount As Integer = 0
            Dim strSQL As String = "select COUNT(*) from TrnAgentCompany where Fk_CompanyID = " & strCompanyId
            ' The ID is held as a String, and VB converts it to a number for this comparison, so
            ' an ID of 0 skips all work.
            If strCompanyId > 0 Then
                Dim objComand As DbCommand
                objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
                objComand.CommandText = strSQL
                objComand.CommandTimeout = 0
                objComand.CommandType = CommandType.Text
                iCount = DataAccessLayer.ExecuteScalar(objComand, common._sqliteProviderName)
                If DataAccessLayer.ErrorMessage <> String.Empty Then
                    Throw New Exception(DataAccessLayer.ErrorMessage)
                End If
                ' Only a company with no agent rows at all gets one, so calling this twice adds
                ' nothing the second time.
                If iCount = 0 Then  ' if record not exists the check for insertion
                    objComand = DataAccessLayer.GetCommand(common._sqliteProviderName)
                    ' The logged-in agent is written as both the assigned agent and the last
                    ' modifier, with the local date and time from SQLite.
                    strSQL = "Insert into TrnAgentCompany (FK_AgentID,FK_CompanyID,FK_LastModifiedBy,LastModifiedDate) " & _
                            "Values ( " & strAgentId & " , " & strCompanyId & " , " & strAgentId & " , DATETIME('NOW','localtime'))"
                    objComand.CommandText = strSQL
                    objComand.CommandTimeout = 0
                    objComand.CommandType = CommandType.Text
                    DataAccessLayer.ExecuteNonQuery(objComand, common._sqliteProviderName)
                    If DataAccessLayer.ErrorMessage <> String.Empty Then
                        Throw New Exception(DataAccessLayer.ErrorMessage)
                    End If

                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Public entry of the dispose pattern: releases the component and handle, then stops the
    ''' finalizer from running later.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' disposing is True from Dispose and False from Finalize; only the first case touches the
    ''' managed component, which may already be finalized in the second. The handle is closed in
    ''' both.
    ''' </summary>
    Private Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            If disposing Then
                component.Dispose()
            End If
            CloseHandle(handle)
            handle = IntPtr.Zero
        End If
        ' Set after the check, so second and later calls skip all release steps.
        disposed = True
    End Sub
    ''' <summary>
    ''' Runs only when Dispose was never called, since Dispose suppresses finalization.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Dispose(False)
    End Sub
#End Region

End Class
