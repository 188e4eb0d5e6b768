' Lists EC sales list schedules in a grid, filters them by the company picked in a lookup, and
' opens dialogs to add, edit, delete or auto-generate schedules. Every data call in this form goes
' through clsManageECSchedule. LoadData then refetches the whole schedule table, rebinds the grid
' and the company list, and SetFilter narrows the grid's view through the table's
' DefaultView.RowFilter. Each refetch replaces dtableEC, so the company filter must be reapplied
' afterwards; that is why add and edit re-run the company change handler. objEC lives as long as
' the form and is disposed on closing, while auto-generation uses its own short-lived instance.
Imports System
Imports System.Xml.Serialization
Imports System.IO.Stream
Imports System.Data.DataTable
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Math
Imports DevExpress.XtraEditors
Imports VATFiler.OnlineVATReturn.BIZ

Public Class frmManageECSchedule
    ''' <summary>
    ''' Schedule table bound to the grid. LoadData(True) replaces it rather than refilling it, so a
    ''' RowFilter set on the old table is lost until SetFilter runs again.
    ''' </summary>
    Private dtableEC As New DataTable
    ''' <summary>
    ''' Business object used for the list, company, check and delete calls; it is disposed in
    ''' FormClosing.
    ''' </summary>
    Private objEC As New clsManageECSchedule
    ''' <summary>
    ''' Focused row handle saved before a dialog opens and put back after the reload. The handle is
    ''' a position, so after rows are added or removed it may point at a different record.
    ''' </summary>
    Private intOldRowHandle As Integer

    Private Sub frmManageVATSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Passing False fetches no schedules, so at load only the company lookup is filled and
            ' the filter is set on the empty initial table.
            LoadData(False)

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        Closeform()
    End Sub

    Private Sub barbtnAddSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnAddSchedule.ItemClick

        Dim frm As New frmECScheduleMaster
        Try
            ' Focus is remembered here because the reload below rebinds the grid.
            intOldRowHandle = gvEC.FocusedRowHandle
            frm.ECScheduleID = 0
            frm.ShowDialog()
            ' The reload runs whether or not the dialog saved anything. Focus is then restored,
            ' and the handler call reapplies the company filter, which reloads once more when a
            ' company is selected.
            LoadData(True)
            If intOldRowHandle >= 0 Then
                gvEC.FocusedRowHandle = intOldRowHandle
            End If
            lkpCompany_EditValueChanged(Nothing, Nothing)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try

    End Sub
    Private Sub lkpCompany_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkpCompany.EditValueChanged
        Try

            ' A cleared lookup only removes the filter. A value of zero or less matches neither
            ' branch and leaves the current filter as it is.
            If Not lkpCompany.EditValue Is Nothing Then
                If lkpCompany.EditValue > 0 Then

                    ' The reload comes first because it replaces dtableEC, and the filter must be
                    ' set on the new table. For example, company 5 gives the filter FK_CompanyID =
                    ' 5.
                    LoadData(True)
                    dtableEC.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue

                End If
            Else
                dtableEC.DefaultView.RowFilter = ""
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub barbtnEditSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnEditSchedule.ItemClick

        Dim frm As New frmECScheduleMaster
        Try
            ' The focused handle must be zero or more, which means a data row is focused.
            If gvEC.RowCount > 0 And gvEC.FocusedRowHandle >= 0 Then

                intOldRowHandle = gvEC.FocusedRowHandle
                frm.ECScheduleID = gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID")

                ' When CheckRecordUsed returns True for this key, the dialog gets
                ' ECSalesListSubmited = False; otherwise it gets True. The flag is set before
                ' ShowDialog so the dialog has it when it opens.
                If objEC.CheckRecordUsed(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID")) Then
                    frm.ECSalesListSubmited = False
                Else
                    frm.ECSalesListSubmited = True
                End If

                frm.ShowDialog()
                LoadData(True)
                If intOldRowHandle >= 0 Then
                    gvEC.FocusedRowHandle = intOldRowHandle
                End If
                lkpCompany_EditValueChanged(Nothing, Nothing)
            Else
                XtraMessageBox.Show("Please select record to edit.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try
    End Sub
    Private Sub barbtnDeleteSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnDeleteSchedule.ItemClick

        Try
            ' Only the focused row is checked here, but DeleteEcShcedule works on every selected
            ' row.
            If gvEC.RowCount > 0 And gvEC.FocusedRowHandle >= 0 Then
                If XtraMessageBox.Show("Do you want to delete selected record?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    DeleteEcShcedule()
                End If

            Else
                XtraMessageBox.Show("Please select record to delete.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub frmManageVATSchedule_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Releases the form's business object. Closeform reaches this handler through
            ' Me.Close.
            objEC.Dispose()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        Try
            LoadData(True)
            ' Clearing the lookup after the reload raises EditValueChanged. Its Nothing branch
            ' removes the company filter that SetFilter inside LoadData has just reapplied.
            lkpCompany.EditValue = Nothing

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Maps 1 to 12 to a three-letter English month abbreviation used in generated titles; any
    ''' other number returns an empty string.
    ''' </summary>
    Function getMonthInStringForm(ByVal intMonth As Integer)
        Dim stringMonth As String = ""
        Select Case intMonth
            Case 1
                stringMonth = "Jan"
            Case 2
                stringMonth = "Feb"
            Case 3
                stringMonth = "Mar"
            Case 4
                stringMonth = "Apr"
            Case 5
                stringMonth = "May"
            Case 6
                stringMonth = "Jun"
            Case 7
                stringMonth = "Jul"
            Case 8
                stringMonth = "Aug"
            Case 9
                stringMonth = "Sep"
            Case 10
                stringMonth = "Oct"
            Case 11
                stringMonth = "Nov"
            Case 12
                stringMonth = "Dec"
        End Select
        Return stringMonth
    End Function

    Private Sub Closeform()
        ' Clears the shared reference to this form before closing it, then resets the main window
        ' caption.
        UIHelper.ManageECSchedule = Nothing
        Me.Close()
        UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub
    ''' <summary>
    ''' True refetches all schedules (argument 0) and rebinds the grid. In both cases the company
    ''' list is refreshed and the filter reapplied. Errors are rethrown so the calling handler can
    ''' show them.
    ''' </summary>
    Private Sub LoadData(ByVal blnLoadGriddata As Boolean)
        Try
            If blnLoadGriddata Then
                dtableEC = objEC.GetECSchedulesList(0)
                grdEC.DataSource = dtableEC
            End If


            ' The selected company is captured before the lookup's data source is replaced and
            ' written back afterwards. No selection, or an ID of 0, is not written back.
            Dim lngCompanyID As Long
            If Not lkpCompany.EditValue() Is Nothing Then
                lngCompanyID = lkpCompany.EditValue
            End If
            lkpCompany.Properties.DataSource = objEC.GetCompanies()
            If lngCompanyID > 0 Then
                lkpCompany.EditValue = lngCompanyID
            End If

            SetFilter()
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    Private Sub SetFilter()
        Try
            ' A positive company ID is appended into the filter expression; anything else clears
            ' the filter so every company's schedules show.
            If (Not lkpCompany.EditValue Is Nothing) And (lkpCompany.EditValue > 0) Then
                dtableEC.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue

            Else
                dtableEC.DefaultView.RowFilter = ""

            End If
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    Private Sub DeleteEcShcedule()
        ' Handles of all selected rows are taken once, before any delete, and the grid is not
        ' reloaded inside the loop.
        Dim aryRowHandles() As Integer = gvEC.GetSelectedRows()
        Dim i As Integer
        Dim strScheduleUsed As String = ""
        For i = 0 To aryRowHandles.Length - 1
            ' A False result marks a schedule that was not deleted. Its title is collected so that
            ' one message lists them all, and the remaining rows are still processed.
            If Not objEC.DeleteECSchedule(gvEC.GetRowCellValue(aryRowHandles(i), "PK_ECSheduleID")) Then
                strScheduleUsed = strScheduleUsed & gvEC.GetRowCellValue(aryRowHandles(i), "cScheduleTitle").ToString & vbNewLine
            End If
        Next
        ' Any collected title suppresses the success message, even if other rows were deleted.
        If strScheduleUsed.Length > 0 Then
            XtraMessageBox.Show("Following EC Sales List schedule(s) cannot be deleted, as EC Sales Details have been entered for these schedules -" + vbNewLine + strScheduleUsed, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            XtraMessageBox.Show("Record(s) deleted successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' After the reload the old handles no longer match the table, so the selection is cleared
        ' and moved to the first row when one exists.
        LoadData(True)
        gvEC.ClearSelection()
        If gvEC.RowCount > 0 Then
            gvEC.SelectRow(0)
        End If
    End Sub

    Private Sub gvVAT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        barbtnEditSchedule_ItemClick(Nothing, Nothing)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The side buttons delegate to the bar items, so each action has one code path.
        barbtnAddSchedule.PerformClick()
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        barbtnEditSchedule.PerformClick()
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        barbtnDeleteSchedule.PerformClick()
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Closeform()
    End Sub

    Private Sub btnAUtoGenerateSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAUtoGenerateSchedule.Click
        ' A separate business object is used for generation and disposed in Finally, independent
        ' of objEC.
        Dim objManageECSchedule As New clsManageECSchedule

        Try
            Dim dtStartFromDate As Date
            Dim dtEndToDate As Date

            Dim dtDueFromDate As Date
            Dim dtDueDateTo As Date
            Dim dtLastMonthOfcompany As DataTable
            Dim intDuration As Integer
            Dim intDuePeriod As Integer
            Dim dtNextMonthdate As Date
            Dim strScheduleTitle As String

            If Not IsNothing(lkpCompany.EditValue) Then

                If XtraMessageBox.Show("Do you want to generate schedule automatically for the company " + lkpCompany.Text + "?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim frm As New frmAutoGenerate
                    frm.ShowDialog()

                    ' A Duration of 0 is taken as a cancel, and nothing is generated.
                    If frm.Duration = 0 Then
                        frm.Dispose()
                        Exit Sub
                    End If

                    intDuration = frm.Duration
                    intDuePeriod = frm.DuePeriod
                    frm.Dispose()



                    dtLastMonthOfcompany = objManageECSchedule.GetLastMonthOfcompany(lkpCompany.EditValue)
                    Dim dt As DateTime

                    ' The first cell of the first row holds the company's latest stored month. A
                    ' missing table, no rows or a DBNull value falls back to asking the user for a
                    ' start date.
                    If Not IsNothing(dtLastMonthOfcompany) _
                                    AndAlso dtLastMonthOfcompany.Rows.Count > 0 AndAlso Not IsDBNull(dtLastMonthOfcompany.Rows(0)(0)) Then
                        dt = Convert.ToDateTime(dtLastMonthOfcompany.Rows(0)(0))
                        ' Formatting to yyyy-MM-dd and parsing back drops the time part.
                        Dim dateValue As Date = CDate(dt.ToString("yyyy-MM-dd"))
                        ' Adding a month and then subtracting that date's day number lands on the
                        ' last day of the original month, and the next line moves to the first day
                        ' of the following month. For example, 15 March becomes 15 April, minus 15
                        ' days is 31 March, plus one day is 1 April.
                        dtStartFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 1, dateValue).Day * -1), DateAdd(DateInterval.Month, 1, dateValue))
                        dtStartFromDate = dtStartFromDate.AddDays(1)
                    Else
                        Dim frmInputDate As New frmInputDate
                        frmInputDate.ShowDialog()
                        dt = frmInputDate.dDate
                        ' Year 1 is the default Date value and means no date was entered.
                        ' dtStartFromDate then keeps its default, and the year check below skips
                        ' generation.
                        If Not dt.Year = 1 Then
                            dtStartFromDate = frmInputDate.dDate
                        End If
                        frmInputDate.Dispose()
                        frmInputDate = Nothing


                    End If
                    If Not dtStartFromDate.Year = 1 Then
                        Try


                            ' dtNextMonthdate carries each period's start, and inside the loops
                            ' dtStartFromDate is reused as the period's end date.
                            dtNextMonthdate = dtStartFromDate

                            ' Duration minus one selects the period length. Durations 1, 2, 3, 6
                            ' and 12 give 12, 6, 4, 2 and 1 periods, each set spanning twelve
                            ' months. Any other duration inserts nothing but still reloads.
                            Select Case intDuration - 1
                                Case 0

                                    For i As Integer = 0 To 11


                                        dt = Convert.ToDateTime(dtNextMonthdate)
                                        Dim dateValue As Date = CDate(dt.ToString("yyyy-MM-dd"))
                                        ' Period end is the last day of the start's month, found
                                        ' with the same add-a-month-minus-its-day step: 1 April
                                        ' gives 1 May minus one day, which is 30 April. The due
                                        ' date adds DuePeriod months to the end and snaps to that
                                        ' month's last day, so 30 April plus one month is 30 May,
                                        ' which becomes 31 May.
                                        dtStartFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 1, dateValue).Day * -1), DateAdd(DateInterval.Month, 1, dateValue))
                                        dtDueFromDate = dtStartFromDate.AddMonths(intDuePeriod)
                                        dtDueFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 1, dtDueFromDate).Day * -1), DateAdd(DateInterval.Month, 1, dtDueFromDate))
                                        ' Titles join the company text with the end month's
                                        ' abbreviation and year.
                                        strScheduleTitle = lkpCompany.Text + " " & getMonthInStringForm(dtStartFromDate.Month) & " " & dtStartFromDate.Year
                                        ' Each period is saved with key 0, the same key the add
                                        ' path gives the master dialog. It passes the period
                                        ' start, end and due dates.
                                        objManageECSchedule.InsertUpdateECSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtNextMonthdate, dtStartFromDate, dtDueFromDate, "")
                                        ' Stepping from the previous start keeps its day of month.
                                        ' AddMonths clamps, though, so a start on the 31st becomes
                                        ' the 28th or 29th after February and stays there.
                                        dtNextMonthdate = dtNextMonthdate.AddMonths(1)
                                    Next
                                Case 1
                                    For i As Integer = 0 To 5


                                        dt = Convert.ToDateTime(dtNextMonthdate)
                                        Dim dateValue As Date = CDate(dt.ToString("yyyy-MM-dd"))
                                        ' For two-month periods, 1 April plus two months is 1
                                        ' June, minus one day gives 31 May.
                                        dtStartFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 2, dateValue).Day * -1), DateAdd(DateInterval.Month, 2, dateValue))
                                        dtDueFromDate = dtStartFromDate.AddMonths(intDuePeriod)
                                        dtDueFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 1, dtDueFromDate).Day * -1), DateAdd(DateInterval.Month, 1, dtDueFromDate))
                                        strScheduleTitle = lkpCompany.Text + " " & getMonthInStringForm(dtStartFromDate.Month) & " " & dtStartFromDate.Year
                                        objManageECSchedule.InsertUpdateECSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtNextMonthdate, dtStartFromDate, dtDueFromDate, "")
                                        dtNextMonthdate = dtNextMonthdate.AddMonths(2)
                                    Next

                                Case 2
                                    For i As Integer = 0 To 3


                                        dt = Convert.ToDateTime(dtNextMonthdate)
                                        Dim dateValue As Date = CDate(dt.ToString("yyyy-MM-dd"))
                                        ' For quarters, 1 April gives 30 June; with a DuePeriod of
                                        ' 1, the due date is 30 July snapped to 31 July.
                                        dtStartFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 3, dateValue).Day * -1), DateAdd(DateInterval.Month, 3, dateValue))
                                        dtDueFromDate = dtStartFromDate.AddMonths(intDuePeriod)
                                        dtDueFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 1, dtDueFromDate).Day * -1), DateAdd(DateInterval.Month, 1, dtDueFromDate))
                                        strScheduleTitle = lkpCompany.Text + " " & getMonthInStringForm(dtStartFromDate.Month) & " " & dtStartFromDate.Year
                                        objManageECSchedule.InsertUpdateECSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtNextMonthdate, dtStartFromDate, dtDueFromDate, "")
                                        dtNextMonthdate = dtNextMonthdate.AddMonths(3)
                                    Next
                                Case 5
                                    For i As Integer = 0 To 1


                                        dt = Convert.ToDateTime(dtNextMonthdate)
                                        Dim dateValue As Date = CDate(dt.ToString("yyyy-MM-dd"))
                                        ' For half-years, 1 April gives 30 September, and two
                                        ' periods cover the year.
                                        dtStartFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 6, dateValue).Day * -1), DateAdd(DateInterval.Month, 6, dateValue))
                                        dtDueFromDate = dtStartFromDate.AddMonths(intDuePeriod)
                                        dtDueFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 1, dtDueFromDate).Day * -1), DateAdd(DateInterval.Month, 1, dtDueFromDate))
                                        strScheduleTitle = lkpCompany.Text + " " & getMonthInStringForm(dtStartFromDate.Month) & " " & dtStartFromDate.Year
                                        objManageECSchedule.InsertUpdateECSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtNextMonthdate, dtStartFromDate, dtDueFromDate, "")
                                        dtNextMonthdate = dtNextMonthdate.AddMonths(6)
                                    Next

                                Case 11
                                    dt = Convert.ToDateTime(dtNextMonthdate)

                                    Dim dateValue As Date = CDate(dt.ToString("yyyy-MM-dd"))
                                    ' The annual case makes a single period, so there is no loop;
                                    ' 1 April gives 31 March of the next year.
                                    dtStartFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 12, dateValue).Day * -1), DateAdd(DateInterval.Month, 12, dateValue))
                                    dtDueFromDate = dtStartFromDate.AddMonths(intDuePeriod)
                                    dtDueFromDate = DateAdd(DateInterval.Day, (DateAdd(DateInterval.Month, 1, dtDueFromDate).Day * -1), DateAdd(DateInterval.Month, 1, dtDueFromDate))

                                    strScheduleTitle = lkpCompany.Text + " " & getMonthInStringForm(dtStartFromDate.Month) & " " & dtStartFromDate.Year
                                    objManageECSchedule.InsertUpdateECSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtNextMonthdate, dtStartFromDate, dtDueFromDate, "")


                            End Select
                            ' This reload is reached only when every insert succeeded. On an error
                            ' the message is shown and the grid is not refreshed, and this method
                            ' does not remove periods saved before the failure.
                            LoadData(True)
                        Catch ex As Exception
                            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            Else
                XtraMessageBox.Show("Please select company for which schedule has to be generated.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objManageECSchedule.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Double-click goes through the edit button, so the same selection check and dialog apply.
    ''' </summary>
    Private Sub grdEC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEC.DoubleClick
        barbtnEditSchedule.PerformClick()
    End Sub
End Class
