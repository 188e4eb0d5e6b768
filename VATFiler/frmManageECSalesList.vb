Imports System.Data.Common
Imports VATFiler.OnlineVATReturn.BIZ

Public Class frmManageECSalesList

    ''' <summary>
    ''' Holds the schedules bound to grdVAT; it is replaced on every LoadData(True), and its
    ''' DefaultView carries the company RowFilter that SetFilter and lkpCompany_EditValueChanged
    ''' set.
    ''' </summary>
    Dim dtableEC As New DataTable
    Dim IsLinkToSageCompany As Boolean = False
    Dim CompanyId As Integer = 0
    Dim objVAT As New clsSubmitVatReturn
    Dim objEC As New clsManageECSalesList
    ''' <summary>
    ''' Stores the grid's focused row handle before a dialog opens, so focus can be put back after
    ''' the grid is rebound; a handle is a row position, so after a reload it may point to a
    ''' different record.
    ''' </summary>
    Dim intOldRowHandle As Integer

    Private Sub frmManageECSalesList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' False fills only the company lookup; the grid stays unbound until a company is
            ' picked or Show All is clicked.
            LoadData(False)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, 
                                                       Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' When blnLoadGriddata is True, this refetches all schedules and rebinds the grid. It always
    ''' reloads the company list, restores the earlier company choice and reapplies the filter;
    ''' errors are rethrown to the caller's message box.
    ''' </summary>
    Private Sub LoadData(ByVal blnLoadGriddata As Boolean)
        Dim lngCompanyId As Long
        Try
            If (blnLoadGriddata) Then
                dtableEC = objEC.GetSchedulesListforEC
                grdVAT.DataSource = dtableEC
            End If
            ' The current company is read before the lookup's DataSource is replaced, so the same
            ' choice can be put back afterwards.
            If Not (lkpCompany.EditValue Is Nothing) Then
                lngCompanyId = lkpCompany.EditValue
            End If

            lkpCompany.Properties.DataSource = objEC.GetCompanies()
            ' Only a positive id is restored, so 0 or no choice leaves the lookup empty; for
            ' example, company 3 chosen before the reload is set to 3 again.
            If (lngCompanyId > 0) Then
                lkpCompany.EditValue = lngCompanyId
            End If
            SetFilter()
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Sub

    Private Sub SetFilter()
        Try
            ' A positive company value gives a filter such as "FK_CompanyID = 5". Any other value
            ' clears the filter so every schedule shows.
            If Not (lkpCompany.EditValue Is Nothing) And lkpCompany.EditValue > 0 Then
                dtableEC.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
            Else
                dtableEC.DefaultView.RowFilter = ""
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        ' The grid is reloaded first, and then the company choice is cleared; if the value
        ' changes, EditValueChanged also clears the row filter.
        LoadData(True)
        lkpCompany.EditValue = Nothing
    End Sub

    Private Sub BarbtnAddECSchedule_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
         Handles BarbtnAddECSchedule.ItemClick
        Dim objECSchedule As New frmECScheduleMaster
        Try
            intOldRowHandle = gvEC.FocusedRowHandle
            objECSchedule.ECScheduleID = 0
            objECSchedule.ShowDialog()
            LoadData(True)
            If intOldRowHandle >= 0 Then
                gvEC.FocusedRowHandle = intOldRowHandle
            End If
            ' The handler is called directly with Nothing arguments to reapply the company filter
            ' after the reload; for a positive company it reloads the grid once more.
            lkpCompany_EditValueChanged(Nothing, Nothing)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, 
                                                       Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The schedule dialog is disposed in Finally, so it is released even when the reload
            ' throws.
            objECSchedule.Dispose()
        End Try
    End Sub

    Private Sub barbtnAddECSales_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
         Handles barbtnAddECSales.ItemClick
        Try
            ' A negative FocusedRowHandle means no data row is focused; an empty grid or no focus
            ' gets the warning instead.
            If gvEC.RowCount > 0 And gvEC.FocusedRowHandle >= 0 Then
                intOldRowHandle = gvEC.FocusedRowHandle
                Dim objECSale As New frmECSalesList
                objECSale.ECScheduleID = gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID")
                objECSale.IsLinkedToSageCompany = gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "IsLinkToSageCompany")
                ' The sales form opens as new only when CheckECSubMitted reports False for this
                ' schedule.
                If Not objEC.CheckECSubMitted(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID")) Then
                    objECSale.IsNew = True
                Else
                    objECSale.IsNew = False
                End If

                ' CInt throws if FK_CompanyID is DBNull, and the Catch below turns that into an
                ' error box.
                objECSale.VATCompanyID = CInt(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "FK_CompanyID"))
                objECSale.ShowDialog()
                objECSale.Dispose()
                LoadData(True)
                If intOldRowHandle >= 0 Then
                    gvEC.FocusedRowHandle = intOldRowHandle
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record to update.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, 
                                                       Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the shared UIHelper reference to this form before closing and sets the main window
    ''' caption back.
    ''' </summary>
    Private Sub CloseForm()
        UIHelper.ManageECSalesSchedule = Nothing
        Me.Close()
        UIHelper.frmMainOnlineVAT.lblCaption.Text = "VAT Filer"
    End Sub

    ''' <summary>
    ''' A positive company reloads the grid and filters it to that company. Zero does nothing, and
    ''' Nothing clears the filter so all rows show.
    ''' </summary>
    Private Sub lkpCompany_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkpCompany.EditValueChanged
        Try
            If Not (lkpCompany.EditValue Is Nothing) Then
                If (lkpCompany.EditValue > 0) Then
                    LoadData(True)
                    dtableEC.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
                End If
            Else
                dtableEC.DefaultView.RowFilter = ""
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, 
                                                       Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
        CloseForm()
    End Sub

    Private Sub barbtnEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnEdit.ItemClick
        Try
            If gvEC.RowCount > 0 And gvEC.FocusedRowHandle >= 0 Then
                ' This is the reverse of the add path: editing is allowed only when
                ' CheckECSubMitted is True; otherwise an information message is shown.
                If objEC.CheckECSubMitted(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID")) Then

                    ' A company for which IsLinkedCompany returns False stops here with a warning,
                    ' and no form is opened.
                    If objVAT.IsLinkedCompany(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "FK_CompanyID")) = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Selected company is not linked to pastel\evolution company.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        intOldRowHandle = gvEC.FocusedRowHandle
                        Dim objECSale As New frmECSalesList
                        objECSale.ECScheduleID = gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID")
                        objECSale.IsLinkedToSageCompany = gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "IsLinkToSageCompany")
                        objECSale.IsNew = False
                        objECSale.VATCompanyID = CInt(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "FK_CompanyID"))
                        ' If any non-error submission row exists for the schedule, the sales form
                        ' opens read-only.
                        If (isECSalesSubmitted(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID"))) Then
                            objECSale.OpenReadOnly = True
                        End If
                        objECSale.ShowDialog()
                        objECSale.Dispose()
                        LoadData(True)
                        If intOldRowHandle >= 0 Then
                            gvEC.FocusedRowHandle = intOldRowHandle
                        End If
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("EC Sales details are not entered for selected schedule.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record to update.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, 
                                                       Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub grdVAT_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdVAT.DoubleClick
        ' A double-click takes the same path as the Add EC Sales bar item, including its checks
        ' for a selected row.
        Me.barbtnAddECSales.PerformClick()
    End Sub

    ''' <summary>
    ''' This has no declared return type, so it returns Object. It returns True when at least one
    ''' TrnECSalesSubmitted row for the id has a status other than 'error'. With no SQLite
    ''' connection string it returns Nothing, which callers' If treats as False. Callers pass the
    ''' schedule's PK_ECSheduleID here.
    ''' </summary>
    Private Function isECSalesSubmitted(ByVal FK_EcSalesID As Integer)
        Dim _count As Integer
        Dim DtableData As New DataTable
        Try
            If (Common._sqliteConnectionString = Nothing) Or (Common._sqliteConnectionString = String.Empty) Then Return Nothing

            Dim sqliteCmd As DbCommand = DataAccessLayer.GetCommand(Common._sqliteProviderName)
            Dim SQL As String = String.Empty

            ' The integer is joined into the text; for example, id 12 gives "... FK_ECSalesID = 12
            ' And cStatus <> 'error'". Rows marked 'error' are not counted, so a failed submission
            ' does not make the form read-only.
            SQL = "Select COUNT(*) FROM TrnECSalesSubmitted Where FK_ECSalesID = " & FK_EcSalesID & " And cStatus <> 'error'"
            sqliteCmd.CommandText = SQL
            ' In ADO.NET, a CommandTimeout of 0 means the command waits with no time limit.
            sqliteCmd.CommandTimeout = 0
            sqliteCmd.CommandType = CommandType.Text

            _count = DataAccessLayer.ExecuteScalar(sqliteCmd, Common._sqliteProviderName)
            ' DataAccessLayer reports failures through ErrorMessage instead of throwing, so a
            ' non-empty message is turned into an exception here.
            If DataAccessLayer.ErrorMessage <> String.Empty Then
                Throw New Exception(DataAccessLayer.ErrorMessage)
            End If


            If _count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CloseForm()
    End Sub

    ''' <summary>
    ''' The btnAddEC button forwards to the Add EC Sales bar item, so its selection checks and
    ''' dialog logic stay in one place.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEC.Click
        Me.barbtnAddECSales.PerformClick()
    End Sub

    Private Sub btnHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        ' Each form button from here on triggers its matching bar item through PerformClick, so
        ' buttons and toolbar share one handler.
        Me.BarBtnHistory.PerformClick()
    End Sub

    Private Sub btnAddSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSchedule.Click
        Me.BarbtnAddECSchedule.PerformClick()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Me.barbtnEdit.PerformClick()
    End Sub

End Class
