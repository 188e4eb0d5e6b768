''' <summary>
''' Lists VAT schedules in a grid, narrows them by the company picked in a lookup, and opens dialogs
''' to add, edit, delete or auto-generate schedules. Data comes from clsManageVATSchedule into
''' dtableVAT, which is bound to grdVAT. Company filtering is done on the table's DefaultView rather
''' than by re-querying. Because LoadData may swap in a new table, it ends by calling SetFilter, and
''' each dialog handler reloads and then re-runs the company handler. The shared objVAT serves every
''' handler and is disposed when the form closes; auto-generation uses its own instance.
''' </summary>
Public Class frmManageVATSchedule
    ''' <summary>
    ''' Holds the schedules for all companies, fetched with argument 0. The company lookup only
    ''' changes its DefaultView.RowFilter, so every company's rows stay in memory.
    ''' </summary>
    Dim dtableVAT As New DataTable()
    ''' <summary>
    ''' Shared by every handler and disposed in FormClosing, so nothing may use it after the form
    ''' starts closing.
    ''' </summary>
    Dim objVAT As New clsManageVATSchedule
    ''' <summary>
    ''' Row handle that had focus before a dialog opened, restored after the reload. It is a grid
    ''' position, not a record key, so it lands on whatever row now sits at that position.
    ''' </summary>
    Dim intOldRowHandle As Integer

    Private Sub frmManageVATSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Passing False fills only the company lookup, so the grid stays empty until a company
            ' is chosen or Show All is pressed.
            LoadData(False)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        Closeform()
    End Sub
    Private Sub barbtnAddSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnAddSchedule.ItemClick
        Dim fSchdle As New frmScheduleMaster
        Try
            intOldRowHandle = gvVAT.FocusedRowHandle
            ' 0 is the same ID the auto-generate path passes to InsertUpdateVATSchedules when it
            ' creates new rows.
            fSchdle.VATScheduleID = 0

            fSchdle.ShowDialog()
            ' The dialog may have saved changes, so the list is reloaded before the company filter
            ' is reapplied.
            LoadData(True)
            ' Calling the handler directly with no sender reapplies the company filter, and
            ' reloads again when a company is selected.
            lkpCompany_EditValueChanged(Nothing, Nothing)
            ' A negative handle means no data row had focus, so focus is left where the reload put
            ' it.
            If intOldRowHandle >= 0 Then gvVAT.FocusedRowHandle = intOldRowHandle
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            fSchdle.Dispose()
        End Try
    End Sub
    Private Sub lkpCompany_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkpCompany.EditValueChanged
        Try
            If Not lkpCompany.EditValue Is Nothing Then
                ' Late-bound comparison. A company value of zero or less changes nothing and keeps
                ' the current filter.
                If lkpCompany.EditValue > 0 Then
                    LoadData(True)
                    ' Builds the filter by concatenation, so company 5 gives "FK_CompanyID = 5".
                    ' The column name must match the table that GetVatSchedulesList returns.
                    dtableVAT.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
                End If
            Else
                ' Clearing the lookup removes the filter, so rows for every company show again.
                dtableVAT.DefaultView.RowFilter = ""
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub barbtnEditSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnEditSchedule.ItemClick 'Edit schedule
        Dim fSchdle As New frmScheduleMaster
        Try

            ' Both a non-empty grid and a focused data row are needed, because the ID is read from
            ' the focused handle.
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then
                'For setting the cursor 
                intOldRowHandle = gvVAT.FocusedRowHandle
                ' The column name is spelled "PK_VatSheduleID" in the data source and must be kept
                ' exactly as written here.
                fSchdle.VATScheduleID = gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatSheduleID")

                'Checking Whether The VAT Schedule is Submitted or not
                If objVAT.CheckRecordUsed(gvVAT.GetRowCellValue(gvVAT.FocusedRowHandle, "PK_VatSheduleID")) Then
                    ' Mapping is inverted: a True from CheckRecordUsed sends VATSubmited = False
                    ' to the dialog, and False sends True.
                    fSchdle.VATSubmited = False
                Else
                    fSchdle.VATSubmited = True
                End If
                fSchdle.ShowDialog()
                LoadData(True)
                lkpCompany_EditValueChanged(Nothing, Nothing)
                If intOldRowHandle >= 0 Then gvVAT.FocusedRowHandle = intOldRowHandle
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record to edit.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            fSchdle.Dispose()
        End Try
    End Sub
    Private Sub barbtnDeleteSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnDeleteSchedule.ItemClick
        Try
            ' The check looks only at the focused row, but the deletion acts on every selected
            ' row.
            If gvVAT.RowCount > 0 And gvVAT.FocusedRowHandle >= 0 Then

                ' Nothing is deleted unless the user answers Yes.
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete selected record(s)?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    DeleteSelectedVatSchedules()
                End If

            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record to delete.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub frmManageVATSchedule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Runs on every close path, including Closeform, so the shared data object is released
            ' exactly once per form instance.
            objVAT.Dispose()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        Try
            ' Reloads before clearing the lookup. Clearing raises EditValueChanged, whose Nothing
            ' branch empties the row filter.
            LoadData(True)
            lkpCompany.EditValue = Nothing
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
#Region "UDF"
Partial Public Class frmManageVATSchedule

    ''' <summary>
    ''' Clears the shared form reference held in UIHelper, closes the form, then resets the main
    ''' window caption.
    ''' </summary>
    Private Sub Closeform()
        OnlineVATReturn.BIZ.UIHelper.ManageVATSchedule = Nothing
        Me.Close()
        OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"

    End Sub

    ''' <summary>
    ''' When blnLoadGriddata is True, re-fetches the full list and rebinds the grid. In either case
    ''' it refreshes the company list and reapplies the filter. Errors are rethrown so the calling
    ''' handler shows them.
    ''' </summary>
    Private Sub LoadData(ByVal blnLoadGriddata As Boolean)
        Dim lngCompanyID As Long
        Try
            If blnLoadGriddata = True Then
                dtableVAT = objVAT.GetVatSchedulesList(0)
                grdVAT.DataSource = dtableVAT
            End If
            ' The selected company is saved before the lookup's data source is replaced, so it can
            ' be reselected afterwards.
            If Not lkpCompany.EditValue Is Nothing Then lngCompanyID = CLng(lkpCompany.EditValue)
            lkpCompany.Properties.DataSource = objVAT.GetCompanies()
            ' Zero means no company was selected, and the lookup is left as the new data source
            ' sets it.
            If lngCompanyID > 0 Then
                lkpCompany.EditValue = lngCompanyID
            End If
            SetFilter()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A positive company ID limits the view to that company; any other value shows all rows.
    ''' </summary>
    Private Sub SetFilter()
        Try
            If Not lkpCompany.EditValue Is Nothing And lkpCompany.EditValue > 0 Then
                dtableVAT.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
            Else
                dtableVAT.DefaultView.RowFilter = ""
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Tries to delete every selected row and collects the titles of those DeleteVATSchedule
    ''' refuses. It reports the outcome in one message, then reloads.
    ''' </summary>
    Private Sub DeleteSelectedVatSchedules()
        ' Handles are taken before any deletion. The grid is not reloaded inside the loop, so they
        ' still point to the same rows while titles are read.
        Dim intselectedrowHandles() As Integer = gvVAT.GetSelectedRows()
        Dim intRowCount As Integer
        Dim stbRecordCannotDelete As String = ""

        For intRowCount = 0 To intselectedrowHandles.Length - 1
            ' A False result means the schedule was kept, and the message below states that VAT
            ' details exist for it.
            If Not objVAT.DeleteVATSchedule(gvVAT.GetRowCellValue(intselectedrowHandles(intRowCount), "PK_VatSheduleID")) Then
                ' Titles are separated by line breaks, so a non-empty string means at least one
                ' row was kept.
                stbRecordCannotDelete = stbRecordCannotDelete & gvVAT.GetRowCellValue(intselectedrowHandles(intRowCount), "cScheduleTitle").ToString & vbCrLf
            End If
        Next

        If stbRecordCannotDelete.Length > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Following VAT schedule(s) cannot be deleted, as VAT details have been entered for these schedules -" & vbCrLf & stbRecordCannotDelete, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Record(s) deleted successfully.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' After the reload, the old selection is dropped and the first row is selected, if any
        ' rows remain.
        LoadData(True)
        gvVAT.ClearSelection()
        If gvVAT.RowCount > 0 Then
            gvVAT.SelectRow(0)
        End If
    End Sub

    Private Sub gvVAT_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvVAT.DoubleClick
        ' A double-click opens the focused row for editing, with the same checks as the toolbar
        ' button.
        barbtnEditSchedule_ItemClick(Nothing, Nothing)
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The plain buttons delegate to the toolbar items, so both share a single handler path.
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
    ''' <summary>
    ''' Turns 1 to 12 into a three-letter English month abbreviation, so 3 gives "Mar". Any other
    ''' value returns an empty string. There is no As clause, so the result is typed Object.
    ''' </summary>
    Function getMonthInStringForm(ByVal intMonth As Integer)
        Dim strMonthName As String = ""
        Select Case intMonth
            Case 1
                strMonthName = "Jan"
            Case 2
                strMonthName = "Feb"
            Case 3
                strMonthName = "Mar"
            Case 4
                strMonthName = "Apr"
            Case 5
                strMonthName = "May"
            Case 6
                strMonthName = "Jun"
            Case 7
                strMonthName = "Jul"
            Case 8
                strMonthName = "Aug"
            Case 9
                strMonthName = "Sep"
            Case 10
                strMonthName = "Oct"
            Case 11
                strMonthName = "Nov"
            Case 12
                strMonthName = "Dec"
        End Select
        Return strMonthName
    End Function


    ''' <summary>
    ''' Bulk-creates one year of schedules for the selected company. Period length and due offset
    ''' come from frmAutoGenerate. Generation starts the day after the company's last stored month,
    ''' or on a date the user enters.
    ''' </summary>
    Private Sub btnAUtoGenerateSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAUtoGenerateSchedule.Click
        ' Separate data object for this run, disposed in Finally whatever the outcome.
        Dim objScheduleMaster As New clsManageVATSchedule
        Try
            If Not IsNothing(lkpCompany.EditValue) Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to generate schedule automatically for the company " & lkpCompany.Text & "?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    'Get duration and Due date vaue
                    Dim objAutoGenerate As New frmAutoGenerate
                    objAutoGenerate.ShowDialog()
                    Dim intDuration As Integer = objAutoGenerate.Duration
                    Dim intDuePeriod As Integer = objAutoGenerate.DuePeriod
                    ' Duration and DuePeriod are read before Dispose. A Duration of 0 ends the run
                    ' with nothing inserted.
                    objAutoGenerate.Dispose()
                    If intDuration = 0 Then Exit Sub

                    'Get last month from Table
                    Dim dtblMonth As DataTable = CType(objScheduleMaster.GetLastMonthOfcompany(lkpCompany.EditValue), DataTable)
                    Dim dtStartMonth As Date
                    Dim dtStartDate As Date
                    ' Takes the stored value only when a table came back with a non-null first
                    ' cell; otherwise the user is asked for a start date.
                    If Not (IsNothing(dtblMonth) OrElse dtblMonth.Rows.Count <= 0 OrElse IsDBNull(dtblMonth.Rows(0)(0))) Then
                        dtStartMonth = Convert.ToDateTime(dtblMonth.Rows(0)(0))
                        ' The round trip through a "yyyy-MM-dd" string drops any time of day.
                        dtStartMonth = CType(dtStartMonth.ToString("yyyy-MM-dd"), Date)
                        ' Going one month forward and then back by that date's day number gives
                        ' the last day of the stored month. For a value on the 31st, the next
                        ' month clamps to the 30th, and 30 days back is still the stored month's
                        ' last day.
                        dtStartDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 1, dtStartMonth).Day, DateAdd(DateInterval.Month, 1, dtStartMonth))
                        ' The day after that month ends, the first of the following month, becomes
                        ' the start of the new schedules.
                        dtStartDate = dtStartDate.AddDays(1)
                    Else
                        Dim frmInputDate As New frmInputDate
                        frmInputDate.ShowDialog()
                        ' Year 1 is the default Date value, which means no date was entered. The
                        ' start stays unset, and the check below then skips generation.
                        If frmInputDate.dDate.Year <> 1 Then
                            dtStartDate = frmInputDate.dDate
                        End If
                        frmInputDate.Dispose()
                    End If

                    'Call Insert function by looping
                    If Not dtStartDate.Year = 1 Then
                        Try
                            Dim dtStartDate1 As Date
                            Dim dtEndDate As Date
                            Dim dtDueDate As Date
                            Dim strScheduleTitle As String
                            Dim inti, intj, intk, intl As Integer
                            dtStartDate1 = dtStartDate

                            ' Each case covers twelve months: 12 monthly, 6 two-monthly, 4
                            ' quarterly, 2 half-yearly or 1 yearly period. Any other duration
                            ' inserts nothing but still reloads.
                            Select Case intDuration
                                Case 1
                                    For inti = 0 To 11
                                        dtStartMonth = Convert.ToDateTime(dtStartDate1)
                                        dtStartMonth = CType(dtStartMonth.ToString("yyyy-MM-dd"), Date)
                                        ' The period end is the last day of the start's month,
                                        ' because one month forward and back by that date's day
                                        ' lands there. A user start on day 10 gives a period from
                                        ' day 10 to that month's end.
                                        dtEndDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 1, dtStartMonth).Day, DateAdd(DateInterval.Month, 1, dtStartMonth))

                                        ' The due date moves DuePeriod months past the end, and
                                        ' the next line snaps it to the last day of that month. An
                                        ' end on the 31st with DuePeriod 1 first clamps to the
                                        ' 30th, then becomes that month's last day.
                                        dtDueDate = dtEndDate.AddMonths(intDuePeriod)
                                        dtDueDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 1, dtDueDate).Day, DateAdd(DateInterval.Month, 1, dtDueDate))
                                        ' The title is the lookup's company text, the end month's
                                        ' abbreviation and the end year.
                                        strScheduleTitle = lkpCompany.Text & " " & getMonthInStringForm(dtEndDate.Month) & " " & dtEndDate.Year
                                        objScheduleMaster.InsertUpdateVATSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtStartDate1, dtEndDate, dtDueDate, "")
                                        ' The next start keeps the same day number one month
                                        ' later, so the periods stay consecutive only when
                                        ' generation starts on the 1st.
                                        dtStartDate1 = dtStartDate1.AddMonths(1)
                                    Next inti
                                Case 2
                                    For intj = 0 To 5
                                        dtStartMonth = Convert.ToDateTime(dtStartDate1)
                                        dtStartMonth = CType(dtStartMonth.ToString("yyyy-MM-dd"), Date)
                                        ' With 2 months, the end is the last day of the month
                                        ' after the start's month.
                                        dtEndDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 2, dtStartMonth).Day, DateAdd(DateInterval.Month, 2, dtStartMonth))
                                        dtDueDate = dtEndDate.AddMonths(intDuePeriod)
                                        dtDueDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 1, dtDueDate).Day, DateAdd(DateInterval.Month, 1, dtDueDate))
                                        strScheduleTitle = lkpCompany.Text & " " & getMonthInStringForm(dtEndDate.Month) & " " & dtEndDate.Year
                                        objScheduleMaster.InsertUpdateVATSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtStartDate1, dtEndDate, dtDueDate, "")
                                        dtStartDate1 = dtStartDate1.AddMonths(2)
                                    Next intj
                                Case 3
                                    For intk = 0 To 3
                                        dtStartMonth = Convert.ToDateTime(dtStartDate1)
                                        dtStartMonth = CType(dtStartMonth.ToString("yyyy-MM-dd"), Date)
                                        ' With 3 months, each period ends on the last day of the
                                        ' second month after the start's month.
                                        dtEndDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 3, dtStartMonth).Day, DateAdd(DateInterval.Month, 3, dtStartMonth))
                                        dtDueDate = dtEndDate.AddMonths(intDuePeriod)
                                        dtDueDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 1, dtDueDate).Day, DateAdd(DateInterval.Month, 1, dtDueDate))
                                        strScheduleTitle = lkpCompany.Text & " " & getMonthInStringForm(dtEndDate.Month) & " " & dtEndDate.Year
                                        objScheduleMaster.InsertUpdateVATSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtStartDate1, dtEndDate, dtDueDate, "")
                                        dtStartDate1 = dtStartDate1.AddMonths(3)
                                    Next intk
                                Case 6
                                    For intl = 0 To 1
                                        dtStartMonth = Convert.ToDateTime(dtStartDate1)
                                        dtStartMonth = CType(dtStartMonth.ToString("yyyy-MM-dd"), Date)
                                        ' With 6 months, two periods cover the year, each ending
                                        ' on the last day of the fifth month after its start
                                        ' month.
                                        dtEndDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 6, dtStartMonth).Day, DateAdd(DateInterval.Month, 6, dtStartMonth))
                                        dtDueDate = dtEndDate.AddMonths(intDuePeriod)
                                        dtDueDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 1, dtDueDate).Day, DateAdd(DateInterval.Month, 1, dtDueDate))
                                        strScheduleTitle = lkpCompany.Text & " " & getMonthInStringForm(dtEndDate.Month) & " " & dtEndDate.Year
                                        objScheduleMaster.InsertUpdateVATSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtStartDate1, dtEndDate, dtDueDate, "")
                                        dtStartDate1 = dtStartDate1.AddMonths(6)
                                    Next intl
                                Case 12
                                    dtStartMonth = Convert.ToDateTime(dtStartDate1)
                                    dtStartMonth = CType(dtStartMonth.ToString("yyyy-MM-dd"), Date)
                                    ' One period ends on the last day of the eleventh month after
                                    ' the start's month.
                                    dtEndDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 12, dtStartMonth).Day, DateAdd(DateInterval.Month, 12, dtStartMonth))
                                    dtDueDate = dtEndDate.AddMonths(intDuePeriod)
                                    dtDueDate = DateAdd(DateInterval.Day, -DateAdd(DateInterval.Month, 1, dtDueDate).Day, DateAdd(DateInterval.Month, 1, dtDueDate))
                                    strScheduleTitle = lkpCompany.Text & " " & getMonthInStringForm(dtEndDate.Month) & " " & dtEndDate.Year
                                    objScheduleMaster.InsertUpdateVATSchedules(0, strScheduleTitle, lkpCompany.EditValue, dtStartDate1, dtEndDate, dtDueDate, "")
                            End Select
                            ' Reloads so the new schedules show under the current company filter.
                            LoadData(True)
                        Catch exGenerate As Exception
                            DevExpress.XtraEditors.XtraMessageBox.Show(exGenerate.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Reloads even on failure, so schedules inserted before the error
                            ' still appear.
                            LoadData(True)
                        End Try
                    End If
                End If

            Else
                ' Generation needs a selected company, because its ID and display text go into
                ' every inserted schedule.
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select company for which schedule has to be generated.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objScheduleMaster.Dispose()
        End Try
    End Sub

End Class
#End Region
