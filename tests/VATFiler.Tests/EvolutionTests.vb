''' <summary>
''' Adding, linking, VAT return import and EC Sales List import on the sample Pastel Evolution company (stubs/SqlServer/EvolutionSample.sql, whose
''' header gives the expected figures), read through the SQL Server and SMO stand-ins.
''' </summary>
Public Class EvolutionTests

    ''' <summary>
    ''' Logs in, makes the sample company on a server of its own in the config's stand-in folder and a VAT
    ''' company (linked to Pastel) through frmCompanyMaster, ID 1; returns the server name.
    ''' </summary>
    Private Shared Function Setup() As String
        TestData.LoginAsAdmin()
        Dim server As String = "EVO" & Guid.NewGuid().ToString("N")
        TestData.Sh("stubs/SqlServer/make-sample.sh", System.Configuration.ConfigurationManager.AppSettings("SqlServerStandInFolder") & " " & server)
        NewCompany("Evo VAT Ltd", True)
        Return server
    End Function

    ''' <summary>
    ''' Saves the Evolution company as frmEvolutionCompanyMaster's Test connection and Save do (their own
    ''' SqlConnection needs a real SQL Server): SMO's connection string, company name from Entities.
    ''' </summary>
    Private Shared Function SaveEvolutionCompany(server As String) As Integer
        Dim smo As New Microsoft.SqlServer.Management.Smo.Server
        smo.ConnectionContext.ServerInstance = server
        smo.ConnectionContext.LoginSecure = True
        smo.ConnectionContext.DatabaseName = "EvoSample"
        Common._sqlConnectionString = smo.ConnectionContext.ConnectionString
        Dim objEvo As New clsManageEvolutionCompany
        objEvo.InsertEvolutionComapny(objEvo.ReadCompanyName_FromEvolutionDB(), server, smo.ConnectionContext.ConnectionString, "EvoSample")
        Return NewestID("MstEvolutionCompany", "PK_EvolutionCompanyID")
    End Function

    ''' <summary>Links VAT company 1 to the Evolution company through frmLinkCompanyMaster's Evolution option.</summary>
    Private Shared Sub LinkByForm(evoID As Integer)
        Dim frm As New frmLinkCompanyMaster With {.IsNewLinking = True}
        frm.Show()
        frm.rbEvolution.Checked = True
        frm.lookupVAT.EditValue = 1L
        frm.lookupEvolution.EditValue = CLng(evoID)
        frm.btnLinkCompany.PerformClick()
    End Sub

    <Fact>
    Public Sub EvolutionCompanyIsListedSavedAndDeletedUnlessLinked()
        Using closer As New MessageBoxCloser(DialogResult.Yes)
            Dim server = Setup()
            Dim frm As New frmEvolutionCompanyMaster
            frm.Show()
            frm.cmb_Server.Text = "NoSuchServer"
            CallPrivate(frm, "Fill_Database_Combo")
            Assert.Equal(0, frm.cmb_DB.Properties.Items.Count)
            frm.cmb_Server.Text = server
            CallPrivate(frm, "Fill_Database_Combo")
            Assert.Equal(New Object() {"EvoSample"}, frm.cmb_DB.Properties.Items.Cast(Of Object).ToArray())
            Dim evoID = SaveEvolutionCompany(server)

            Dim manage = OpenScreen(Of frmManageEvolutionCompany)("Pastel Evolution Company")
            Assert.Equal("Evolution Sample Trading Ltd", manage.gvCompany.GetRowCellValue(0, "cCompanyName"))
            LinkByForm(evoID)
            manage.BarbtnDeleteCompany.PerformClick()
            Assert.Equal("Cannot delete record since it is in use.", closer.Last)
            Call New clsManageCompany().UnLinkCompany(1)
            manage.BarbtnDeleteCompany.PerformClick()
            Assert.Equal("Record deleted successfully.", closer.Last)
            Assert.Equal(0, manage.gvCompany.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub VATCompanyIsLinkedToTheEvolutionCompanyAndUnlinked()
        Using closer As New MessageBoxCloser(DialogResult.Yes)
            Dim evoID = SaveEvolutionCompany(Setup())
            LinkByForm(0)
            Assert.Equal("Select Pastel Evolution company.", closer.Last)
            LinkByForm(evoID)
            Assert.Equal("Linking successfully done.", closer.Last)
            LinkByForm(evoID)
            Assert.Equal("Linking already present.", closer.Last)
            Dim manage = OpenScreen(Of frmManageLinkCompany)("Link Company")
            Assert.Equal("Evolution Sample Trading Ltd NO", manage.gvLink.GetRowCellValue(0, "SageCompanyName") & " " & manage.gvLink.GetRowCellValue(0, "bIsPartnerCompany"))
            manage.barnbtnDeleteLink.PerformClick()
            Assert.Equal("Record deleted successfully.", closer.Last)
            Assert.Equal(0, TestData.Query("select * from TrnCompanyLinking").Rows.Count)
        End Using
    End Sub

    ''' <summary>A new return of schedule 1 with the boxes imported; VAT due on EC acquisitions entered as 0.</summary>
    Private Shared Function Import() As frmSubmiVAT
        Dim vat As New frmSubmiVAT With {.VATScheduleID = 1, .IsNew = True, .IsLinkedToSageCompany = True, .VATCompanyID = 1}
        vat.Show()
        vat.rdbImport.Checked = True
        vat.txtVATDueEC.Text = "0"
        Return vat
    End Function

    ''' <summary>Maps the six boxes in frmMapping to tax codes or GL account links and imports them.</summary>
    Private Shared Function MapAndImport(byTaxType As Boolean, ParamArray codes As Object()) As String
        Dim mapping As New frmMapping With {.CompanyID = 1}
        mapping.Show()
        If byTaxType Then mapping.rdbEvo_TaxTypes.Checked = True Else mapping.rdbEVO_GLAccounts.Checked = True
        mapping.lookupVATDue_Evolution.EditValue = codes(0)
        mapping.lookupReclaimed_Evolution.EditValue = codes(1)
        mapping.lookupNetSale_Evolution.EditValue = codes(2)
        mapping.lookupNetPurchase_Evolution.EditValue = codes(3)
        mapping.lookupNetEC_Evolution.EditValue = codes(4)
        mapping.lookupNetECAcq_Evolution.EditValue = codes(5)
        mapping.btnMapp.PerformClick()
        Dim vat = Import()
        Return String.Join(" ", vat.txtVATDueOutput.Text, vat.txtTOtalVatReclaimed.Text, vat.txtNetSalesOutPut.Text, vat.txtNetPurchaseInput.Text,
                           vat.txtNetECSupply.Text, vat.txtNetECAquisition.Text, vat.txtTotalVAT.Text, vat.txtNetVAT.Text)
    End Function

    <Fact>
    Public Sub VATReturnBoxesAreImportedByTaxRateOrGLAccountMapping()
        Using closer As New MessageBoxCloser
            LinkByForm(SaveEvolutionCompany(Setup()))
            ' The end date is moved to the month's end, so 20 and 31 March count.
            Call New clsManageVATSchedule().InsertUpdateVATSchedules(0, "Q1 2024", 1, #1/1/2024#, #3/15/2024#, #5/7/2024#, "")
            Assert.True(Import().rdbManaul.Checked)
            Assert.Equal("GL accounts are not mapped for selected company.", closer.Last)
            Assert.Equal("-1000 322 -5000 1610 -8751 2000 -1000 1322", MapAndImport(True, "S", "I", "S", "I", "E", "A"))
            Assert.Equal("Mapping sucessfully mapped.", closer.Last)
            ' Only Current Liability accounts are offered: 2200, 2201, 2300 (nothing posted) and 2100.
            Assert.Equal("-1000 322 0 -3632 0 0 -1000 1322", MapAndImport(False, 4, 5, 10, 3, 10, 10))
            Assert.Equal("Mapping sucessfully updated.", closer.Last)
        End Using
    End Sub

    <Fact>
    Public Sub ECSalesLinesAreImportedFromTheEvolutionCompany()
        Using closer As New MessageBoxCloser
            LinkByForm(SaveEvolutionCompany(Setup()))
            Call New clsManageECSchedule().InsertUpdateECSchedules(0, "Q1 2024", 1, #1/1/2024#, #3/31/2024#, #4/14/2024#, "")
            Dim frm As New frmECSalesList With {.ECScheduleID = 1, .IsNew = True, .IsLinkedToSageCompany = True, .VATCompanyID = 1}
            frm.Show()
            frm.rdbImport.Checked = True
            ' One line a transaction, pence dropped; GB and the receipt are left out, 31 March (the end date) is in.
            Assert.Equal({"C002 DE 123456789 5000", "C003 FR  3250", "C002 DE 123456789 -500", "C003 FR  1000"},
                         CType(frm.grdECSales.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r("CustomerCode"), r("CountryCode"), r("VatReg"), r("TotalSale"))))
            ' The VAT number cells are drawn, C003's with no number among them, with no message (hidden, so
            ' that a message box does not bring more drawing).
            frm.Hide()
            Dim grid = frm.grdECSales.Controls.OfType(Of DataGridView).First()
            Dim column = grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Tag Is frm.gcVatRegNo).Index
            Dim drawn = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(column).FormattedValue).ToList()
            Assert.Equal("Linking successfully done.", closer.Last)
        End Using
    End Sub

End Class
