' Form for creating or editing one VAT schedule: a title, a company, start, end and due dates, and
' free-text details. The caller sets VATScheduleID, and VATSubmited for read-only viewing, before
' the form loads. On load, LoadData fills the company lookup and then either copies the stored
' schedule into the editors or defaults to the current month. On Save, CheckValidation snaps the
' dates to whole months, checks their order and asks objVAT about overlapping periods; only then
' does SaveData write the record and close the form.
Imports DevExpress.XtraEditors

Public Class frmScheduleMaster
    ''' <summary>
    ''' Holds the schedule rows fetched in LoadData; only the first row is read.
    ''' </summary>
    Dim dTableVat As DataTable
    ''' <summary>
    ''' Shared data object behind every lookup, period check and write on this form.
    ''' </summary>
    Dim objVAT As New clsManageVATSchedule
    Dim blnKeyPressed As Boolean
    Private _intVatScheduleID As Integer
    Private _blnVatSubmited As Boolean

    ''' <summary>
    ''' A value above zero puts the form in edit mode; zero means a new schedule. It must be set
    ''' before Load, because LoadData reads it once.
    ''' </summary>
    Public Property VATScheduleID() As Integer
        Get
            Return _intVatScheduleID
        End Get
        Set(value As Integer)
            _intVatScheduleID = value
        End Set
    End Property

    ''' <summary>
    ''' When True in edit mode, every editor and the Save button are disabled after the record is
    ''' shown.
    ''' </summary>
    Public Property VATSubmited As Boolean
        Get
            Return _blnVatSubmited
        End Get
        Set(value As Boolean)
            _blnVatSubmited = value
        End Set
    End Property

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmScheduleMaster_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Try
                ' Any failure while loading is shown as an error box and the form stays open with
                ' whatever was filled so far.
                Call LoadData()
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadData()
        Try
            lkpCompany.Properties.DataSource = objVAT.GetCompanies
            ' If the ID has no matching row, the editors keep their designer values and no month
            ' defaults are applied.
            If VATScheduleID > 0 Then
                dTableVat = objVAT.GetVatSchedules(VATScheduleID)

                If dTableVat.Rows.Count > 0 Then
                    txtScheduleTitle.Text = dTableVat.Rows(0)("cScheduleTitle")
                    lkpCompany.EditValue = CLng(dTableVat.Rows(0)("FK_CompanyID"))
                    dteStartDate.EditValue = dTableVat.Rows(0)("dStartDate")
                    dteEndDate.EditValue = dTableVat.Rows(0)("dEndDate")
                    dteDueDate.EditValue = dTableVat.Rows(0)("dDueDate")
                    txtDetails.Text = dTableVat.Rows(0)("cOtherDetails")

                    If VATSubmited Then
                        txtScheduleTitle.Enabled = False
                        lkpCompany.Enabled = False
                        dteStartDate.Enabled = False
                        dteEndDate.Enabled = False
                        dteDueDate.Enabled = False
                        txtDetails.Enabled = False
                        btnSave.Enabled = False
                    End If
                End If
            Else
                ' A new schedule defaults to the current month: start on day 1, and end and due on
                ' the last day, found by adding one month to day 1 and stepping back one day.
                dteStartDate.EditValue = New DateTime(Now.Year, Now.Month, 1)
                dteEndDate.EditValue = New DateTime(Now.Year, Now.Month, 1).AddMonths(1).AddDays(-1)
                dteDueDate.EditValue = New DateTime(Now.Year, Now.Month, 1).AddMonths(1).AddDays(-1)
            End If
            txtScheduleTitle.Select()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function SaveData() As Boolean
        Try
            ' When validation fails the function leaves without a Return, so it yields the Boolean
            ' default False and the form stays open.
            If CheckValidation() Then
                objVAT.InsertUpdateVATSchedules(VATScheduleID, txtScheduleTitle.Text.Trim, lkpCompany.EditValue, dteStartDate.DateTime, dteEndDate.DateTime, dteDueDate.DateTime, txtDetails.Text.Trim)
                ' Cleared only after a successful save.
                blnKeyPressed = False
                XtraMessageBox.Show("Record saved successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The form closes before True is returned, so the caller gets the result after the
                ' form has closed.
                Me.Close()
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function CheckValidation() As Boolean
        Try
            ' Each check focuses the offending editor, warns and stops at the first failure, so
            ' only one message appears per Save.
            If txtScheduleTitle.Text.Trim = "" Then
                txtScheduleTitle.Select()
                XtraMessageBox.Show("Please enter schedule title.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            If lkpCompany.EditValue Is Nothing Then
                lkpCompany.Select()
                XtraMessageBox.Show("Please select company.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            If dteStartDate.EditValue Is Nothing Then
                dteStartDate.Select()
                XtraMessageBox.Show("Please select schedule start date..", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            If dteEndDate.EditValue Is Nothing Then
                dteEndDate.Select()
                XtraMessageBox.Show("Please select schedule end date..", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            If dteDueDate.EditValue Is Nothing Then
                dteDueDate.Select()
                XtraMessageBox.Show("Please select schedule due date..", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            ' The start date is moved to day 1 of its month before any comparison, so the order
            ' and overlap checks use the adjusted dates.
            dteStartDate.DateTime = New DateTime(dteStartDate.DateTime.Year, dteStartDate.DateTime.Month, 1)

            ' Moves the end date to the last day of its month. An end on day 15 becomes day 15 of
            ' the next month, then steps back 15 days to the last day of the original month.
            dteEndDate.DateTime = DateAdd(DateInterval.Day, DateAdd(DateInterval.Month, 1, dteEndDate.DateTime).Day * -1, DateAdd(DateInterval.Month, 1, dteEndDate.DateTime))

            ' The due date is not snapped, so it must fall on or after the adjusted end date to
            ' pass the third check.
            If dteStartDate.EditValue > dteEndDate.EditValue Then
                XtraMessageBox.Show("Schedule start date cannot be greater than schedule end date.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            If dteStartDate.EditValue > dteDueDate.EditValue Then
                XtraMessageBox.Show("Schedule start date cannot be greater than schedule due date.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            If dteEndDate.EditValue > dteDueDate.EditValue Then
                XtraMessageBox.Show("Schedule end date cannot be greater than schedule due date.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            If VATScheduleID > 0 Then
                ' In edit mode the schedule's own ID goes to CheckPeriod; a new schedule calls it
                ' without an ID.
                If Not objVAT.CheckPeriod(dteStartDate.EditValue, dteEndDate.EditValue, lkpCompany.EditValue, VATScheduleID) Then
                    XtraMessageBox.Show("Schedule period overlap with existing schedules.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function

                End If
            Else
                If Not objVAT.CheckPeriod(dteStartDate.EditValue, dteEndDate.EditValue, lkpCompany.EditValue) Then
                    XtraMessageBox.Show("Schedule period overlap with existing schedules.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                End If
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function CheckOverLappingPeriod()
        Try
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' Errors raised during validation or saving land here as an error box, and the form
            ' stays open for correction.
            Call SaveData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
