' Links one agent to a set of companies, using a lookup for the agent and a checked list of
' companies. Both controls are filled from clsManageAgentCompany, and the selection is written
' back as a DataTable. LoadData fills the controls; for an existing agent it locks the agent and
' ticks the stored companies. SaveData runs CheckValidations, which copies each check state into
' the ChkSelect column, then calls update or insert. Three flags share state: blnFormLoad and
' blnIsCancelled decide when control events count as edits, and blnKeyPressed marks unsaved
' changes so that closing asks whether to save.
Imports DevExpress.XtraEditors

Public Class frmAssignCompanyToAgentMaster

#Region " Variables "

    ''' <summary>
    ''' Rows bound to the checked list; the ChkSelect column carries each company's selection and is
    ''' handed whole to the save calls.
    ''' </summary>
    Dim dTableAgentCompany As DataTable
    Dim objAgentCompany As New clsManageAgentCompany
    ''' <summary>
    ''' Set by key presses and by check or agent changes after load, cleared by a save or Cancel;
    ''' FormClosing prompts only while it is True.
    ''' </summary>
    Dim blnKeyPressed As Boolean
    Dim blnIsCancelled As Boolean
    Dim blnFormLoad As Boolean
    ''' <summary>
    ''' Zero means a new assignment and a positive value means editing that agent; LoadData reads it
    ''' on Load, so it must be set before the form is shown.
    ''' </summary>
    Dim _intAgentID As Integer

    ''' <summary>
    ''' Get/Set AgentID
    ''' </summary>
    ''' <value>set</value>
    ''' <returns>AgentID</returns>
    Public Property AgentID() As Integer
        Get
            Return _intAgentID
        End Get
        Set(ByVal value As Integer)
            _intAgentID = value
        End Set
    End Property

#End Region

#Region " Events "

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmAssignCompanyToAgentMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Call LoadData()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Set in Finally so that changes are tracked even if loading failed.
            blnFormLoad = True
        End Try
    End Sub

    Private Sub btnAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssign.Click
        Try
            Call SaveData()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Any key press marks the form as changed, even one that edits nothing.
    ''' </summary>
    Private Sub frmAssignCompanyToAgentMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        blnKeyPressed = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try

            ' Cancel reloads from the store, discarding unsaved checks; blnIsCancelled keeps the
            ' check events raised by the reload from marking the form as changed, and Finally
            ' clears it.
            blnKeyPressed = False
            blnIsCancelled = True
            Call LoadData()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            blnIsCancelled = False
        End Try
    End Sub

    Private Sub frmAssignCompanyToAgentMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            If blnKeyPressed Then
                If XtraMessageBox.Show("Do you want to save changes ?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The close is held first, so a failed validation, where SaveData returns its
                    ' default False, keeps the form open.
                    e.Cancel = True
                    If SaveData() = True Then
                        e.Cancel = False
                    End If
                End If
            End If

            ' Dispose only when the close goes ahead, so the object stays usable if the form
            ' remains open.
            If Not e.Cancel Then
                objAgentCompany.Dispose()
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Procedures "

    Private Sub LoadData()
        Try

            lkpAgent.Properties.DataSource = objAgentCompany.GetAgents
            lkpAgent.Properties.DisplayMember = "cAgentCompanyName"
            lkpAgent.Properties.ValueMember = "PK_AgentID"

            dTableAgentCompany = objAgentCompany.GetCompanies_AddEdit(AgentID)
            chkListCompanies.DataSource = dTableAgentCompany
            chkListCompanies.ValueMember = "PK_CompanyID"
            chkListCompanies.DisplayMember = "cCompanyName"

            If AgentID > 0 Then
                lkpAgent.EditValue = CLng(AgentID)
                ' In edit mode the agent is fixed and only its companies can change.
                lkpAgent.Enabled = False

                ' Index i addresses both the table row and the list item, relying on the list
                ' being bound to this same table in row order.
                For i As Integer = 0 To dTableAgentCompany.Rows.Count - 1
                    If CBool(dTableAgentCompany.Rows(i).Item("ChkSelect")) Then
                        chkListCompanies.SetItemChecked(i, True)
                    End If
                Next

                chkListCompanies.Select()
            Else
                lkpAgent.Select()
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function SaveData() As Boolean
        Try

            If CheckValidations() = True Then

                ' The AgentID decides between update and insert, while the agent key itself comes
                ' from the lookup.
                If AgentID > 0 Then
                    objAgentCompany.UpdateAgentCompanies(lkpAgent.EditValue, dTableAgentCompany)
                Else
                    objAgentCompany.InsertAgentCompanies(lkpAgent.EditValue, dTableAgentCompany)
                End If

                blnKeyPressed = False
                XtraMessageBox.Show("Record saved successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.Close()
                Return True

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function CheckValidations() As Boolean
        Try

            Dim dRow As DataRow()
            Dim intRowCount As Integer

            ' Copies each item's check state into its row, for example a checked item with value
            ' 15 sets ChkSelect = 1 on the row whose Pk_CompanyID is 15.
            For i As Integer = 0 To chkListCompanies.ItemCount - 1
                If chkListCompanies.GetItemChecked(i) Then
                    dRow = dTableAgentCompany.Select("Pk_CompanyID = " & chkListCompanies.GetItemValue(i))
                    If dRow.Count > 0 Then
                        dRow(0).Item("ChkSelect") = 1
                    End If
                Else
                    dRow = dTableAgentCompany.Select("Pk_CompanyID = " & chkListCompanies.GetItemValue(i))
                    If dRow.Count > 0 Then
                        dRow(0).Item("ChkSelect") = 0
                    End If
                End If
                dTableAgentCompany.Select("")
            Next

            If lkpAgent.EditValue Is Nothing Then
                lkpAgent.Select()
                XtraMessageBox.Show("Please select User.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            intRowCount = dTableAgentCompany.Rows.Count
            ' The empty selection is rejected only for a new assignment: with 3 rows all at
            ' ChkSelect = 0 the count is 3 = 3 and the warning shows. When editing, every company
            ' may be cleared.
            If AgentID = 0 And dTableAgentCompany.Select("ChkSelect = 0").Count = intRowCount Then
                chkListCompanies.Select()
                XtraMessageBox.Show("Please select company.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            dTableAgentCompany.Select("")
            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Checks count as edits only after loading has finished and not while Cancel reloads.
    ''' </summary>
    Private Sub chkListCompanies_ItemCheck(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles chkListCompanies.ItemCheck
        If Not blnIsCancelled Then
            If blnFormLoad Then
                blnKeyPressed = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same rule applies to agent changes.
    ''' </summary>
    Private Sub lkpAgent_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkpAgent.EditValueChanged
        If Not blnIsCancelled Then
            If blnFormLoad Then
                blnKeyPressed = True
            End If
        End If
    End Sub

#End Region

End Class
