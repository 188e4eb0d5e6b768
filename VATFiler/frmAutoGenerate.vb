''' <summary>
''' A dialog that collects two month counts for generating schedules: how long each schedule lasts
''' and a due period. Picking an entry in either combo immediately stores its month value, so
''' Duration and DuePeriod reflect the current selections whenever the caller reads them. Load
''' preselects the first due-date entry and clears the hint label. OK closes the form only once a
''' duration is picked.
''' </summary>
Public Class frmAutoGenerate

    ''' <summary>
    ''' Month length of each schedule; 0 means no duration is selected.
    ''' </summary>
    Private _Duration As Integer = 0
    Public Property Duration() As Integer
        Get
            Return _Duration
        End Get
        Set(ByVal value As Integer)
            _Duration = value
        End Set
    End Property
    ''' <summary>
    ''' Month value of the due-date choice; 0 when the combo index falls outside the known entries.
    ''' </summary>
    Private _DuePeriod As Integer = 0
    Public Property DuePeriod() As Integer
        Get
            Return _DuePeriod
        End Get
        Set(ByVal value As Integer)
            _DuePeriod = value
        End Set
    End Property

    Private Sub frmAutoGenerate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Changing the index here normally raises cmbDueDate_SelectedIndexChanged, so
            ' DuePeriod becomes 1 before the user touches the combo.
            Me.cmbDueDate.SelectedIndex = 0
            lblMessage.Text = ""
        Catch ex As System.Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub cmbDuration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDuration.SelectedIndexChanged
        Try

            Dim strText As String = ""
            ' Each index sets months per schedule, and 12 divided by that gives the count in the
            ' hint; for example, index 2 gives 3 months and so 4 schedules.
            Select Case cmbDuration.SelectedIndex
                Case 0
                    strText = "This will generate 12 Schedules of 1 month duration each."
                    _Duration = 1
                Case 1
                    strText = "This will generate 6 Schedules of 2 months duration each."
                    _Duration = 2
                Case 2
                    strText = "This will generate 4 Schedules of 3 months duration each."
                    _Duration = 3
                Case 3
                    strText = "This will generate 2 Schedules of 6 months duration each."
                    _Duration = 6
                Case 4
                    strText = "This will generate Single schedule with one year duration."
                    _Duration = 12
                Case Else
                    strText = ""
                    _Duration = 0
            End Select
            lblMessage.Text = strText
        Catch ex As System.Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Only the duration is checked, because Load already gave the due-date combo a
            ' selection.
            If Me.cmbDuration.SelectedIndex = -1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select schedule duration.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Me.Close()
        Catch ex As System.Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Duration and DuePeriod keep whatever the combos last set.
        Me.Close()
    End Sub

    Private Sub cmbDueDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDueDate.SelectedIndexChanged
        Try
            ' Indexes 0 to 5 map to 1, 2, 3, 4, 6 and 12 months; for example, index 4 gives 6. Any
            ' other index, including -1, gives 0.
            Select Case cmbDueDate.SelectedIndex
                Case 0
                    _DuePeriod = 1
                Case 1
                    _DuePeriod = 2
                Case 2
                    _DuePeriod = 3
                Case 3
                    _DuePeriod = 4
                Case 4
                    _DuePeriod = 6
                Case 5
                    _DuePeriod = 12
                Case Else
                    _DuePeriod = 0
            End Select
        Catch ex As System.Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
