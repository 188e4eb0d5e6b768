''' <summary>
''' Starts the tax gateway stand-in (stubs/HMRCGateway, built beside the tests) on a free port of
''' 127.0.0.1 for the test class, points the program's gateway addresses at it, and stops it at the end.
''' </summary>
Public Class GatewayFixture
    Implements IDisposable
    Private ReadOnly gateway As Process

    Public Sub New()
        Dim port As Integer
        gateway = TestData.StandIn("HMRCGateway", port)
        ' As Common.CheckDefaultSettings sets them from _TestHMRCSubmitURL / _TestHMRCCheckURL.
        Common._HMRCSubmitPath = "http://127.0.0.1:" & port & "/submission"
        Common._HMRCCheckPath = "http://127.0.0.1:" & port & "/poll"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gateway.Kill()
        ' Waiting after Kill means the process has really ended before Dispose returns.
        gateway.WaitForExit()
    End Sub
End Class

Public Class GatewayTests
    Implements IClassFixture(Of GatewayFixture)

    ''' <summary>
    ''' Adds (id 0, after logging in as admin) or edits the VAT company "Acme Ltd" through
    ''' frmCompanyMaster with the gateway logins given; returns its ID.
    ''' </summary>
    Private Shared Function SaveCompany(id As Integer, password As String, Optional ecPassword As String = "") As Integer
        ' The closer answers the save confirmation, so the save runs without a person and its text
        ' can be checked at the end of the block.
        Using closer As New MessageBoxCloser
            ' Only the first save logs in; an edit reuses the session that is already open.
            If id = 0 Then TestData.LoginAsAdmin()
            Dim frm As New frmCompanyMaster With {.CompanyID = id}
            frm.Show()
            frm.txtCompanyName.Text = "Acme Ltd"
            frm.txtVatRegNo.Text = "999900001"
            frm.txtHRMCUserName.Text = "VATFILER1"
            frm.txtHRMCPassword.Text = password
            ' The EC Sales logins are filled only when ecPassword is given, so the default leaves
            ' them blank. EcSalesListIsRefusedWithoutLoginOrVatNumber relies on that to get its
            ' refusal.
            If ecPassword <> "" Then
                frm.txtEcUserName.Text = "ECSL1"
                frm.txtEcPassword.Text = ecPassword
                frm.txtSubmitterName.Text = "Ann Smith"
                frm.txtEcPostCode.Text = "AB1 2CD"
            End If
            frm.btnSave.PerformClick()
            Assert.Equal("Record saved successfully.", closer.Last)
        End Using
        ' The newest company row is the one just added. On an edit it is still the same company,
        ' because each test adds only one.
        Return NewestID("MstCompany", "PK_CompanyID")
    End Function

    ''' <summary>A VAT schedule for Q1 2024 with a return saved through clsSubmitVatReturn.</summary>
    Private Shared Sub NewVatReturn(company As Integer)
        Call New clsManageVATSchedule().InsertUpdateVATSchedules(0, "Q1 2024", company, #1/1/2024#, #3/31/2024#, #5/7/2024#, "")
        ' The return is tied to the schedule made on the line above. Its 600 figure is what the
        ' gateway tests later read back as Total VAT and NetVAT.
        Call New clsSubmitVatReturn().InsertVATReturn(NewestID("MstVatSchedule", "PK_VatSheduleID"), True, 1000D, 0D, 1000D, 400D, 600D, 5000D, 2000D, 0D, 0D, 0D)
    End Sub

    ''' <summary>An EC schedule for March 2024 with two lines entered by hand.</summary>
    Private Shared Sub NewEcSchedule(company As Integer, firstVatNo As String)
        Call New clsManageECSchedule().InsertUpdateECSchedules(0, "Mar 2024", company, #3/1/2024#, #3/31/2024#, #4/30/2024#, "")
        Dim lines As New DataTable
        ' The columns are created untyped and by name, and the Rows.Add calls below fill them in
        ' this order.
        For Each c In {"CustomerDesc", "CountryCode", "VatReg", "TotalSale", "iIndicator", "bIsValidEntry"}
            lines.Columns.Add(c)
        Next
        ' When firstVatNo is blank, this line is the one the submit screen refuses with "Please
        ' enter VAT Registration Number for : Bonjour SA."
        lines.Rows.Add("Bonjour SA", "FR", firstVatNo, 1500, 0, 0)
        ' The two totals, 1500 + 2500, make the 4000 that later appears as Total Tax and
        ' iTotalTax.
        lines.Rows.Add("Hallo GmbH", "DE", "123456789", 2500, 3, 0)
        Call New clsManageECSalesList().InsertECSales(NewestID("MstECSchedule", "PK_ECSheduleID"), lines, True)
    End Sub

    <Fact>
    Public Sub SubmitXmlCarriesTheIRmarkOfItsBody()
        ' A new data folder keeps the files this test writes apart from those of other tests.
        TestData.NewDataFolder()
        Dim fields As New Dictionary(Of String, String) From {{"HMRCUserName", "VATFILER1"}, {"HMRCPassword", "testing1"}, {"VATRegNo", "999900001"}, {"PeriodID", "2024-03"}, {"Sender", "admin"}}
        Dim amounts As New Dictionary(Of String, Double)
        ' Every box gets 1234.5, so any box can show the two-decimal formatting that the NetVAT
        ' check expects ("1234.50").
        For Each k In {"VATDueOnOutputs", "VATDueOnECAcquisitions", "TotalVAT", "VATReclaimedOnInputs", "NetVAT", "NetSalesAndOutputs", "NetPurchasesAndInputs", "NetECSupplies", "NetECAcquisitions", "AASBalancingPayment"}
            amounts.Add(k, 1234.5)
        Next
        ' PreserveWhitespace keeps the whitespace that was written, so the hash below covers the
        ' same text the gateway would receive.
        Dim doc As New Xml.XmlDocument With {.PreserveWhitespace = True}
        ' XmlDocument.Load takes a path or URI, so the returned value is used as the location of
        ' the written submission file.
        doc.Load(CStr(New clsHMRC().GenerateSubmitXML(fields, amounts, "Acme Ltd-Q1 2024")))
        ' The published rule: the Body with its inherited namespace and without the IRmark element,
        ' canonicalised (C14N), SHA-1, Base64. The C14N transform (System.Security, which the test
        ' project does not reference) is created by name.
        Dim body As Xml.XmlElement = doc.GetElementsByTagName("Body")(0)
        ' The mark is removed before hashing, because the hash can't cover the element that holds
        ' it.
        Dim mark As Xml.XmlNode = body.GetElementsByTagName("vat:IRmark")(0)
        mark.ParentNode.RemoveChild(mark)
        Dim part As New Xml.XmlDocument With {.PreserveWhitespace = True}
        part.LoadXml(body.OuterXml)
        ' Because the instance is typed Object, LoadInput and GetOutput are bound late, at run
        ' time.
        Dim c14n As Object = Activator.CreateInstance(Type.GetType("System.Security.Cryptography.Xml.XmlDsigC14NTransform, System.Security, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"))
        c14n.LoadInput(part)
        Using sha = Security.Cryptography.SHA1.Create(), canonical As Stream = c14n.GetOutput(GetType(Stream))
            ' The Base64 SHA-1 of the canonical Body has to equal the IRmark that the program
            ' wrote.
            Assert.Equal(Convert.ToBase64String(sha.ComputeHash(canonical)), mark.InnerText)
        End Using
        Assert.Equal("1234.50", doc.GetElementsByTagName("vat:NetVAT")(0).InnerText)
    End Sub

    <Fact>
    Public Sub VatReturnIsSubmittedPolledStoredAndReported()
        NewVatReturn(SaveCompany(0, "testing1"))
        Dim frm = OpenScreen(Of frmFileVATReturnsWithHMRCGateway)("Submit VAT to HMRC Gateway")
        Dim history As DataTable = Nothing
        Using answerer As New MessageBoxCloser(DialogResult.Yes)
            frm.btnShowAll.PerformClick()
            frm.btnProcess.PerformClick()
            Assert.Equal("Do you want to submit VAT details for selected record ?", answerer.Messages(0))
            ' "Total VAT : 600.00" comes from the figure that NewVatReturn stored.
            Assert.StartsWith("Success: VAT Accepted by HMRC gateway." & vbCrLf & "Total VAT : 600.00" & vbCrLf & "VAT return for period 2024-03 received on ", answerer.Messages(1))
            Assert.Equal({"Do you want to print report?", "Form xtraRptVatSubmission"}, answerer.Messages.Skip(2))
            ' Period 2024-03 is shown on the report as month-year, "3-24".
            Assert.Equal("3-24", answerer.Seen.Select(Function(f) f.Tag).OfType(Of xtraRptVatSubmission).Single().lblPeriod.Text)
            ' Once the return is processed it no longer appears among the returns listed for
            ' submission.
            Assert.Equal(0, frm.gvVAT.RowCount)
            frm.btnActionHistory.PerformClick()
            history = answerer.Seen.OfType(Of frmActionHistory).Single().grdActionHistory.DataSource
            Dim report = OpenScreen(Of rptSubmitedVat)("VAT Returns Submission Report")
            report.gvVAT.FocusedRowHandle = 0
            report.barBtnViewReport.PerformClick()
            ' No message is added after the report is viewed, apart from the report form being
            ' shown.
            Assert.Equal(6, answerer.Messages.Count)
            Assert.Equal("Form xtraRptVatSubmission", answerer.Messages.Last)
        End Using
        ' Single also proves that exactly one submission row was stored for the return.
        Dim submitted = Rows("select s.*, r.bIsProcessed from TrnVATSubmitted s join TrnVatReturns r on r.PK_VatReturnID = s.FK_VatReturnID").Single()
        Assert.Equal({"response", "1", "600"}, {submitted("cStatus"), submitted("bIsProcessed").ToString, submitted("fVATTax").ToString})
        Assert.Matches("^[0-9A-F]{32}$", submitted("cCorrelationID"))
        ' The stored request is byte-for-byte the file written to the XML folder.
        Assert.Equal(File.ReadAllBytes(Directory.GetFiles(Common._XMLPath, "Submit_Acme Ltd-Q1 2024_*").Single()), submitted("cSubmitXML"))
        Assert.Contains("<NetVAT>600.00</NetVAT>", Text.Encoding.UTF8.GetString(submitted("cVatXML")))
        ' After the response, a delete request with the same correlation ID is sent, so the
        ' gateway drops the finished submission.
        Assert.Contains("<Qualifier>response</Qualifier><Function>delete</Function><CorrelationID>" & submitted("cCorrelationID"), File.ReadAllText(Directory.GetFiles(Common._XMLPath, "DeleteResponseVAT_*", SearchOption.AllDirectories).Single()))
        Assert.Equal({"response", "Acme Ltd"}, {history.Rows(0)("cStatus"), history.Rows(0)("cCompanyName")})
        ' A stored response with no accepted time still gives the report.
        TestData.Query("update TrnVATSubmitted set cVatXML = cast('<GovTalkMessage><Body/></GovTalkMessage>' as blob)")
        ' Only the report form may appear; an empty Body must not raise a message.
        Using answerer As New MessageBoxCloser
            Dim report = OpenScreen(Of rptSubmitedVat)("VAT Returns Submission Report")
            report.gvVAT.FocusedRowHandle = 0
            report.barBtnViewReport.PerformClick()
            Assert.Equal({"Form xtraRptVatSubmission"}, answerer.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub RejectedVatReturnIsStoredAsErrorAndResubmitted()
        ' The wrong password makes the gateway answer Authentication Failure (1046).
        Dim company = SaveCompany(0, "wrong")
        NewVatReturn(company)
        Dim frm = OpenScreen(Of frmFileVATReturnsWithHMRCGateway)("Submit VAT to HMRC Gateway")
        Using answerer As New MessageBoxCloser(DialogResult.Yes)
            frm.btnShowAll.PerformClick()
            ' Checking status before anything has been submitted gives the "not submitted"
            ' message, which is the first one expected below.
            frm.btnCheckStatus.PerformClick()
            frm.btnProcess.PerformClick()
            Assert.Equal("error", frm.gvVAT.GetRowCellValue(0, "cStatus"))
            frm.btnCheckStatus.PerformClick()
            frm.btnView.PerformClick()
            Dim view = answerer.Seen.OfType(Of frmSubmiVAT).Single()
            Assert.Equal({"VAT details not submitted to HMRC gateway.", "Do you want to submit VAT details for selected record ?"}, answerer.Messages.Take(2))
            Assert.StartsWith("Error: RaisedBy : Gateway" & vbCrLf & "Error Number : 1046" & vbCrLf & "Error Type : fatal" & vbCrLf & "Error Text : Authentication Failure.", answerer.Messages(2))
            ' The rejected request was deleted from the gateway, so the status check finds none.
            Assert.StartsWith("Error: RaisedBy : Gateway" & vbCrLf & "Error Number : 2000", answerer.Messages(3))
            ' A return stored with an error opens as editable, not read-only.
            Assert.False(view.OpenReadOnly)
            ' The handler is called directly because it is private; it writes the stored request
            ' to the temp folder under a name ending in the schedule title.
            CallPrivate(frm, "rbtnOpenFile_Click", frm.rbtnOpenFile, EventArgs.Empty)
        End Using
        Assert.Equal(Rows("select cSubmitXML from TrnVATSubmitted").Single()(0), File.ReadAllBytes(Path.GetTempPath() & "-Q1 2024.xml"))
        ' Saving the right password on the same company lets the resubmission pass.
        SaveCompany(company, "testing1")
        Using answerer As New MessageBoxCloser(DialogResult.Yes)
            frm.btnProcess.PerformClick()
            Assert.Equal("Do you want to Re-submit VAT Return for selected record ?", answerer.Messages(0))
            Assert.StartsWith("Success: VAT Accepted by HMRC gateway.", answerer.Messages(1))
        End Using
        Assert.Equal("response", Rows("select cStatus from TrnVATSubmitted").Single()(0))
        ' The failed process and the later status check each log "error"; the accepted
        ' resubmission logs "response".
        Assert.Equal({"error", "error", "response"}, Rows("select cStatus from TrnActionHistory order by 1").Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub EcSalesListIsSubmittedCheckedAndResubmitted()
        ' The VAT login is right but the EC Sales password is wrong, so only the EC submission is
        ' rejected.
        Dim company = SaveCompany(0, "testing1", "wrong")
        NewEcSchedule(company, "12345678901")
        Dim frm = OpenScreen(Of frmSubmitECSalesListWithHMRCGateway)("Submit EC Sales List to HMRC")
        Dim history As DataTable = Nothing
        Using answerer As New MessageBoxCloser(DialogResult.Yes)
            frm.btnShowAll.PerformClick()
            frm.btnProcess.PerformClick()
            ' The grid keeps "Error" capitalised from processing; the later status check logs
            ' "error" in lower case, as the history assert shows.
            Assert.Equal("Error", frm.gvEC.GetRowCellValue(0, "cStatus"))
            frm.btnCheck.PerformClick()
            frm.btnView.PerformClick()
            frm.btnHistory.PerformClick()
            history = answerer.Seen.OfType(Of frmECActionHistory).Single().grdECActionHistory.DataSource
            Assert.Equal("Do you want to submit EC Sales details for selected record ?", answerer.Messages(0))
            Assert.StartsWith("Error: RaisedBy : Gateway" & vbCrLf & "Error Number : 1046", answerer.Messages(1))
            Assert.StartsWith("Error: RaisedBy : Gateway" & vbCrLf & "Error Number : 2000", answerer.Messages(2))
            ' The closer records a form that opens by its name, so View shows up here as
            ' frmECSalesList.
            Assert.StartsWith("frmECSalesList", answerer.Messages(3))
            Assert.Equal({"Error", "error"}, history.Rows.Cast(Of DataRow).Select(Function(r) r("cStatus")))
            CallPrivate(frm, "rbtnOpenFile_Click", frm.rbtnOpenFile, EventArgs.Empty)
        End Using
        Dim xml As String = File.ReadAllText(Path.GetTempPath() & "-Mar 2024.xml")
        ' Each of the two hand-entered lines becomes one EuropeanSale element.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(xml, "<EuropeanSale>").Count)
        ' The tax month is taken from the March schedule.
        Assert.Contains("<VATCore:TaxMonth>Mar</VATCore:TaxMonth>", xml)
        SaveCompany(company, "testing1", "testing2")
        Using answerer As New MessageBoxCloser(DialogResult.Yes)
            frm.btnProcess.PerformClick()
            ' Both lines are acknowledged, and their totals add up to the 4000 reported.
            Assert.Equal({"Do you want to Re-submit EC Sales details for selected record ?", "Success: EC Sales details Submitted sucessfully." & vbCrLf & "Total Tax : 4000" & vbCrLf & "Declaration Reference Number: 1" & vbCrLf & "Total Acknowledged Lines: 2"}, answerer.Messages)
        End Using
        Dim submitted = Rows("select * from TrnECSalesSubmitted").Single()
        Assert.Equal({"response", "4000"}, {submitted("cStatus"), submitted("fVATTax").ToString})
        ' Distinct gives a single value only when every line of the schedule has been marked
        ' processed.
        Assert.Equal({"1"}, Rows("select distinct bIsProcessed from TrnECSales").Select(Function(r) r(0).ToString))
        ' Even the error rows record the schedule's total and line count.
        Assert.Equal({"Error|4000|2", "error|4000|2", "response|4000|2"}, Rows("select cStatus || '|' || iTotalTax || '|' || iLines from TrnECActionHistory").Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub EcSalesListIsRefusedWithoutLoginOrVatNumber()
        ' This company is saved without EC Sales logins.
        Dim company = SaveCompany(0, "testing1")
        NewEcSchedule(company, "")
        Dim frm = OpenScreen(Of frmSubmitECSalesListWithHMRCGateway)("Submit EC Sales List to HMRC")
        Using answerer As New MessageBoxCloser(DialogResult.Yes)
            frm.btnShowAll.PerformClick()
            frm.btnProcess.PerformClick()
            ' The refusal comes without any confirmation being asked, so it is the last message
            ' shown.
            Assert.Equal("HMRC login Details for EC Sales are not entered for selected company.", answerer.Messages.Last)
        End Using
        SaveCompany(company, "testing1", "testing2")
        Using answerer As New MessageBoxCloser(DialogResult.Yes)
            frm.btnProcess.PerformClick()
            frm.btnCheck.PerformClick()
            ' Once confirmed, the submission stops on the line with no VAT number, and the status
            ' check then finds nothing submitted.
            Assert.Equal({"Do you want to submit EC Sales details for selected record ?", "Please enter VAT Registration Number for : Bonjour SA.", "EC Sales details not submitted to HMRC gateway."}, answerer.Messages)
        End Using
        Assert.Empty(Rows("select * from TrnECSalesSubmitted"))
        ' No request reached the gateway, so no response file was written.
        Assert.Empty(Directory.GetFiles(Common._XMLPath, "Response_*", SearchOption.AllDirectories))
    End Sub
End Class
