' Modal date picker: OK takes the chosen date, moves it to the first day of that month and stores
' it in dDate, which the caller reads after the form closes, since the form sets no DialogResult.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.DXErrorProvider

Public Class frmInputDate

    Private _ddate As Date
    Public Property dDate() As Date
        Get
            dDate = _ddate
        End Get
        Set(ByVal value As Date)
            _ddate = value
        End Set
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Takes selected date and sets to first of month so can be used to calculate allocations
        Dim dtDate As New Date(Convert.ToDateTime(Me.dtScheduleStartDate.EditValue).Year, Convert.ToDateTime(Me.dtScheduleStartDate.EditValue).Month, 1)
        dDate = dtDate.Date
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Assigning Nothing to a Date gives its default value (year 1), which a caller can compare
        ' against to tell a cancel from a chosen date.
        dDate = Nothing
        Me.Close()
    End Sub
End Class
