''' <summary>
''' Runs the program's start-up checks against a fresh data folder from TestData.NewDataFolder,
''' which every test here calls first to reset the shared Common paths. The tests cover the licence
''' and registration checks on an empty host store, the agreement field written through clsLicence,
''' settings read from a substitute config file, a repeated database upgrade, and error reporting
''' from DataAccessLayer, which records a failing statement in ErrorMessage instead of throwing.
''' Shared Common fields changed for a test are put back before any assertion can fail.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub LicenceCheckRefusesWithoutTheHostsLicenceTerms()
        TestData.NewDataFolder()
        Using closer As New MessageBoxCloser
            ' True means the check refused, and the closer records the message box the check
            ' raised.
            Assert.True(Common.isInvalidLicence())
            Assert.StartsWith("Unable to find the file", closer.Last)
        End Using
    End Sub

    <Fact>
    Public Sub RegistrationIsRefusedOnTheEmptyLicenceStore()
        Dim root = TestData.NewDataFolder()
        Common.SetConnectionString("DB_PASSWORD_OLD")
        Dim registration As New clsRegistration(Common.connectionPath, Common._oledbProviderName, Path.Combine(root, "CM") & "\", Common.ProductNumber, Common.CMDBName)
        registration.GetRegistrationDetails()
        Assert.False(registration.IsRegistered)
        Assert.False(registration.IsActive)
        ' An empty store reads as neither registered nor active, yet expired.
        Assert.True(registration.IsExpired)
        Common.GetRegisteredModules()
        Assert.False(Common.isModulesRegister())
    End Sub

    <Fact>
    Public Sub LicenceAddsAndSetsTheAgreementField()
        Dim root = TestData.NewDataFolder()
        Dim cm As String = Path.Combine(root, "CM") & "\"
        Common.SetConnectionString("DB_PASSWORD_OLD")
        Dim licence As New clsLicence(Common.connectionPath, Common._oledbProviderName, cm, Common.ProductNumber, Common.CMDBName)
        Dim cmd = DataAccessLayer.GetCommand(Common._oledbProviderName)
        ' SYSTEM_INFO is rebuilt with a single Company column, so the agreement column starts out
        ' missing.
        cmd.CommandText = "DROP TABLE SYSTEM_INFO; CREATE TABLE SYSTEM_INFO (Company TEXT); INSERT INTO SYSTEM_INFO VALUES ('CM+')"
        DataAccessLayer.ExecuteNonQuery(cmd, Common._oledbProviderName)
        Assert.Equal("", DataAccessLayer.ErrorMessage)
        licence.AddDBField("vf_agreement", "SYSTEM_INFO", 1)
        licence.SetAgreementValue(True)
        ' The value is toggled both ways, so a constant result would fail.
        Assert.True(licence.GetAgreementValue())
        licence.SetAgreementValue(False)
        Assert.False(licence.GetAgreementValue())
    End Sub

    <Fact>
    Public Sub DefaultSettingsComeFromTheConfig()
        Dim root = TestData.NewDataFolder()
        Dim data As String = Path.Combine(root, "Other data")
        File.WriteAllText(Path.Combine(root, "VATFiler.exe.config"),
            "<configuration><appSettings><add key=""_dataSource"" value=""" & data & """ /><add key=""_XMLPath"" value=""" & Path.Combine(root, "Other XML") & """ />" &
            "<add key=""_IsLive"" value=""0"" /><add key=""_DebugMode"" value=""1"" /><add key=""_TestHMRCSubmitURL"" value=""http://127.0.0.1:1/submission"" /></appSettings></configuration>")
        TestData.UseConfig(Path.Combine(root, "VATFiler.exe.config"))
        Try
            Call New Common().CheckDefaultSettings()
        Finally
            ' The Finally puts back the usual config name, so later tests read the normal file
            ' even if the call throws.
            Common._applicationConfigFile = "VATFiler.exe.config"
        End Try
        Dim debugMode As Boolean = Common._DebugMode
        ' Debug mode is cleared before the assertions run, so a failing one cannot leave it on for
        ' other tests.
        Common._DebugMode = False
        Assert.Equal(data, Common._dataSource)
        Assert.True(Directory.Exists(Path.Combine(root, "Other XML")))
        Assert.True(debugMode)
        Assert.Equal("http://127.0.0.1:1/submission", Common._HMRCSubmitPath)
        ' The poll address is absent from the config; with _IsLive set to 0, it comes out as the
        ' HMRC test address.
        Assert.Equal("https://test-transaction-engine.tax.service.gov.uk/poll", Common._HMRCCheckPath)
    End Sub

    <Fact>
    Public Sub UpdateDatabaseAddsItsTwoColumnsOnce()
        TestData.NewDataFolder()
        Common.UpdateDatabase()
        ' The second run must not add the columns again; each count below is one.
        Common.UpdateDatabase()
        Assert.Equal(1, TestData.Query("PRAGMA table_info(MstSetting)").Select("name = 'iUserID'").Length)
        Assert.Equal(1, TestData.Query("PRAGMA table_info(TrnECSales)").Select("name = 'bIsValidEntry'").Length)
        Assert.Equal(1L, TestData.Query("select iUserID from MstSetting").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub BadStatementIsReportedThroughErrorMessage()
        TestData.NewDataFolder()
        Dim cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
        cmd.CommandText = "select * from NoSuchTable"
        DataAccessLayer.GetTable(cmd, Common._sqliteProviderName)
        Assert.Contains("no such table", DataAccessLayer.ErrorMessage)
        ' Query asserts ErrorMessage is empty, so a following good statement clears the earlier
        ' error.
        TestData.Query("select * from MstSetting")
    End Sub
End Class
