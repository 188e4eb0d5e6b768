''' <summary>
''' Drives the VAT and EC Sales List screens through their real forms and checks both the dialogs
''' they raise and the rows they leave in the database. Each test wraps its work in a
''' MessageBoxCloser, which answers message boxes, records their text in Last and runs handlers
''' registered with OnShown when a form of the given type opens. Because of that, every handler must
''' be registered before the click that opens its form. The shared helpers fit together this way:
''' Companies supplies company ids, Fill completes a schedule form, Rows flattens query results into
''' comparable strings, and Export and Preview drive the report bar items. Tests chain these steps,
''' so later assertions depend on the ids and row order produced by earlier steps.
''' </summary>
Public Class VatJobsTests
    ''' <summary>Logs in as admin and adds a VAT company per name.</summary>
    Private Shared Function Companies(ParamArray names As String()) As Integer()
        TestData.LoginAsAdmin()
        ' Select keeps the argument order, so ids(0) is the company for the first name given.
        Return names.Select(Function(n) NewCompany(n)).ToArray()
    End Function

    ''' <summary>Fills a schedule form (VAT or EC, same control names): start, end and due dates; then clicks Save.</summary>
    Private Shared Sub Fill(f As Form, title As String, company As Integer, ParamArray dates As Date())
        Find(f, "txtScheduleTitle").Text = title
        Find(f, "lkpCompany").EditValue = company
        ' Control names and dates are paired by index, so dates must hold at least start, end and
        ' due in that order; any further dates are ignored.
        For i = 0 To 2
            Find(f, {"dteStartDate", "dteEndDate", "dteDueDate"}(i)).EditValue = dates(i)
        Next
        Find(f, "btnSave").PerformClick()
    End Sub

    Private Shared Function Rows(sql As String) As String()
        ' Each row becomes its values joined by "|", with Date values written as yyyy-MM-dd so the
        ' time part drops out. For example, a schedule row reads "Alpha
        ' Q1|2023-01-01|2023-03-31|2023-04-30".
        Return TestData.Query(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), CStr(v))))).ToArray()
    End Function

    ''' <summary>Exports through the bar item and its save dialog; returns the written file's text.</summary>
    Private Shared Function Export(d As MessageBoxCloser, item As DevExpress.XtraBars.BarItem, name As String) As String
        Dim file = Path.Combine(TestData.Root, name)
        ' The handler is registered before the click, so the save dialog gets its path typed and
        ' OK pressed as soon as it opens.
        d.OnShown(Of frmSaveFileDialog)(Sub(f) Find(f, "txtLocation").Text = file, "btnOK")
        item.PerformClick()
        ' The success message must arrive before the file is read; otherwise the file may not
        ' exist yet.
        Assert.Equal("Data successfully saved.", d.Last)
        Return IO.File.ReadAllText(file)
    End Function

    ''' <summary>Opens the print preview through the bar item; returns its title once it has shown, and closes it.</summary>
    Private Shared Function Preview(d As MessageBoxCloser, item As DevExpress.XtraBars.BarItem) As String
        Dim title As String = Nothing
        ' Any form that opens is captured and closed so the test is not left waiting. If no form
        ' appears, title stays Nothing.
        d.OnShown(Of Form)(Sub(f)
                               title = f.Text
                               f.Close()
                           End Sub)
        item.PerformClick()
        Return title
    End Function

    <Fact>
    Public Sub VatScheduleAddFilterGenerateEditDelete()
        ' Yes is given as the answer to prompts the screen raises, such as the delete confirmation
        ' further down.
        Using d As New MessageBoxCloser(DialogResult.Yes)
            Dim ids = Companies("Alpha", "Beta")
            Dim frm = OpenScreen(Of frmManageVATSchedule)("VAT Schedule")
            ' Start and end are snapped to whole months: 15 Jan to 10 Mar is stored as 1 Jan to 31
            ' Mar, and the due date 30 Apr is kept.
            d.OnShown(Of frmScheduleMaster)(Sub(f) Fill(f, "Alpha Q1", ids(0), #1/15/2023#, #3/10/2023#, #4/30/2023#))
            frm.btnAdd.PerformClick()
            Assert.Equal("Record saved successfully.", d.Last)
            Assert.Equal({"Alpha Q1|2023-01-01|2023-03-31|2023-04-30"}, Rows("select cScheduleTitle, dStartDate, dEndDate, dDueDate from MstVatSchedule"))

            ' Choosing Beta limits the grid to Beta's schedules; the generated schedules are also
            ' created for Beta.
            frm.lkpCompany.EditValue = ids(1)
            ' Both dialog handlers are queued in the order the dialogs appear. Duration index 0
            ' with a start of 15 Apr 2023 gives twelve monthly schedules, Apr 2023 to Mar 2024,
            ' each due at the end of the following month.
            d.OnShown(Of frmAutoGenerate)(Sub(f) Find(f, "cmbDuration").SelectedIndex = 0, "BtnOK")
            d.OnShown(Of frmInputDate)(Sub(f) f.dtScheduleStartDate.EditValue = #4/15/2023#, "btnOk")
            frm.btnAUtoGenerateSchedule.PerformClick()
            Dim beta = Rows("select cScheduleTitle, dStartDate, dEndDate, dDueDate from MstVatSchedule where FK_CompanyID = " & ids(1) & " order by dStartDate")
            Assert.Equal(12, beta.Length)
            Assert.Equal("Beta Apr 2023|2023-04-01|2023-04-30|2023-05-31", beta(0))
            Assert.Equal("Beta Mar 2024|2024-03-01|2024-03-31|2024-04-30", beta(11))
            ' Only Beta's twelve rows are shown until Show All adds Alpha's one.
            Assert.Equal(12, frm.gvVAT.RowCount)
            frm.btnShowAll.PerformClick()
            Assert.Equal(13, frm.gvVAT.RowCount)

            ' With all companies shown, row 0 is Alpha's schedule, as the title check after the
            ' edit confirms.
            frm.gvVAT.FocusedRowHandle = 0
            d.OnShown(Of frmScheduleMaster)(Sub(f) f.txtScheduleTitle.Text = "Alpha 2023 Q1", "btnSave")
            frm.btnEdit.PerformClick()
            Assert.Equal({"Alpha 2023 Q1"}, Rows("select cScheduleTitle from MstVatSchedule where FK_CompanyID = " & ids(0)))

            ' Beta's April return has been submitted: of the two rows selected only Alpha's goes.
            Call New clsSubmitVatReturn().InsertVATReturn(2, True, 1, 0, 1, 0, 1, 1, 0, 0, 0, 0)
            TestData.Query("insert into TrnVATSubmitted (FK_VatReturnID, cStatus) values (1, 'response')")
            ' Focusing row 0 and selecting row 1 puts both Alpha's schedule and Beta's April
            ' schedule into the delete.
            frm.gvVAT.FocusedRowHandle = 0
            frm.gvVAT.SelectRow(1)
            frm.btnDelete.PerformClick()
            ' Each blocked title is listed on its own line after the header, with a line break
            ' after each one.
            Assert.Equal("Following VAT schedule(s) cannot be deleted, as VAT details have been entered for these schedules -" & vbCrLf & "Beta Apr 2023" & vbCrLf, d.Last)
            Assert.Empty(Rows("select * from MstVatSchedule where FK_CompanyID = " & ids(0)))
            ' Beta's twelve remain while Show All is still on.
            Assert.Equal(12, frm.gvVAT.RowCount)
            Dim locked As Boolean
            ' The schedule opened here has a filed return, so its form opens with Save disabled
            ' and is left through btnExit.
            d.OnShown(Of frmScheduleMaster)(Sub(f) locked = Not f.btnSave.Enabled, "btnExit")
            frm.btnEdit.PerformClick()
            Assert.True(locked)
        End Using
    End Sub

    <Fact>
    Public Sub SchedulesAreSnappedToMonthsOrderedAndMayNotOverlap()
        Using d As New MessageBoxCloser
            Dim ids = Companies("Alpha", "Beta")
            ' Works for both VAT and EC schedule forms. It shortens the last message by removing
            ' "Schedule " and " greater than schedule", so date-order errors compare as "start
            ' date cannot be end date." and similar.
            Dim save = Function(f As Form, c As Integer, start As Date, [end] As Date, due As Date) As String
                           f.Show()
                           Fill(f, "T", c, start, [end], due)
                           ' Save may already have closed and disposed the form, so Close runs
                           ' only when the form is still open.
                           If Not f.IsDisposed Then f.Close()
                           Return d.Last.Replace("Schedule ", "").Replace(" greater than schedule", "")
                       End Function
            Dim ok = "Record saved successfully.", overlap = "period overlap with existing schedules."
            ' Dates are snapped to whole months first (the 20th to the 2nd of April becomes all
            ' April); an edited schedule is checked against the others only.
            Assert.Equal({ok, overlap, overlap, overlap, ok, ok, "start date cannot be end date.", "start date cannot be due date.", "end date cannot be due date.", ok, overlap},
                         {save(New frmScheduleMaster, ids(0), #1/15/2023#, #3/10/2023#, #4/30/2023#),
                          save(New frmScheduleMaster, ids(0), #2/1/2023#, #2/28/2023#, #4/30/2023#),
                          save(New frmScheduleMaster, ids(0), #12/1/2022#, #1/31/2023#, #4/30/2023#),
                          save(New frmScheduleMaster, ids(0), #12/1/2022#, #4/30/2023#, #5/31/2023#),
                          save(New frmScheduleMaster, ids(1), #1/1/2023#, #3/31/2023#, #4/30/2023#),
                          save(New frmScheduleMaster, ids(0), #4/20/2023#, #4/2/2023#, #5/31/2023#),
                          save(New frmScheduleMaster, ids(0), #7/1/2023#, #6/30/2023#, #8/31/2023#),
                          save(New frmScheduleMaster, ids(0), #8/1/2023#, #8/31/2023#, #7/31/2023#),
                          save(New frmScheduleMaster, ids(0), #8/1/2023#, #8/31/2023#, #8/15/2023#),
                          save(New frmScheduleMaster With {.VATScheduleID = 1}, ids(0), #1/1/2023#, #2/28/2023#, #4/30/2023#),
                          save(New frmScheduleMaster With {.VATScheduleID = 1}, ids(0), #1/1/2023#, #4/30/2023#, #5/31/2023#)})
            ' Alpha's Jan–Mar schedule was edited to Jan–Feb by the tenth call. The later edit to
            ' Jan–Apr was refused because it overlaps April (20 Apr to 2 Apr snapped). Beta's
            ' Jan–Mar schedule saved because overlap is checked per company. Rows that share a
            ' start date are ordered by company id.
            Assert.Equal({"1|2023-01-01|2023-02-28", "2|2023-01-01|2023-03-31", "1|2023-04-01|2023-04-30"}, Rows("select FK_CompanyID, dStartDate, dEndDate from MstVatSchedule order by dStartDate, FK_CompanyID"))
            ' EC Sales List schedules keep the same rules, apart from the VAT ones.
            Assert.Equal({ok, overlap, ok, overlap, "start date can not be end date."},
                         {save(New frmECScheduleMaster, ids(0), #1/1/2023#, #3/31/2023#, #4/30/2023#),
                          save(New frmECScheduleMaster, ids(0), #3/1/2023#, #4/30/2023#, #5/31/2023#),
                          save(New frmECScheduleMaster, ids(0), #4/1/2023#, #4/30/2023#, #5/31/2023#),
                          save(New frmECScheduleMaster With {.ECScheduleID = 1}, ids(0), #1/1/2023#, #5/31/2023#, #6/30/2023#),
                          save(New frmECScheduleMaster, ids(0), #7/1/2023#, #6/30/2023#, #8/31/2023#)})
        End Using
    End Sub

    <Fact>
    Public Sub EcScheduleAddFilterGenerateEditDelete()
        ' Yes again answers the delete confirmation.
        Using d As New MessageBoxCloser(DialogResult.Yes)
            Dim ids = Companies("Alpha", "Beta")
            Dim frm = OpenScreen(Of frmManageECSchedule)("EC Sales Schedule")
            d.OnShown(Of frmECScheduleMaster)(Sub(f) Fill(f, "Alpha Q1", ids(0), #1/15/2023#, #3/10/2023#, #4/30/2023#))
            frm.btnAdd.PerformClick()
            ' EC schedules are snapped to whole months exactly as VAT ones are.
            Assert.Equal({"Alpha Q1|2023-01-01|2023-03-31|2023-04-30"}, Rows("select cScheduleTitle, dStartDate, dEndDate, dDueDate from MstECSchedule"))

            frm.lkpCompany.EditValue = ids(1)
            ' Duration index 2 from 15 Apr 2023 gives four quarterly schedules, Apr 2023 to Mar
            ' 2024. Each is titled by its last month and due at the end of the following month.
            d.OnShown(Of frmAutoGenerate)(Sub(f) Find(f, "cmbDuration").SelectedIndex = 2, "BtnOK")
            d.OnShown(Of frmInputDate)(Sub(f) f.dtScheduleStartDate.EditValue = #4/15/2023#, "btnOk")
            frm.btnAUtoGenerateSchedule.PerformClick()
            Assert.Equal({"Beta Jun 2023|2023-04-01|2023-06-30|2023-07-31", "Beta Sep 2023|2023-07-01|2023-09-30|2023-10-31", "Beta Dec 2023|2023-10-01|2023-12-31|2024-01-31", "Beta Mar 2024|2024-01-01|2024-03-31|2024-04-30"},
                         Rows("select cScheduleTitle, dStartDate, dEndDate, dDueDate from MstECSchedule where FK_CompanyID = " & ids(1) & " order by dStartDate"))
            ' Four rows for Beta; Show All adds Alpha's row for five.
            Assert.Equal(4, frm.gvEC.RowCount)
            frm.btnShowAll.PerformClick()
            Assert.Equal(5, frm.gvEC.RowCount)

            ' Row 0 is Alpha's schedule, so only its title changes.
            frm.gvEC.FocusedRowHandle = 0
            d.OnShown(Of frmECScheduleMaster)(Sub(f) f.txtScheduleTitle.Text = "Alpha 2023 Q1", "btnSave")
            frm.btnEdit.PerformClick()
            Assert.Equal({"Alpha 2023 Q1"}, Rows("select cScheduleTitle from MstECSchedule where FK_CompanyID = " & ids(0)))

            ' Beta's first quarter has EC sales entered: of the two rows selected only Alpha's goes.
            TestData.Query("insert into TrnECSales (FK_ECScheduleID, bIsProcessed) values (2, 0)")
            ' Alpha's row and Beta's first quarter (id 2, which has sales entered) are both
            ' selected for deletion.
            frm.gvEC.FocusedRowHandle = 0
            frm.gvEC.SelectRow(1)
            frm.btnDelete.PerformClick()
            Assert.Equal("Following EC Sales List schedule(s) cannot be deleted, as EC Sales Details have been entered for these schedules -" & vbCrLf & "Beta Jun 2023" & vbCrLf, d.Last)
            ' Only Alpha's row went, leaving Beta's four while Show All is on.
            Assert.Equal(4, frm.gvEC.RowCount)
        End Using
    End Sub

    ''' <summary>Types the boxes of the return that are entered (1, 2, 4, 6 to 9 and the AAS payment; 3 and 5 are computed).</summary>
    Private Shared Sub Boxes(f As frmSubmiVAT, ParamArray v As String())
        ' Values fill the boxes by position. Passing fewer values leaves the remaining boxes as
        ' they were, which the edit step relies on when it sends three.
        Dim t = {f.txtVATDueOutput, f.txtVATDueEC, f.txtTOtalVatReclaimed, f.txtNetSalesOutPut, f.txtNetPurchaseInput, f.txtNetECSupply, f.txtNetECAquisition, f.txtAASBalancePayment}
        For i = 0 To v.Length - 1
            t(i).Text = v(i)
        Next
    End Sub

    <Fact>
    Public Sub VatReturnEnteredByHandSavedEditedAndItsHistoryShown()
        Using d As New MessageBoxCloser
            Dim ids = Companies("Alpha")
            ' Id 0 inserts a new schedule; it is Alpha's only one, so the grid shows one row.
            Call New clsManageVATSchedule().InsertUpdateVATSchedules(0, "Alpha Q1", ids(0), #1/1/2023#, #3/31/2023#, #5/7/2023#, "")
            Dim frm = OpenScreen(Of frmManageSubmitVATReturn)("Add/Edit VAT Return")
            frm.lkpCompany.EditValue = ids(0)
            Assert.Equal(1, frm.gvVAT.RowCount)
            d.OnShown(Of frmSubmiVAT)(Sub(f) Boxes(f, "1000.50", "20", "300", "5000", "1500", "0", "100", "0"), "btnSubmit")
            frm.btnSubmit.PerformClick()
            Assert.Equal("Record saved successfully.", d.Last)
            Dim sql = "select bIsManual, fVATDueOutput, fVATDueEC, fTotalVAT, fInputVATReclaimed, fNetVAT, fNetSaleOutput, fNetPurchaseInput, fNetECSupply, fNetECAquisition, fAASBalancePayment, bIsProcessed from TrnVatReturns"
            ' Total VAT is 1000.5 + 20 = 1020.5, and net VAT is 1020.5 − 300 = 720.5. The return
            ' is stored as manual and not yet processed.
            Assert.Equal({"1|1000.5|20|1020.5|300|720.5|5000|1500|0|100|0|0"}, Rows(sql))

            ' Opened again, the return is loaded for editing; reclaiming more than is due makes a refund.
            Dim shown As String = Nothing
            ' The loaded totals are read before typing. Reclaiming 1100 against 1020.5 makes net
            ' VAT 79.50, and the refund label becomes visible.
            d.OnShown(Of frmSubmiVAT)(Sub(f)
                                          shown = f.txtTotalVAT.Text & " " & f.txtNetVAT.Text
                                          Boxes(f, "1000.50", "20", "1100")
                                          shown &= " " & f.txtNetVAT.Text & " " & f.lblVatReturn.Visible
                                      End Sub, "btnSubmit")
            frm.btnSubmit.PerformClick()
            Assert.Equal("1020.5 720.5 79.50 True", shown)
            ' Net VAT is stored as a positive 79.5 even though it is a refund.
            Assert.Equal({"1|1000.5|20|1020.5|1100|79.5|5000|1500|0|100|0|0"}, Rows(sql))

            Dim history As String() = Nothing
            ' The audit grid lists entries newest first: the update with 1100, then the original
            ' insert with 300.
            d.OnShown(Of frmSubmitVATAudit)(Sub(f) history = Enumerable.Range(0, f.gvVATReturn.RowCount).Select(Function(i) $"{f.gvVATReturn.GetRowCellValue(i, "cTransactionType")} {f.gvVATReturn.GetRowCellValue(i, "fInputVATReclaimed")}").ToArray(), "btnExit")
            frm.btnHistory.PerformClick()
            Assert.Equal({"Update 1100", "Insert 300"}, history)
        End Using
    End Sub

    <Fact>
    Public Sub VatReturnTotalsAreComputedAndTheBoxesChecked()
        Using d As New MessageBoxCloser
            Dim ids = Companies("Alpha")
            Dim s As New clsManageVATSchedule
            s.InsertUpdateVATSchedules(0, "Past", ids(0), #1/1/2023#, #3/31/2023#, #5/7/2023#, "")
            ' "Next" starts a month from today, so saving against it counts as a future period.
            s.InsertUpdateVATSchedules(0, "Next", ids(0), Today.AddMonths(1), Today.AddMonths(2), Today.AddMonths(3), "")
            Dim f As New frmSubmiVAT With {.VATScheduleID = 1, .VATCompanyID = ids(0), .IsNew = True}
            f.Show()
            ' Total is 300 + 50 = 350. Reclaimed 450 gives net |350 − 450| = 100, a refund, which
            ' shows the label. EC supply and AAS payment are left empty.
            Boxes(f, "300", "50", "450", "1500", "2250", "", "0", "")
            Assert.Equal({350D, 100D}, {f.txtTotalVAT.EditValue, f.txtNetVAT.EditValue})
            Assert.True(f.lblVatReturn.Visible)
            ' Each call changes one box and submits again. Checks run in order, so each message
            ' names the first box still failing: EC supply empty, AAS empty, 100.01 above the net
            ' 100, −5 negative, then 100 is accepted.
            Dim save = Function(box As DevExpress.XtraEditors.TextEdit, value As String) As String
                           box.Text = value
                           f.btnSubmit.PerformClick()
                           Return d.Last
                       End Function
            ' The AAS balancing payment may not pass the net VAT (|total - reclaimed|), nor be negative.
            Assert.Equal({"Please enter net EC supplies.", "Please enter AAS balancing payment.", "AAS balancing payment amount cannot be greater Net VAT amount.", "Negative 'AAS balancing Payment' amount is not accepted by HMRC gateway.", "Record saved successfully."},
                         {save(f.txtNetPurchaseInput, "2250"), save(f.txtNetECSupply, "0"), save(f.txtAASBalancePayment, "100.01"), save(f.txtAASBalancePayment, "-5"), save(f.txtAASBalancePayment, "100")})
            ' Only the last submit saved, against schedule 1 with the AAS payment of 100.
            Assert.Equal({"1|100"}, Rows("select FK_VatScheduleID, fAASBalancePayment from TrnVatReturns"))

            ' A future period asks first; No keeps it unsaved.
            f = New frmSubmiVAT With {.VATScheduleID = 2, .VATCompanyID = ids(0), .IsNew = True}
            f.Show()
            ' Output 1 is replaced by 2 before each submit, so the saved total is 2.
            Boxes(f, "1", "0", "0", "0", "0", "0", "0", "0")
            ' Answering No to the future-period prompt stops the save.
            d.Answer = DialogResult.No
            Assert.StartsWith("You are about to enter details for a future period.", save(f.txtVATDueOutput, "2"))
            ' Only the return from the first form exists.
            Assert.Single(Rows("select * from TrnVatReturns"))
            d.Answer = DialogResult.Yes
            Assert.Equal("Record saved successfully.", save(f.txtVATDueOutput, "2"))
            Assert.Equal({"2|2"}, Rows("select FK_VatScheduleID, fTotalVAT from TrnVatReturns where FK_VatScheduleID = 2"))
        End Using
    End Sub

    <Fact>
    Public Sub VatSubmissionReportWithNothingSubmittedListsExportsAndPreviews()
        Using d As New MessageBoxCloser
            Companies("Alpha")
            ' With no returns filed, the grid is empty.
            Dim frm = OpenScreen(Of rptSubmitedVat)("VAT Returns Submission Report")
            Assert.Equal(0, frm.gvVAT.RowCount)
            Dim xls = Export(d, frm.BarExportExcel, "submitted.xls")
            Assert.Contains("<Data ss:Type=""String"">Schedule Title</Data>", xls)
            ' Splitting on "<Row>" and skipping the text before the first one leaves exactly one
            ' row: the header.
            Assert.Single(xls.Split({"<Row>"}, StringSplitOptions.None).Skip(1))
            Assert.Equal("VAT Returns Submission Report", Preview(d, frm.BarPrintPreview))
        End Using
    End Sub

    <Fact>
    Public Sub VatOverdueReportNeedsADueDateListsExportsAndPreviews()
        Using d As New MessageBoxCloser
            Dim ids = Companies("Alpha")
            Dim s As New clsManageVATSchedule
            s.InsertUpdateVATSchedules(0, "Alpha Q1", ids(0), #1/1/2023#, #3/31/2023#, #5/7/2023#, "")
            s.InsertUpdateVATSchedules(0, "Alpha Q2", ids(0), #4/1/2023#, #6/30/2023#, #8/7/2023#, "")
            s.InsertUpdateVATSchedules(0, "Alpha Q3", ids(0), #7/1/2023#, #9/30/2023#, #11/7/2023#, "")
            ' Q2's return has been filed (processed).
            Call New clsSubmitVatReturn().InsertVATReturn(2, True, 1, 0, 1, 0, 1, 1, 0, 0, 0, 0)
            ' Marking every return processed counts Q2 as filed, so it drops out of the overdue
            ' list.
            TestData.Query("update TrnVatReturns set bIsProcessed = 1")
            Dim frm = OpenScreen(Of rptVATOverDue)("VAT Returns Overdue Report")
            ' With no due date, Find only shows a message.
            frm.dteDuedate.EditValue = Nothing
            frm.btnFind.PerformClick()
            Assert.Equal("Please select due date.", d.Last)
            ' Q1 is due 7 May, so on 1 Oct it is 147 days overdue (24 + 30 + 31 + 31 + 30 + 1). Q2
            ' is filed, and Q3 is not due until 7 Nov.
            frm.dteDuedate.EditValue = #10/1/2023#
            frm.btnFind.PerformClick()
            Assert.Equal(1, frm.gvVAT.RowCount)
            Assert.Equal({"Alpha Q1", "147"}, {frm.gvVAT.GetRowCellValue(0, "cScheduleTitle"), CStr(frm.gvVAT.GetRowCellValue(0, "iOverdueDays"))})
            ' The HTML export holds the same single row.
            Dim html = Export(d, frm.BarExportHTML, "overdue.html")
            Assert.Contains("<td>Alpha Q1</td>", html)
            Assert.DoesNotContain("Alpha Q2", html)
            Assert.Equal("VAT Returns Overdue Report", Preview(d, frm.BarPrintPreview))
        End Using
    End Sub

    <Fact>
    Public Sub EcSalesSubmissionReportListsExportsAndPreviews()
        Using d As New MessageBoxCloser
            Dim ids = Companies("Alpha")
            Call New clsManageECSchedule().InsertUpdateECSchedules(0, "Alpha EC Q1", ids(0), #1/1/2023#, #3/31/2023#, #4/30/2023#, "")
            ' The list as filed: its sales processed and the gateway's response stored.
            TestData.Query("insert into TrnECSales (FK_ECScheduleID, bIsProcessed) values (1, 1); insert into TrnECSalesSubmitted (FK_ECSalesID, cCorrelationID, cStatus) values (1, 'C0RR', 'response')")
            Dim frm = OpenScreen(Of rptSubmittedECSalesList)("EC Sales Submission Report")
            Assert.Equal(1, frm.gvEC.RowCount)
            ' The PDF is read as text; its header and the title and correlation id must appear in
            ' it.
            Dim pdf = Export(d, frm.BarExportPDF, "ec.pdf")
            Assert.StartsWith("%PDF", pdf)
            Assert.Contains("Alpha EC Q1", pdf)
            Assert.Contains("C0RR", pdf)
            ' The preview title must equal the report form's own caption.
            Assert.Equal(frm.Text, Preview(d, frm.BarPrintPreview))
        End Using
    End Sub
End Class
