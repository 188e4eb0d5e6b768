' Loads a VAT schedule and any saved return into the form's editors, binds the account lookups
' from the linked company, and saves the return either from the submit button or when the form
' closes with unsaved input. On load, LoadData fills the header and amounts, then fills
' dtMappingDetails, which LoadGLAcounts and the two company loaders read from row 0. The company
' loaders use the tax-type and tax-box builders to bind the lookups. intPK_VATReturnID, set while
' loading an existing return, is the key SaveData later updates. blnKeyPressed is set by any key
' press and cleared by a successful save, and the closing handler uses it to decide whether to
' offer a save. objVAT is disposed only once a close actually goes ahead.
Imports DevExpress.XtraEditors
Imports VATFiler.VATCommon

Partial Public Class frmSubmiVAT
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form Event"

    ''' <summary>
    ''' Errors from loading are shown rather than raised, so the form still opens with whatever was
    ''' filled before the failure.
    ''' </summary>
    Private Sub frmSubmiVAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LoadData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally runs even when loading fails, so blnFormLoad is always True afterwards
            ' and the four lookups are always hidden, whichever company group was shown.
            blnFormLoad = True

            lookupASSBalace_Partner.Visible = False
            lookupASSBalace_Evolution.Visible = False
            lookupVATDueEC_Partner.Visible = False
            lookupVATDueEC_Evolution.Visible = False
        End Try

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SaveData closes the form itself after a successful save, so the form stays open only when
    ''' validation fails or the save throws.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Try
            SaveData()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' If there are unsaved key presses and the form is editable, the user is offered a save.
    ''' Answering No lets the close go ahead and discards the edits.
    ''' </summary>
    Private Sub frmSubmiVAT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If (blnKeyPressed And OpenReadOnly = False) = True Then
                Dim result As Boolean = (DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save changes ?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
                If result = True Then
                    ' Cancel is set before saving so the form stays open unless SaveData returns
                    ' True. It also stays open if SaveData throws, because the catch below leaves
                    ' Cancel as True.
                    e.Cancel = True
                    result = SaveData()
                    If result = True Then
                        e.Cancel = False
                    End If

                End If
            End If
            ' objVAT is disposed only when the close really happens, so a cancelled close leaves
            ' it usable for another save.
            If Not e.Cancel Then
                objVAT.Dispose()
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Any key press marks the form dirty, even if no value ends up changing. SaveData resets the
    ''' flag.
    ''' </summary>
    Private Sub frmSubmiVAT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        blnKeyPressed = True
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Any exception is rethrown to the load handler, which shows it. Controls filled before the
    ''' failure keep their values.
    ''' </summary>
    Private Sub LoadData()
        Try
            dTableVATDetails = objVAT.GetVATScheduleByCompany(VATCompanyID, VATScheduleID)

            If dTableVATDetails IsNot Nothing Then
                ' If the schedule lookup returns nothing or no rows, the header editors stay blank
                ' and loading carries on.
                If dTableVATDetails.Rows.Count > 0 Then
                    txtCompanyName.Text = dTableVATDetails.Rows(0)("cCompanyName").ToString.Trim
                    txtSchedule.Text = dTableVATDetails.Rows(0)("cScheduleTitle").ToString.Trim
                    dtScheduleStartDate.EditValue = Convert.ToDateTime(dTableVATDetails.Rows(0)("dStartDate"))
                    dtScheduleEndDate.EditValue = Convert.ToDateTime(dTableVATDetails.Rows(0)("dEndDate"))
                    dtScheduleDueDate.EditValue = Convert.ToDateTime(dTableVATDetails.Rows(0)("dDueDate"))
                End If
            End If
            ' A new return defaults to manual entry and has no saved amounts to show.
            If IsNew Then
                rdbManaul.Checked = True
                txtVATDueOutput.Focus()
                txtVATDueOutput.Focus()
            Else
                Dim boolIsManual As Boolean
                ' Only the first row of the saved return is used. If there is none, the amounts
                ' stay empty and intPK_VATReturnID is not set here.
                dTableVat = objVAT.GetVatReturn(VATScheduleID)
                If dTableVat.Rows.Count > 0 Then
                    boolIsManual = dTableVat.Rows(0)("bIsManual")
                    If boolIsManual = True Then
                        rdbManaul.Checked = True
                    Else
                        rdbImport.Checked = True
                    End If
                    ' The five VAT totals are converted to Decimal, while the net amounts below
                    ' are assigned as the raw column values.
                    txtVATDueOutput.EditValue = Convert.ToDecimal(dTableVat.Rows(0)("fVATDueOutput"))
                    txtVATDueEC.EditValue = Convert.ToDecimal(dTableVat.Rows(0)("fVATDueEC"))
                    txtTotalVAT.EditValue = Convert.ToDecimal(dTableVat.Rows(0)("fTotalVAT"))
                    txtTOtalVatReclaimed.EditValue = Convert.ToDecimal(dTableVat.Rows(0)("fInputVATReclaimed"))
                    txtNetVAT.EditValue = Convert.ToDecimal(dTableVat.Rows(0)("fNetVAT"))
                    txtNetSalesOutPut.EditValue = dTableVat.Rows(0)("fNetSaleOutput")
                    txtNetPurchaseInput.EditValue = dTableVat.Rows(0)("fNetPurchaseInput")
                    txtNetECSupply.EditValue = dTableVat.Rows(0)("fNetECSupply")
                    txtNetECAquisition.EditValue = dTableVat.Rows(0)("fNetECAquisition")
                    txtAASBalancePayment.EditValue = dTableVat.Rows(0)("fAASBalancePayment")

                    ' This key is kept for UpdateVATReturn in SaveData and for the correlation
                    ' check on the next line.
                    intPK_VATReturnID = dTableVat.Rows(0)("PK_VatReturnID")
                    txtVATDueOutput.Focus()
                    ' A return that is already processed, or that has a non-blank correlation ID
                    ' after trimming, is locked against edits.
                    If dTableVat.Rows(0)("bIsProcessed") Or (Not objVAT.getCorrelationIDwithStatus(intPK_VATReturnID).Trim = "") Then
                        DisableControls()
                    End If
                End If
            End If

            ' Import is allowed only when the company is linked, so unlinked companies are limited
            ' to manual entry.
            If Not IsLinkedToSageCompany Then
                rdbImport.Enabled = False
            End If
            ' Read-only mode locks the editors even for a new return and also disables submit,
            ' which FormClosing relies on to skip the save prompt.
            If OpenReadOnly Then
                btnSubmit.Enabled = False
                DisableControls()
            End If

            ' dtMappingDetails must be filled before LoadGLAcounts, because both company loaders
            ' read its first row. With no mapping rows, the lookups stay unbound and only the
            ' caption changes.
            dtMappingDetails = objVAT.GetMappingDetails(VATCompanyID)
            If dtMappingDetails.Rows.Count > 0 Then
                LoadGLAcounts()
            Else
                gcPastel.Text = "GL Accounts (Not Linked)"
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Chooses which lookup group to show and fill, depending on whether the company is linked as a
    ''' partner company. It returns the chosen loader's result, which LoadData does not check.
    ''' </summary>
    Private Function LoadGLAcounts()
        Try
            Dim blnIsPartnerLinked As Boolean = objVAT.IsLinkWithPartnerCompany(VATCompanyID)
            If blnIsPartnerLinked = True Then
                gcPastel.Visible = True
                gcEvolutionAccounts.Visible = False

                Return LoadPartnerCompanyDetails()
            Else
                gcEvolutionAccounts.Visible = True
                gcPastel.Visible = False

                Return LoadEvolutionCompanyDetails()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills the partner lookups for the company and returns True, or shows a warning and returns
    ''' False when the link query gives no rows. When the query returns Nothing, no branch runs and
    ''' the untyped function returns Nothing.
    ''' </summary>
    Private Function LoadPartnerCompanyDetails()
        Dim dtLinkedCompaniesInfo As DataTable
        Dim dtPastelGLAccounts As DataTable = Nothing
        Dim objPartner As New clsPartner
        dtLinkedCompaniesInfo = New DataTable

        dtLinkedCompaniesInfo = objVAT.GetLinkedPartnerCompanyDetails(VATCompanyID)
        If dtLinkedCompaniesInfo IsNot Nothing Then
            If dtLinkedCompaniesInfo.Rows.Count > 0 Then


                ' This overwrites the company name that LoadData took from the schedule row.
                txtCompanyName.Text = dtLinkedCompaniesInfo.Rows(0)("cCompanyName").ToString.Trim
                txtSageCompany.Text = dtLinkedCompaniesInfo.Rows(0)("cPartnerCompanyName").ToString.Trim

                ' bIsTaxType chooses the list source. False builds the list from tax boxes and
                ' True builds it from tax types, and the caption is set to match.
                If dtMappingDetails.Rows(0)("bIsTaxType") = False Then
                    dtPastelGLAccounts = LoadParterTaxBoxes(objPartner, dtLinkedCompaniesInfo.Rows(0)("cConnectionString").ToString.Trim)
                    gcPastel.Text = "Tax Boxes (Pastel Partner)"
                Else
                    dtPastelGLAccounts = LoadParterTaxTypes(objPartner, dtLinkedCompaniesInfo.Rows(0)("cConnectionString").ToString.Trim)
                    gcPastel.Text = "Tax Types (Pastel Pastner)"
                End If


                ' All eight lookups share one table, so each mapped field picks from the same
                ' list.
                lookupVATDue_Partner.Properties.DataSource = dtPastelGLAccounts
                lookupVATDueEC_Partner.Properties.DataSource = dtPastelGLAccounts
                lookupReclaimed_Partner.Properties.DataSource = dtPastelGLAccounts
                lookupNetSale_Partner.Properties.DataSource = dtPastelGLAccounts
                lookupNetPurchase_Partner.Properties.DataSource = dtPastelGLAccounts
                lookupNetEC_Partner.Properties.DataSource = dtPastelGLAccounts
                lookupNetECAcq_Partner.Properties.DataSource = dtPastelGLAccounts
                lookupASSBalace_Partner.Properties.DataSource = dtPastelGLAccounts


                ' The saved mappings are set as strings to match the AccNumber column, which both
                ' builders create as a string column.
                lookupVATDue_Partner.EditValue = dtMappingDetails.Rows(0)("cVATDueOutput").ToString.Trim
                lookupVATDueEC_Partner.EditValue = CStr(dtMappingDetails.Rows(0)("cVATDueEC"))
                lookupReclaimed_Partner.EditValue = CStr(dtMappingDetails.Rows(0)("cInputVATReclaimed"))
                lookupNetSale_Partner.EditValue = CStr(dtMappingDetails.Rows(0)("cNetSaleOutput"))
                lookupNetPurchase_Partner.EditValue = CStr(dtMappingDetails.Rows(0)("cNetPurchaseInput"))
                lookupNetEC_Partner.EditValue = CStr(dtMappingDetails.Rows(0)("cNetECSupply"))
                lookupNetECAcq_Partner.EditValue = CStr(dtMappingDetails.Rows(0)("cNetECAquisition"))
                lookupASSBalace_Partner.EditValue = CStr(dtMappingDetails.Rows(0)("cAASBalancePayment"))
                Return True
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Selected company is not linked to pastel\evolution company.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Works like the partner loader but binds the evolution lookups. It returns True after
    ''' binding, False after warning that no link row was found, and Nothing if the link query
    ''' returns Nothing.
    ''' </summary>
    Private Function LoadEvolutionCompanyDetails()
        Dim dtLinkedCompaniesInfo As DataTable
        Dim dtEvolutionGLAccounts As DataTable = Nothing
        Dim objEvolution As New clsEvolution
        Dim strConnectionString As String = String.Empty
        dtLinkedCompaniesInfo = New DataTable

        dtLinkedCompaniesInfo = objVAT.GetLinkedEvolutionCompanyDetails(VATCompanyID)
        If dtLinkedCompaniesInfo IsNot Nothing Then
            If dtLinkedCompaniesInfo.Rows.Count > 0 Then


                txtCompanyName.Text = dtLinkedCompaniesInfo.Rows(0)("cCompanyName").ToString.Trim
                txtSageCompany.Text = dtLinkedCompaniesInfo.Rows(0)("cEvolutionCompanyName").ToString.Trim
                strConnectionString = dtLinkedCompaniesInfo.Rows(0)("cConnectionString").ToString.Trim

                ' GL-account mode lists every GL account. Tax-type mode lists tax rates from the
                ' same connection.
                If dtMappingDetails.Rows(0)("bIsTaxType") = False Then
                    dtEvolutionGLAccounts = objEvolution.GetAllGLAccounts(strConnectionString)
                    gcEvolutionAccounts.Text = "GL Accounts (Pastel Evolution)"
                Else
                    dtEvolutionGLAccounts = objEvolution.GetTaxRates(strConnectionString)
                    gcEvolutionAccounts.Text = "Tax Types (Pastel Evolution)"
                End If

                lookupVATDue_Evolution.Properties.DataSource = dtEvolutionGLAccounts
                lookupVATDueEC_Evolution.Properties.DataSource = dtEvolutionGLAccounts
                lookupReclaimed_Evolution.Properties.DataSource = dtEvolutionGLAccounts
                lookupNetSale_Evolution.Properties.DataSource = dtEvolutionGLAccounts
                lookupNetPurchase_Evolution.Properties.DataSource = dtEvolutionGLAccounts
                lookupNetEC_Evolution.Properties.DataSource = dtEvolutionGLAccounts
                lookupNetECAcq_Evolution.Properties.DataSource = dtEvolutionGLAccounts
                lookupASSBalace_Evolution.Properties.DataSource = dtEvolutionGLAccounts

                ' In GL-account mode the stored mappings are converted to Int32, and in tax-type
                ' mode they are kept as strings. A non-numeric mapping in GL mode makes
                ' Convert.ToInt32 throw, and the exception reaches the load handler's message box.
                If dtMappingDetails.Rows(0)("bIsTaxType") = False Then
                    lookupVATDue_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0)("cVATDueOutput"))
                    lookupVATDueEC_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0)("cVATDueEC"))
                    lookupReclaimed_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0)("cInputVATReclaimed"))
                    lookupNetSale_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0)("cNetSaleOutput"))
                    lookupNetPurchase_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0)("cNetPurchaseInput"))
                    lookupNetEC_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0)("cNetECSupply"))
                    lookupNetECAcq_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0)("cNetECAquisition"))
                    lookupASSBalace_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0)("cAASBalancePayment"))
                Else
                    lookupVATDue_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0)("cVATDueOutput"))
                    lookupVATDueEC_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0)("cVATDueEC"))
                    lookupReclaimed_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0)("cInputVATReclaimed"))
                    lookupNetSale_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0)("cNetSaleOutput"))
                    lookupNetPurchase_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0)("cNetPurchaseInput"))
                    lookupNetEC_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0)("cNetECSupply"))
                    lookupNetECAcq_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0)("cNetECAquisition"))
                    lookupASSBalace_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0)("cAASBalancePayment"))
                End If

                Return True
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Selected company is not linked to pastel\evolution company.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds the lookup list from the first row of the tax-types table, where each column is one
    ''' tax-type slot. Blank slots are skipped, but the numbering still follows column position.
    ''' </summary>
    Private Function LoadParterTaxTypes(ByVal objPartner As clsPartner, ByVal strConnectionString As String) As DataTable
        Dim dtPastelGLAccounts As New DataTable
        Dim newrow As DataRow
        Dim dtTaxTypes As DataTable
        Dim dtTaxPercentage As New DataTable
        dtTaxTypes = New DataTable
        Try
            dtPastelGLAccounts.Columns.Add("AccNumber", Type.GetType("System.String"))
            dtPastelGLAccounts.Columns.Add("AccDesc", Type.GetType("System.String"))
            dtTaxTypes = objPartner.GetTaxTypes(strConnectionString)
            ' The percentage table is read by the same column index, so its columns must line up
            ' one-for-one with the tax-type columns.
            dtTaxPercentage = objPartner.GetTaxPercentage(strConnectionString)
            For i As Integer = 0 To dtTaxTypes.Columns.Count - 1
                Dim str As String
                If dtTaxTypes.Rows(0).Item(dtTaxTypes.Columns(i).Caption).ToString.Trim <> "" Then
                    str = i + 1
                    newrow = dtPastelGLAccounts.NewRow
                    ' AccNumber is the 1-based column position. For example, a third column named
                    ' Standard with a stored percentage of 1500 gives AccNumber 3 and AccDesc "3 -
                    ' Standard (15%)".
                    newrow("AccNumber") = i + 1
                    newrow("AccDesc") = str & Chr(32) & "-" & Chr(32) & dtTaxTypes.Rows(0).Item(dtTaxTypes.Columns(i).Caption).ToString.Trim() & Chr(32) & "(" & Convert.ToDouble(dtTaxPercentage.Rows(0).Item(dtTaxPercentage.Columns(i).Caption)) / 100 & "%)"
                    dtPastelGLAccounts.Rows.Add(newrow)
                End If
            Next
            Return dtPastelGLAccounts
        Catch ex As Exception
            ' On any error the rows built so far are returned. The result may be a partial list,
            ' or an empty table that still has its columns.
            Return dtPastelGLAccounts
        End Try

    End Function

    ''' <summary>
    ''' Builds the lookup list from three tables in the returned data set: names from table 0,
    ''' options from table 1 and formulas from table 2. All three are read from row 0 at the same
    ''' column index.
    ''' </summary>
    Private Function LoadParterTaxBoxes(ByVal objPartner As clsPartner, ByVal strConnectionString As String) As DataTable
        Dim dtPastelGLAccounts As New DataTable
        Dim newrow As DataRow
        Dim dsTaxBox As New DataSet
        Try
            dtPastelGLAccounts.Columns.Add("AccNumber", Type.GetType("System.String"))
            dtPastelGLAccounts.Columns.Add("AccDesc", Type.GetType("System.String"))
            dtPastelGLAccounts.Columns.Add("TaxBoxOption", Type.GetType("System.String"))
            dtPastelGLAccounts.Columns.Add("TaxBoxFormula", Type.GetType("System.String"))

            dsTaxBox = objPartner.GetTaxBox(strConnectionString)
            For i As Integer = 0 To dsTaxBox.Tables(0).Columns.Count - 1
                Dim str As String
                ' A slot counts only when its name in table 0 is non-blank. Its option and formula
                ' are then taken from the same column position.
                If dsTaxBox.Tables(0).Rows(0).Item(dsTaxBox.Tables(0).Columns(i).Caption).ToString.Trim <> "" Then
                    str = i + 1
                    newrow = dtPastelGLAccounts.NewRow
                    newrow("AccNumber") = i + 1
                    newrow("AccDesc") = dsTaxBox.Tables(0).Rows(0).Item(dsTaxBox.Tables(0).Columns(i).Caption).ToString.Trim()
                    newrow("TaxBoxOption") = dsTaxBox.Tables(1).Rows(0).Item(dsTaxBox.Tables(1).Columns(i).Caption).ToString.Trim()
                    newrow("TaxBoxFormula") = dsTaxBox.Tables(2).Rows(0).Item(dsTaxBox.Tables(2).Columns(i).Caption).ToString.Trim()

                    dtPastelGLAccounts.Rows.Add(newrow)
                End If

            Next
            Return dtPastelGLAccounts
        Catch ex As Exception
            ' As with tax types, a failure partway through returns the rows added so far instead
            ' of raising an error.
            Return dtPastelGLAccounts
        End Try

    End Function

    ''' <summary>
    ''' Returns True only after a successful insert or update. When validation fails it returns the
    ''' default False, which makes FormClosing keep the form open.
    ''' </summary>
    Private Function SaveData() As Boolean
        Try
            If CheckValidation() Then
                If IsNew Then
                    ' A new return is inserted against the schedule, and an existing one is
                    ' updated by intPK_VATReturnID. The manual radio button supplies the manual
                    ' flag for both.
                    objVAT.InsertVATReturn(VATScheduleID, rdbManaul.Checked, Convert.ToDouble(txtVATDueOutput.Text.Trim), Convert.ToDouble(txtVATDueEC.Text.Trim), Convert.ToDouble(txtTotalVAT.Text.Trim), Convert.ToDouble(txtTOtalVatReclaimed.Text.Trim), Convert.ToDouble(txtNetVAT.Text.Trim), Convert.ToDouble(txtNetSalesOutPut.Text.Trim), Convert.ToDouble(txtNetPurchaseInput.Text.Trim), Convert.ToDouble(txtNetECSupply.Text.Trim), Convert.ToDouble(txtNetECAquisition.Text.Trim), Convert.ToDouble(txtAASBalancePayment.Text.Trim))

                Else
                    objVAT.UpdateVATReturn(intPK_VATReturnID, rdbManaul.Checked, Convert.ToDouble(txtVATDueOutput.Text.Trim), Convert.ToDouble(txtVATDueEC.Text.Trim), Convert.ToDouble(txtTotalVAT.Text.Trim), Convert.ToDouble(txtTOtalVatReclaimed.Text.Trim), Convert.ToDouble(txtNetVAT.Text.Trim), Convert.ToDouble(txtNetSalesOutPut.Text.Trim), Convert.ToDouble(txtNetPurchaseInput.Text.Trim), Convert.ToDouble(txtNetECSupply.Text.Trim), Convert.ToDouble(txtNetECAquisition.Text.Trim), Convert.ToDouble(txtAASBalancePayment.Text.Trim))
                End If

                ' The flag is cleared before Me.Close so the closing handler started by that call
                ' does not ask to save again.
                blnKeyPressed = False
                DevExpress.XtraEditors.XtraMessageBox.Show("Record saved successfully.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
                Return True
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Locks the entry mode, the ten amount editors and submit. The account lookups are left as
    ''' they are.
    ''' </summary>
    Private Sub DisableControls()
        rdbManaul.Enabled = False
        rdbImport.Enabled = False
        txtVATDueOutput.Enabled = False
        txtVATDueEC.Enabled = False
        txtTotalVAT.Enabled = False
        txtTOtalVatReclaimed.Enabled = False
        txtNetVAT.Enabled = False
        txtNetSalesOutPut.Enabled = False
        txtNetPurchaseInput.Enabled = False
        txtNetECSupply.Enabled = False
        txtNetECAquisition.Enabled = False
        txtAASBalancePayment.Enabled = False
        btnSubmit.Enabled = False
    End Sub

#End Region

End Class
