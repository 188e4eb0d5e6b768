Namespace Global.winDebit

    ''' <summary>
    ''' The shared data helper. Callers never set a connection: the connection string is chosen from
    ''' the provider name with Common's shared fields. Failures are not thrown but kept in
    ''' ErrorMessage, which every call resets to "".
    ''' </summary>
    Public Class DataAccessLayer

        Public Shared ErrorMessage As String = String.Empty

        Private Shared _passwords As String() = New String() {}
        Private Shared _validPassword As String = Nothing

        Private Shared Function GetConnectionString(ByVal providerName As String) As String
            If providerName = Global.VATFiler.Common._sqliteProviderName Then
                Return Global.VATFiler.Common._sqliteConnectionString.Replace("\", IO.Path.DirectorySeparatorChar)
            ElseIf providerName = Global.VATFiler.Common._sqlProviderName Then
                Return Global.VATFiler.Common._sqlConnectionString
            Else
                Return Global.VATFiler.Common._oledbConnectionString
            End If
        End Function

        ''' <summary>
        ''' The framework's own System.Data.OleDb entry cannot be replaced in the config, so the Jet
        ''' engine is registered under the name that appSettings _oledbFactoryName holds.
        ''' </summary>
        Private Shared Function Factory(ByVal providerName As String) As System.Data.Common.DbProviderFactory
            If providerName = Global.VATFiler.Common._oledbProviderName Then providerName = System.Configuration.ConfigurationManager.AppSettings("_oledbFactoryName")
            Return System.Data.Common.DbProviderFactories.GetFactory(providerName)
        End Function

        Private Shared Function OpenConnection(ByVal cmd As System.Data.Common.DbCommand, ByVal providerName As String) As System.Data.Common.DbConnection
            Dim con As System.Data.Common.DbConnection = Factory(providerName).CreateConnection()
            con.ConnectionString = GetConnectionString(providerName)
            con.Open()
            cmd.Connection = con
            Return con
        End Function

        Public Shared Function GetCommand(ByVal providerName As String) As System.Data.Common.DbCommand
            ErrorMessage = String.Empty
            Return Factory(providerName).CreateCommand()
        End Function

        Public Shared Function GetParameter(ByVal providerName As String) As System.Data.Common.DbParameter
            ErrorMessage = String.Empty
            Return Factory(providerName).CreateParameter()
        End Function

        Public Shared Function GetParameters(ByVal count As Integer, ByVal providerName As String) As System.Data.Common.DbParameter()
            Dim params(count - 1) As System.Data.Common.DbParameter
            For i As Integer = 0 To count - 1
                params(i) = GetParameter(providerName)
            Next
            Return params
        End Function

        ''' <summary>
        ''' Fills a table from the command. Most callers pass True as a third argument; no caller
        ''' reads key information, and a key column of a LEFT JOIN's outer table can be null, so
        ''' the table is filled without keys either way.
        ''' </summary>
        Public Shared Function GetTable(ByVal cmd As System.Data.Common.DbCommand, ByVal providerName As String, Optional ByVal withSchema As Boolean = False) As DataTable
            Dim dt As New DataTable
            ErrorMessage = String.Empty
            Try
                Using con As System.Data.Common.DbConnection = OpenConnection(cmd, providerName)
                    Dim adapter As System.Data.Common.DbDataAdapter = Factory(providerName).CreateDataAdapter()
                    adapter.SelectCommand = cmd
                    adapter.Fill(dt)
                End Using
            Catch ex As Exception
                ErrorMessage = ex.Message
            End Try
            Return dt
        End Function

        Public Shared Function GetDataSet(ByVal cmd As System.Data.Common.DbCommand, ByVal providerName As String) As DataSet
            Dim ds As New DataSet
            Dim dt As DataTable = GetTable(cmd, providerName)
            If ErrorMessage = String.Empty Then ds.Tables.Add(dt)
            Return ds
        End Function

        Public Shared Function ExecuteScalar(ByVal cmd As System.Data.Common.DbCommand, ByVal providerName As String) As Object
            ErrorMessage = String.Empty
            Try
                Using con As System.Data.Common.DbConnection = OpenConnection(cmd, providerName)
                    Return cmd.ExecuteScalar()
                End Using
            Catch ex As Exception
                ErrorMessage = ex.Message
                Return Nothing
            End Try
        End Function

        Public Shared Function ExecuteNonQuery(ByVal cmd As System.Data.Common.DbCommand, ByVal providerName As String) As Integer
            ErrorMessage = String.Empty
            Try
                Using con As System.Data.Common.DbConnection = OpenConnection(cmd, providerName)
                    Return cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                ErrorMessage = ex.Message
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Sets the database passwords that PasswordTest tries, in this order.
        ''' </summary>
        Public Shared Sub SetPassword(ByVal password As String, ByVal defaultPassword As String)
            _passwords = New String() {password, defaultPassword}
            _validPassword = Nothing
        End Sub

        ''' <summary>
        ''' Runs the command with each password set by SetPassword in the OLE DB connection string
        ''' and keeps the first that opens the database; isPasswordValid then names it.
        ''' </summary>
        Public Shared Function PasswordTest(ByVal cmd As System.Data.Common.DbCommand, ByVal providerName As String) As DataTable
            Dim connectionString As String = Global.VATFiler.Common._oledbConnectionString
            Dim dt As New DataTable
            Try
                For Each password As String In _passwords
                    Global.VATFiler.Common._oledbConnectionString = Text.RegularExpressions.Regex.Replace(connectionString, "Database Password=[^;]*", "Database Password=" & password)
                    dt = GetTable(cmd, providerName)
                    If ErrorMessage = String.Empty Then
                        _validPassword = password
                        Exit For
                    End If
                Next
            Finally
                Global.VATFiler.Common._oledbConnectionString = connectionString
            End Try
            Return dt
        End Function

        Public Shared Function isPasswordValid(ByVal password As String) As Boolean
            Return password = _validPassword
        End Function

    End Class

End Namespace
