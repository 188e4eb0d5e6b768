''' <summary>
''' Jobs 9, 12, 16 and 19 on the sample Pastel Partner company (stubs/Pervasive/make-sample-company.sh;
''' expected figures in stubs/Pervasive/sample/README.md).
''' </summary>
Public Class PartnerTests
    ''' <summary>Makes the sample company in the test's folder, where the stand-in also keeps its list of databases.</summary>
    Private Shared Function SampleCompany() As String
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TestData.Root)
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "stubs/Pervasive/make-sample-company.sh"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Dim folder As String = Path.Combine(TestData.Root, "Partner")
        Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("sh", "stubs/Pervasive/make-sample-company.sh " & folder) With {.WorkingDirectory = dir, .UseShellExecute = False}).WaitForExit()
        Return folder
    End Function

    Private Shared Function NewestID(table As String, key As String) As Integer
        Return CInt(TestData.Query("select max(" & key & ") from " & table).Rows(0)(0))
    End Function

    ''' <summary>A VAT company made through frmCompanyMaster, marked to link to a Pastel company.</summary>
    Private Shared Function VATCompany() As Integer
        Dim frm As New frmCompanyMaster
        frm.Show()
        frm.txtCompanyName.Text = "Acme Ltd"
        frm.txtVatRegNo.Text = "123456789"
        frm.txtHRMCUserName.Text = "acme"
        frm.txtHRMCPassword.Text = "secret"
        frm.chkLinkingToSage.Checked = True
        frm.btnSave.PerformClick()
        Return NewestID("MstCompany", "PK_CompanyID")
    End Function

    ''' <summary>The sample company added through clsManagePartnerCompany, as frmPartnerCompanyMaster adds it.</summary>
    Private Shared Function PartnerCompany() As Integer
        Dim folder As String = SampleCompany()
        Dim partner As New clsManagePartnerCompany
        partner.ConnectPartnerCompany(folder)
        partner.SavePartnerCompany(True, folder, Common._pervasiveCompanyName, Common._pervasiveDataPath, 1, Common._pervasiveConnectionString)
        Return NewestID("MstPartnerCompany", "PK_PartnerCompanyID")
    End Function

    ''' <summary>Logs in and links a new VAT company to the sample company; returns the VAT company's ID.</summary>
    Private Shared Function LinkedCompany(closer As MessageBoxCloser) As Integer
        TestData.LoginAsAdmin(closer)
        Dim vat As Integer = VATCompany()
        Call New clsManageCompany().LinkCompany(vat, PartnerCompany(), 1)
        Return vat
    End Function

    ''' <summary>Runs the action answering Yes to its questions and closing its other message boxes; returns their texts.</summary>
    Private Shared Function AnswerYes(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                     texts.Add(CStr(Reflect.GetPrivate(box, "msgbox_text")))
                                     Dim yes = box.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Yes")
                                     If yes IsNot Nothing Then yes.PerformClick() Else box.Close()
                                 Next
                             End Sub
        tmr.Start()
        action()
        tmr.Stop()
        Return texts
    End Function

    ''' <summary>Runs the action on the dialog of type T once the code under test shows it.</summary>
    Private Shared Sub OnDialog(Of T As Form)(action As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim dialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                 If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                 tmr.Stop()
                                 action(dialog)
                             End Sub
        tmr.Start()
    End Sub

    <Fact>
    Public Sub PartnerCompanyIsAddedFromItsFolderOnce()
        Using closer As New MessageBoxCloser
            TestData.LoginAsAdmin(closer)
            Dim folder As String = SampleCompany()
            Dim frm As New frmPartnerCompanyMaster
            frm.Show()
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
            Assert.Equal("101,102,103", New clsPartner().GetPeriod(row("cConnectionString"), "2024-01-01", "2024-03-31"))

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
        Dim main As frmMainOnlineVAT
        Using closer As New MessageBoxCloser
            main = TestData.LoginAsAdmin(closer)
            Dim vat As Integer = VATCompany()
            Dim partner As Integer = PartnerCompany()
            For Each expected In {"Linking successfully done.", "Linking already present."}
                Dim link As New frmLinkCompanyMaster With {.IsNewLinking = True}
                link.Show()
                link.lookupVAT.EditValue = CLng(vat)
                link.lookupPartner.EditValue = CLng(partner)
                Assert.Equal({"Acme Ltd", "Sample Trading Ltd"}, {link.lookupVAT.Text, link.lookupPartner.Text})
                link.btnLinkCompany.PerformClick()
                Assert.Equal(expected, closer.Last)
            Next
        End Using
        Assert.Equal(1, TestData.Query("select * from TrnCompanyLinking where bIsPartnerCompany = 1").Rows.Count)

        Reflect.CallPrivate(main, "OpenLink", "Pastel Partner Company")
        Assert.Equal("Cannot delete record since it is in use.", AnswerYes(Sub() OnlineVATReturn.BIZ.UIHelper.ManagePartnerCompany.btnDeleteCompany.PerformClick()).Last)
        Reflect.CallPrivate(main, "OpenLink", "Link Company")
        Assert.Equal("Record deleted successfully.", AnswerYes(Sub() OnlineVATReturn.BIZ.UIHelper.ManageLinkCompany.barnbtnDeleteLink.PerformClick()).Last)
        Reflect.CallPrivate(main, "OpenLink", "Pastel Partner Company")
        Assert.Equal("Record deleted successfully.", AnswerYes(Sub() OnlineVATReturn.BIZ.UIHelper.ManagePartnerCompany.btnDeleteCompany.PerformClick()).Last)
        Assert.Equal(0, TestData.Query("select * from MstPartnerCompany").Rows.Count + TestData.Query("select * from TrnCompanyLinking").Rows.Count)
    End Sub

    <Fact>
    Public Sub VATReturnIsImportedByTheTaxBoxMapping()
        Using closer As New MessageBoxCloser
            Dim vat As Integer = LinkedCompany(closer)
            Call New clsManageVATSchedule().InsertUpdateVATSchedules(0, "Q1 2024", vat, #1/1/2024#, #3/31/2024#, #5/7/2024#, "")
            Reflect.CallPrivate(OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT, "OpenLink", "Add/Edit VAT Return")
            Dim list As frmManageSubmitVATReturn = OnlineVATReturn.BIZ.UIHelper.ManageSubmitVATReturn
            list.btnShowAll.PerformClick()
            OnDialog(Of frmMapping)(Sub(map)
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
            OnDialog(Of frmSubmiVAT)(Sub(frm)
                                         frm.rdbImport.Checked = True
                                         frm.txtVATDueEC.Text = "0"
                                         shown = {frm.txtVATDueOutput, frm.txtTotalVAT, frm.txtTOtalVatReclaimed, frm.txtNetVAT, frm.txtNetSalesOutPut, frm.txtNetPurchaseInput,
                                                  frm.txtNetECSupply, frm.txtNetECAquisition, frm.lookupNetSale_Partner}.Select(Function(t) t.Text).ToArray()
                                         frm.Close()
                                     End Sub)
            list.btnSubmit.PerformClick()
            Assert.Equal({"670.08", "670.08", "400.77", "269.31", "12700", "4354", "8900", "2000", "Total sales excluding VAT"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub ECSalesLinesAreImportedFromThePartnerCompany()
        Using closer As New MessageBoxCloser
            Dim vat As Integer = LinkedCompany(closer)
            Call New clsManageECSchedule().InsertUpdateECSchedules(0, "Q1 2024", vat, #1/1/2024#, #3/31/2024#, #4/21/2024#, "")
            Reflect.CallPrivate(OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT, "OpenLink", "Add EC Sales Details")
            Dim list As frmManageECSalesList = OnlineVATReturn.BIZ.UIHelper.ManageECSalesSchedule
            list.btnShowAll.PerformClick()
            Dim lines As String() = Nothing
            OnDialog(Of frmECSalesList)(Sub(frm)
                                            frm.rdbImport.Checked = True
                                            lines = Enumerable.Range(0, frm.gvECSalesList.RowCount).Select(Function(i) String.Join("|", {"CustomerDesc", "CustomerCode", "CountryCode", "VatReg", "TotalSale", "iIndicator", "bIsValidEntry"}.Select(Function(c) frm.gvECSalesList.GetRowCellValue(i, c)))).OrderBy(Function(l) l).ToArray()
                                            frm.Close()
                                        End Sub)
            list.barbtnAddECSales.PerformClick()
            Assert.Equal({"Ateliers du Lac SARL|FR001|FR|40303265045|2500|0|0", "Bridgewater Supplies Limited|IE001|IE|6388047V|900|0|0",
                          "Nordwind Maschinenbau GmbH|DE001|DE|811907980|4000|0|0", "Van Dalen Textiel B.V.|NL001|NL|004495445B01|1500|0|0"}, lines)
        End Using
    End Sub
End Class
