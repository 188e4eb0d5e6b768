''' <summary>
''' Adding, linking, VAT return import and EC Sales List import on the sample Pastel Partner company (stubs/Pervasive/make-sample-company.sh;
''' expected figures in stubs/Pervasive/sample/README.md).
''' </summary>
Public Class PartnerTests
    ''' <summary>Makes the sample company in the test's folder, where the stand-in also keeps its list of databases.</summary>
    Private Shared Function SampleCompany() As String
        ' Child processes started by TestData.Sh inherit this process's environment, so the
        ' variable has to be set before the script runs for the script to see it.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TestData.Root)
        Dim folder As String = Path.Combine(TestData.Root, "Partner")
        ' Sh waits for the script to exit, so the company folder is complete before its path is
        ' returned.
        TestData.Sh("stubs/Pervasive/make-sample-company.sh", folder)
        Return folder
    End Function

    ''' <summary>The sample company added through clsManagePartnerCompany, as frmPartnerCompanyMaster adds it.</summary>
    Private Shared Function PartnerCompany() As Integer
        Dim folder As String = SampleCompany()
        Dim partner As New clsManagePartnerCompany
        ' SavePartnerCompany below is handed the Common._pervasive fields as they stand after this
        ' call, so connecting has to come first.
        partner.ConnectPartnerCompany(folder)
        partner.SavePartnerCompany(True, folder, Common._pervasiveCompanyName, Common._pervasiveDataPath, 1, Common._pervasiveConnectionString)
        ' Every test starts from a fresh database, so the highest key is the row just saved.
        Return NewestID("MstPartnerCompany", "PK_PartnerCompanyID")
    End Function

    ''' <summary>Logs in and links a new VAT company to the sample company; returns the VAT company's ID.</summary>
    Private Shared Function LinkedCompany() As Integer
        ' LoginAsAdmin resets TestData.Root through NewDataFolder, so it must run before
        ' PartnerCompany, whose SampleCompany builds the folder under the current Root.
        TestData.LoginAsAdmin()
        Dim vat As Integer = NewCompany("Acme Ltd", True)
        Call New clsManageCompany().LinkCompany(vat, PartnerCompany(), 1)
        Return vat
    End Function

    <Fact>
    Public Sub PartnerCompanyIsAddedFromItsFolderOnce()
        ' With no answer given, every message box is closed and its text is recorded; Last is the
        ' most recent one.
        Using closer As New MessageBoxCloser
            TestData.LoginAsAdmin()
            Dim folder As String = SampleCompany()
            Dim frm As New frmPartnerCompanyMaster
            frm.Show()
            ' The root holds the sample company only in its Partner subfolder, so the root itself
            ' is refused and Save stays disabled.
            frm.txtCompanyPath.Text = TestData.Root
            frm.btnTestConnection.PerformClick()
            Assert.Equal("Please select valid pastel partner company path.", closer.Last)
            Assert.False(frm.btnSave.Enabled)
            frm.txtCompanyPath.Text = folder
            frm.btnTestConnection.PerformClick()
            Assert.Equal("Connection successful.", closer.Last)
            Assert.Equal("Sample Trading Ltd", frm.txtCompanyName.Text)
            frm.btnSave.PerformClick()
            Assert.Equal("Company sucessfully saved.", closer.Last)
            Dim row As DataRow = TestData.Query("select * from MstPartnerCompany").Rows(0)
            Assert.Equal(folder, row("cPartnerCompanyPath"))
            Assert.Equal("Sample Trading Ltd", row("cPartnerCompanyName"))
            ' The connection string is read back from the saved row, which shows the stored value
            ' can reach the sample's first-quarter periods.
            Assert.Equal("101,102,103", New clsPartner().GetPeriod(row("cConnectionString"), "2024-01-01", "2024-03-31"))

            ' A second form saving the same folder is refused as a duplicate, and the row count
            ' stays at one.
            frm = New frmPartnerCompanyMaster
            frm.Show()
            frm.txtCompanyPath.Text = folder
            frm.btnTestConnection.PerformClick()
            frm.btnSave.PerformClick()
            Assert.Equal("Company already present.", closer.Last)
            Assert.Equal(1, TestData.Query("select * from MstPartnerCompany").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LinkedPartnerCompanyIsDeletedOnlyAfterUnlinking()
        ' Answering Yes lets each confirmation prompt go ahead, so the deletes are actually
        ' attempted.
        Using closer As New MessageBoxCloser(DialogResult.Yes)
            TestData.LoginAsAdmin()
            Dim vat As Integer = NewCompany("Acme Ltd", True)
            Dim partner As Integer = PartnerCompany()
            ' The same pair is linked twice: the first link saves and the second is refused, which
            ' leaves one partner link row.
            For Each expected In {"Linking successfully done.", "Linking already present."}
                Dim link As New frmLinkCompanyMaster With {.IsNewLinking = True}
                link.Show()
                ' The lookups take Long keys, and NewestID returns Integer, hence CLng; the Text
                ' check confirms each key resolves to the company's name.
                link.lookupVAT.EditValue = CLng(vat)
                link.lookupPartner.EditValue = CLng(partner)
                Assert.Equal({"Acme Ltd", "Sample Trading Ltd"}, {link.lookupVAT.Text, link.lookupPartner.Text})
                link.btnLinkCompany.PerformClick()
                Assert.Equal(expected, closer.Last)
            Next
            Assert.Equal(1, TestData.Query("select * from TrnCompanyLinking where bIsPartnerCompany = 1").Rows.Count)

            ' The partner company is still linked, so its delete is refused.
            OpenScreen(Of frmManagePartnerCompany)("Pastel Partner Company").btnDeleteCompany.PerformClick()
            Assert.Equal("Cannot delete record since it is in use.", closer.Last)

            ' Edited, the link takes another VAT company with the same Partner company, then an
            ' Evolution company, which it shows when opened again.
            Dim other As Integer = NewCompany("Bolt Ltd", True)
            Call New clsManageEvolutionCompany().InsertEvolutionComapny("Evolution Ltd", "server", "", "db")
            Dim evolution As Integer = NewestID("MstEvolutionCompany", "PK_EvolutionCompanyID")
            Dim links = OpenScreen(Of frmManageLinkCompany)("Link Company")
            ' The action is queued before the click because the edit form opens modally and
            ' PerformClick does not return until the closer's timer has run the action and clicked
            ' btnExit.
            closer.OnShown(Of frmLinkCompanyMaster)(Sub(edit)
                                                        edit.lookupVAT.EditValue = CLng(other)
                                                        edit.btnLinkCompany.PerformClick()
                                                    End Sub, "btnExit")
            ' The first edit only swaps the VAT company, keeping the same partner company.
            links.barbtnEditLink.PerformClick()
            ' The second edit switches the link from the partner company to the new Evolution
            ' company.
            closer.OnShown(Of frmLinkCompanyMaster)(Sub(edit)
                                                        edit.rbEvolution.Checked = True
                                                        edit.lookupEvolution.EditValue = CLng(evolution)
                                                        edit.btnLinkCompany.PerformClick()
                                                    End Sub, "btnExit")
            links.barbtnEditLink.PerformClick()
            Dim shown As Object() = Nothing
            ' The third edit only reads what the form shows, so it saves nothing and adds no
            ' message.
            closer.OnShown(Of frmLinkCompanyMaster)(Sub(edit) shown = {edit.rbEvolution.Checked, edit.lookupEvolution.EditValue, edit.lookupPartner.EditValue}, "btnExit")
            links.barbtnEditLink.PerformClick()
            ' Since the third opening saves nothing, the last two messages come from the two
            ' edits.
            Assert.Equal({"Linking successfully updated.", "Linking successfully updated."}, closer.Messages.Skip(closer.Messages.Count - 2))
            ' After switching to Evolution, the partner lookup comes back empty and the Evolution
            ' lookup holds the new company's key.
            Assert.Equal({True, CLng(evolution), Nothing}, shown)
            ' SQLite's || joins the three columns, so a single string checks the VAT company, the
            ' Evolution key and a zero partner flag; Single also proves the edits replaced the row
            ' rather than adding one.
            Assert.Equal(other & "|" & evolution & "|0", Rows("select FK_CompanyID || '|' || FK_SageCompany || '|' || bIsPartnerCompany from TrnCompanyLinking").Single()(0))
            links.barnbtnDeleteLink.PerformClick()
            Assert.Equal("Record deleted successfully.", closer.Last)
            ' With the link gone, the same delete now succeeds.
            OpenScreen(Of frmManagePartnerCompany)("Pastel Partner Company").btnDeleteCompany.PerformClick()
            Assert.Equal("Record deleted successfully.", closer.Last)
        End Using
        ' This runs after Dispose, which rethrows any failure from an OnShown action and asserts
        ' that none were left unused.
        Assert.Equal(0, TestData.Query("select * from MstPartnerCompany").Rows.Count + TestData.Query("select * from TrnCompanyLinking").Rows.Count)
    End Sub

    <Fact>
    Public Sub VATReturnIsImportedByTheTaxBoxMapping()
        Using closer As New MessageBoxCloser
            Dim vat As Integer = LinkedCompany()
            Call New clsManageVATSchedule().InsertUpdateVATSchedules(0, "Q1 2024", vat, #1/1/2024#, #3/31/2024#, #5/7/2024#, "")
            Dim list = OpenScreen(Of frmManageSubmitVATReturn)("Add/Edit VAT Return")
            list.btnShowAll.PerformClick()
            ' The first Mapp click has the net-sales lookup unset and is refused; setting it makes
            ' the second click save, giving the two messages checked below.
            closer.OnShown(Of frmMapping)(Sub(map)
                                              map.lookupVATDue_Partner.EditValue = "1"
                                              map.lookupReclaimed_Partner.EditValue = "4"
                                              map.lookupNetPurchase_Partner.EditValue = "7"
                                              map.lookupNetEC_Partner.EditValue = "8"
                                              map.lookupNetECAcq_Partner.EditValue = "9"
                                              map.btnMapp.PerformClick()
                                              map.lookupNetSale_Partner.EditValue = "6"
                                              map.btnMapp.PerformClick()
                                          End Sub)
            list.btnMapping.PerformClick()
            Assert.Equal({"Please select all fields.", "Mapping sucessfully mapped."}, closer.Messages.Skip(closer.Messages.Count - 2))

            Dim shown As String() = Nothing
            closer.OnShown(Of frmSubmiVAT)(Sub(frm)
                                               frm.rdbImport.Checked = True
                                               ' EC VAT due is set to zero, so the total VAT equals
                                               ' the output VAT due.
                                               frm.txtVATDueEC.Text = "0"
                                               shown = {frm.txtVATDueOutput, frm.txtTotalVAT, frm.txtTOtalVatReclaimed, frm.txtNetVAT, frm.txtNetSalesOutPut, frm.txtNetPurchaseInput,
                                                        frm.txtNetECSupply, frm.txtNetECAquisition, frm.lookupNetSale_Partner}.Select(Function(t) t.Text).ToArray()
                                               frm.Close()
                                           End Sub)
            list.btnSubmit.PerformClick()
            ' Net VAT is the total less the amount reclaimed: 670.08 − 400.77 = 269.31, and the
            ' total is 670.08 + 0. The last value shows the lookup displaying its description.
            Assert.Equal({"670.08", "670.08", "400.77", "269.31", "12700", "4354", "8900", "2000", "Total sales excluding VAT"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub ECSalesLinesAreImportedFromThePartnerCompany()
        Using closer As New MessageBoxCloser
            Dim vat As Integer = LinkedCompany()
            Call New clsManageECSchedule().InsertUpdateECSchedules(0, "Q1 2024", vat, #1/1/2024#, #3/31/2024#, #4/21/2024#, "")
            Dim list = OpenScreen(Of frmManageECSalesList)("Add EC Sales Details")
            list.btnShowAll.PerformClick()
            Dim lines As String() = Nothing
            closer.OnShown(Of frmECSalesList)(Sub(frm)
                                                  ' Manual entry's blank line, chosen first, does not stop the import.
                                                  frm.rdbEnterManually.Checked = True
                                                  frm.rdbImport.Checked = True
                                                  ' Each grid row is joined into one pipe-separated
                                                  ' string of its cells and the rows are sorted, so
                                                  ' the check does not depend on the order of the
                                                  ' import.
                                                  lines = Enumerable.Range(0, frm.gvECSalesList.RowCount).Select(Function(i) String.Join("|", {"CustomerDesc", "CustomerCode", "CountryCode", "VatReg", "TotalSale", "iIndicator", "bIsValidEntry"}.Select(Function(c) frm.gvECSalesList.GetRowCellValue(i, c)))).OrderBy(Function(l) l).ToArray()
                                                  ' Back from manual entry, where a customer was cleared, the import drops both blank lines.
                                                  frm.rdbEnterManually.Checked = True
                                                  EcSalesTests.Enter(frm, 0, frm.gcCust, "")
                                                  frm.rdbImport.Checked = True
                                                  ' After the cleared customer and the switch back,
                                                  ' three rows remain.
                                                  Assert.Equal(3, frm.gvECSalesList.RowCount)
                                                  frm.Close()
                                              End Sub)
            list.barbtnAddECSales.PerformClick()
            ' Each imported line carries zero for both iIndicator and bIsValidEntry.
            Assert.Equal({"Ateliers du Lac SARL|FR001|FR|40303265045|2500|0|0", "Bridgewater Supplies Limited|IE001|IE|6388047V|900|0|0",
                          "Nordwind Maschinenbau GmbH|DE001|DE|811907980|4000|0|0", "Van Dalen Textiel B.V.|NL001|NL|004495445B01|1500|0|0"}, lines)
            ' The save is the only message, so none of the radio switches raised a message box.
            Assert.Equal({"Record saved successfully."}, closer.Messages)
        End Using
    End Sub
End Class
