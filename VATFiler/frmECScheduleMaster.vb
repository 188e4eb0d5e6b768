' Edits one schedule record for a selected company. On Load it fills the company lookup, then
' either loads an existing schedule by ECScheduleID or defaults the dates to the current month.
' Callers set ECScheduleID and ECSalesListSubmited before the form loads, because LoadData reads
' both during Load. Saving first runs CheckValidation, which snaps the dates to whole months and
' checks their order and overlap through objEC. SaveData then writes through
' InsertUpdateECSchedules and closes the form, and errors from these helpers are rethrown and
' shown as error boxes by the event handlers.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Public Class frmECScheduleMaster
#Region "Variable declaration"
    ''' <summary>
    ''' Holds the rows returned by GetECSchedules; only the first row is read.
    ''' </summary>
    Dim dTableEC As DataTable
    Dim objEC As New clsManageECSchedule
    Dim blnKeyPressed As Boolean
    ''' <summary>
    ''' Zero or less means a new schedule. A positive value loads that schedule and is passed back
    ''' on save.
    ''' </summary>
    Private _intECScheduleID As Integer
    ''' <summary>
    ''' Only has an effect together with a positive ECScheduleID, where LoadData then locks every
    ''' input and the Save button.
    ''' </summary>
    Private _blnECSubmited As Boolean
#End Region

    Public Property ECScheduleID() As Integer
        Get
            Return _intECScheduleID
        End Get
        Set(ByVal value As Integer)
            _intECScheduleID = value
        End Set
    End Property

    Public Property ECSalesListSubmited() As Boolean
        Get
            Return _blnECSubmited
        End Get
        Set(ByVal value As Boolean)
            _blnECSubmited = value
        End Set
    End Property

#Region "Exit Button"
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region "Form load"
    Private Sub frmScheduleMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Try
                ' Any exception from LoadData is shown as an error box, and the form still opens.
                Call LoadData()
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Load data for given input data"
    ''' <summary>
    ''' Load data for given input data
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadData()
        Try
            ' The lookup is bound before EditValue is assigned below, so the loaded company ID has
            ' a list to match against.
            lkpCompany.Properties.DataSource = objEC.GetCompanies

            If ECScheduleID > 0 Then
                dTableEC = objEC.GetECSchedules(ECScheduleID)
                ' With no matching row the fields stay empty, but ECScheduleID stays set, so a
                ' later save still passes that ID to InsertUpdateECSchedules.
                If dTableEC.Rows.Count > 0 Then
                    txtScheduleTitle.Text = dTableEC.Rows(0)("cScheduleTitle")
                    lkpCompany.EditValue = CLng(dTableEC.Rows(0)("FK_CompanyID"))
                    dteStartDate.EditValue = dTableEC.Rows(0)("dStartDate")
                    dteEndDate.EditValue = dTableEC.Rows(0)("dEndDate")
                    dteDueDate.EditValue = dTableEC.Rows(0)("dDueDate")
                    txtDetails.Text = dTableEC.Rows(0)("cOtherDetails")

                    If ECSalesListSubmited Then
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
                ' A new schedule defaults to the whole current month: the first day, plus one
                ' month, minus one day gives the last day, for example day 30 in a 30-day month.
                Me.dteStartDate.EditValue = New Date(Now.Year, Now.Month, 1)
                Me.dteEndDate.EditValue = New Date(Now.Year, Now.Month, 1).AddMonths(1).AddDays(-1)
                Me.dteDueDate.EditValue = New Date(Now.Year, Now.Month, 1).AddMonths(1).AddDays(-1)
            End If
            ' Puts the focus on the title.
            txtScheduleTitle.Select()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Save EC Schedule List data"
    ''' <summary>
    ''' Save EC Schedule List data
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SaveData() As Boolean
        Try
            If CheckValidation() Then
                ' Uses the same month-end snap as CheckValidation. Add one month, then subtract
                ' that result's day number: the 15th becomes the 15th of the next month, minus 15
                ' days gives the last day of the original month. An already snapped date stays
                ' unchanged.
                dteEndDate.DateTime = DateAdd(DateInterval.Day, DateAdd(DateInterval.Month, 1, dteEndDate.DateTime).Day * -1, DateAdd(DateInterval.Month, 1, dteEndDate.DateTime))


                ' ECScheduleID is passed as is, so zero or less signals a new record. Text values
                ' are trimmed to match the blank check in CheckValidation.
                objEC.InsertUpdateECSchedules(ECScheduleID, txtScheduleTitle.Text.Trim(), CInt(lkpCompany.EditValue), dteStartDate.DateTime, dteEndDate.DateTime, dteDueDate.DateTime, txtDetails.Text.Trim())
                blnKeyPressed = False
                XtraMessageBox.Show("Record saved successfully.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The form closes only after a successful save. When validation fails, the
                ' function ends without Return and yields the default False.
                Me.Close()
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "Check Validation"
    ''' <summary>
    ''' Check all validation before saving ecschedule
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckValidation() As Boolean
        Try
            ' The checks run in order, and the first failure focuses its control, shows a warning
            ' and returns False.
            If txtScheduleTitle.Text.Trim = "" Then
                txtScheduleTitle.Select()
                XtraMessageBox.Show("Please enter schedule title.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            If lkpCompany.EditValue Is Nothing Then
                lkpCompany.Select()
                XtraMessageBox.Show("Please select company.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            If dteStartDate.EditValue Is Nothing Then
                dteStartDate.Select()
                XtraMessageBox.Show("Please select schedule start date.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            If dteEndDate.EditValue Is Nothing Then
                dteEndDate.Select()
                XtraMessageBox.Show("Please select schedule end date.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            If dteDueDate.EditValue Is Nothing Then
                dteDueDate.Select()
                XtraMessageBox.Show("Please select schedule due date..", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' The start date is moved to the first of its month, so the schedule always covers
            ' whole months.
            Me.dteStartDate.DateTime = New Date(dteStartDate.DateTime.Year, dteStartDate.DateTime.Month, 1)
            ' Adding one month clamps the day, so a 31st followed by a 30-day month becomes the
            ' 30th, minus 30 days gives the 31st of the original month.
            Me.dteEndDate.DateTime = DateAdd(DateInterval.Day, DateAdd(DateInterval.Month, 1, dteEndDate.DateTime).Day * -1, DateAdd(DateInterval.Month, 1, dteEndDate.DateTime))

            ' These ordering checks run after the snapping, so they compare whole-month bounds.
            If dteStartDate.EditValue > dteEndDate.EditValue Then
                XtraMessageBox.Show("Schedule start date can not be greater than schedule end date.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            If dteStartDate.EditValue > dteDueDate.EditValue Then
                XtraMessageBox.Show("Schedule start date can not be greater than schedule due date.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            If dteEndDate.EditValue > dteDueDate.EditValue Then
                XtraMessageBox.Show("Schedule end date cannot be greater than schedule due date.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' An update passes its own ID to the four-argument CheckPeriod, while a new schedule
            ' uses the three-argument form. A False result blocks the save.
            If ECScheduleID > 0 Then
                If objEC.CheckPeriod(CDate(dteStartDate.EditValue), CDate(dteEndDate.EditValue), CInt(lkpCompany.EditValue), ECScheduleID) = False Then
                    XtraMessageBox.Show("Schedule period overlap with existing schedules.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            Else
                If objEC.CheckPeriod(CDate(dteStartDate.EditValue), CDate(dteEndDate.EditValue), CInt(lkpCompany.EditValue)) = False Then
                    XtraMessageBox.Show("Schedule period overlap with existing schedules.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function
#End Region

#Region "Save button"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' The Boolean result is ignored. Exceptions from validation or saving are shown as
            ' error boxes, and the form stays open.
            SaveData()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '
        End Try
    End Sub
#End Region

End Class
