' Lets the user map each VAT return figure of a company to an item in its linked accounting
' company, then saves that mapping. On load the form reads any saved mapping for CompanyID, works
' out whether the company is linked as a Partner or an Evolution company, and fills only that
' side's lookups. The radio buttons on each side switch the lookups between GL accounts (or
' Partner tax boxes) and tax types. Saving collects the chosen values in a fixed order and inserts
' or updates the mapping depending on whether one already existed. Shared fields carry the link
' ID, connection data and load state from the loaders to the handlers and the save.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmMapping

    ''' <summary>
    ''' Single data access object used for every read of link and mapping details and for the insert
    ''' or update on save.
    ''' </summary>
    Dim objSubmitVAT As New clsSubmitVatReturn
    ''' <summary>
    ''' Chooses which side of the form is active; set once in LoadCompanyDetails and read again by
    ''' CheckValidation and SaveMapping to pick the matching controls.
    ''' </summary>
    Dim IsPastelPartnerCompany As Boolean = False

    ''' <summary>
    ''' Linked Partner company row; LoadParterTaxTypes and LoadParterTaxBoxes read its connection
    ''' string from row 0, so it must be filled before either is called.
    ''' </summary>
    Dim dtPartner As DataTable = Nothing
    Dim dtEvolution As DataTable = Nothing
    ''' <summary>
    ''' Saved mapping for the company; row 0 supplies the tax type flag and the six stored values
    ''' when the form opens on an existing mapping.
    ''' </summary>
    Dim dtMappingDetails As DataTable = Nothing

    ''' <summary>
    ''' Link key taken from the linked company row by either loader and passed to the insert or
    ''' update on save.
    ''' </summary>
    Dim companyLinkID As Integer
    ''' <summary>
    ''' Set only on the Evolution path, and used by the Evolution radio handlers to reload their
    ''' lists.
    ''' </summary>
    Dim connString As String = String.Empty

    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load uses it for every lookup of
    ''' link and mapping data.
    ''' </summary>
    Public Property CompanyID As Integer
    ''' <summary>
    ''' Stays False until Load finishes, even if Load fails, so the GL account handlers skip any
    ''' checked change raised while the form is still being filled.
    ''' </summary>
    Dim blnFormLoad As Boolean

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmMapping_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so the Evolution radio button stays hidden however the form
        ' regains focus.
        rbEvolution.Visible = False
    End Sub

    Private Sub frmMapping_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' IsNewMapping is set before the company details load because both loaders read it to
            ' decide whether to restore saved values. A Nothing or empty table means no mapping
            ' exists yet.
            dtMappingDetails = objSubmitVAT.GetMappingDetails(CompanyID)
            If dtMappingDetails IsNot Nothing Then
                If dtMappingDetails.Rows.Count > 0 Then
                    IsNewMapping = False
                Else
                    IsNewMapping = True
                End If

            Else
                IsNewMapping = True
            End If

            ' The = False comparison is late bound, so a loader that returns no value counts as
            ' False and the form closes as well.
            If LoadCompanyDetails() = False Then
                Me.Close()
            End If

            rbEvolution.Visible = False
            rdbPartner_TaxTypes.Visible = False
            rdbPartner_TaxTypes.Enabled = False

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        Finally
            blnFormLoad = True
        End Try

    End Sub

    ''' <summary>
    ''' Picks the Partner or Evolution path from the company link, disables the other side's group
    ''' and returns that loader's True or False result. On an exception it shows the message and
    ''' returns no value.
    ''' </summary>
    Private Function LoadCompanyDetails()
        Try

            IsPastelPartnerCompany = objSubmitVAT.IsLinkWithPartnerCompany(CompanyID)

            If IsPastelPartnerCompany Then
                rbPartner.Checked = True
                grpEvolution.Enabled = False
                Return LoadPartnerCompanyDetails()
            Else
                rbPartner.Checked = False
                grpPartner.Enabled = False
                Return LoadEvolutionCompanyDetails()
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds a two column list of Partner tax types from single row tables in which each column is
    ''' one tax slot. AccNumber is the column index plus one, and AccDesc joins that number, the
    ''' type name and its rate divided by 100. For example, column index 2 named Standard with a
    ''' stored rate of 1500 gives AccNumber 3 and "3 - Standard (15%)".
    ''' </summary>
    Private Function LoadParterTaxTypes(ByVal objPartner As clsPartner) As DataTable

        Dim objDT As New DataTable
        Dim objTaxType As New DataTable
        Dim objTaxRate As New DataTable
        Dim Row As DataRow
        Dim taxNumber As String

        Try
            objDT.Columns.Add("AccNumber", Type.GetType("System.String"))
            objDT.Columns.Add("AccDesc", Type.GetType("System.String"))

            ' Tax type names and tax percentages come from separate tables, and the code pairs
            ' them by column position, so both must list their slots in the same column order.
            objTaxType = objPartner.GetTaxTypes(dtPartner.Rows(0).Item("cConnectionString").ToString.Trim)
            objTaxRate = objPartner.GetTaxPercentage(dtPartner.Rows(0).Item("cConnectionString").ToString.Trim)

            For iVal As Integer = 0 To objTaxType.Columns.Count

                ' Slots with a blank name are skipped, so AccNumber values can have gaps while
                ' still matching the slot's column position.
                If Not objTaxType.Rows(0).Item(objTaxType.Columns(iVal).Caption).ToString.Trim = "" Then
                    taxNumber = (iVal + 1)
                    Row = objDT.NewRow
                    Row.Item("AccNumber") = iVal + 1
                    Row.Item("AccDesc") = taxNumber & " - " & objTaxType.Rows(0).Item(objTaxType.Columns(iVal).Caption).ToString.Trim & " (" & Convert.ToDouble(objTaxRate.Rows(0).Item(objTaxRate.Columns(iVal).Caption)) / 100 & "%)"
                    objDT.Rows.Add(Row)
                End If
            Next

            Return objDT

        Catch ex As Exception
            ' Any exception ends the loop and returns the rows built so far without showing a
            ' message.
            Return objDT
        End Try

    End Function

    ''' <summary>
    ''' Builds the Partner tax box list from a DataSet of three single row tables that share one
    ''' column layout: table 0 holds the descriptions, table 1 the options and table 2 the formulas.
    ''' Column index i becomes AccNumber i + 1, and a box with a blank description is left out.
    ''' </summary>
    Private Function LoadParterTaxBoxes(ByVal objPartner As clsPartner) As DataTable
        Dim objDT As New DataTable
        Dim Row As DataRow
        Dim objDS As New DataSet
        Dim i As String

        Try

            objDT.Columns.Add("AccNumber", Type.GetType("System.String"))
            objDT.Columns.Add("AccDesc", Type.GetType("System.String"))
            objDT.Columns.Add("TaxBoxOption", Type.GetType("System.String"))
            objDT.Columns.Add("TaxBoxFormula", Type.GetType("System.String"))

            objDS = objPartner.GetTaxBox(dtPartner.Rows(0).Item("cConnectionString").ToString.Trim)

            For iVal As Integer = 0 To objDS.Tables(0).Columns.Count - 1

                If Not objDS.Tables(0).Rows(0).Item(objDS.Tables(0).Columns(iVal).Caption).ToString.Trim = "" Then
                    i = (iVal + 1)
                    Row = objDT.NewRow
                    Row.Item("AccNumber") = iVal + 1
                    Row.Item("AccDesc") = objDS.Tables(0).Rows(0).Item(objDS.Tables(0).Columns(iVal).Caption).ToString.Trim
                    Row.Item("TaxBoxOption") = objDS.Tables(1).Rows(0).Item(objDS.Tables(1).Columns(iVal).Caption).ToString.Trim
                    Row.Item("TaxBoxFormula") = objDS.Tables(2).Rows(0).Item(objDS.Tables(2).Columns(iVal).Caption).ToString.Trim
                    objDT.Rows.Add(Row)
                End If
            Next

            Return objDT

        Catch ex As Exception
            ' Unlike the tax type loader, a failure here is shown to the user; the rows built
            ' before the error are still returned.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return objDT
        End Try
    End Function


    ''' <summary>
    ''' Fills the company names, the link ID and dtPartner from the linked Partner company, binds
    ''' all six Partner lookups to one list and, for an existing mapping, restores the saved
    ''' selections. Returns False with a warning when no link row exists. If the lookup returns no
    ''' table at all, it returns no value.
    ''' </summary>
    Private Function LoadPartnerCompanyDetails()
        Dim dtTaxType As DataTable = Nothing
        Dim objPartner As New clsPartner
        dtPartner = objSubmitVAT.GetLinkedPartnerCompanyDetails(CompanyID)
        If dtPartner IsNot Nothing Then
            If dtPartner.Rows.Count > 0 Then
                txtCompanyName.Text = dtPartner.Rows(0).Item("cCompanyName").ToString.Trim
                txtSageCompany.Text = dtPartner.Rows(0).Item("cPartnerCompanyName").ToString.Trim
                companyLinkID = dtPartner.Rows(0).Item("PK_CompanyLinkingID")

                ' Checking the tax type radio here fires its CheckedChanged handler at once, which
                ' loads tax types and clears the lookups; the binding and restore below then run
                ' after that.
                If dtMappingDetails IsNot Nothing AndAlso dtMappingDetails.Rows.Count > 0 Then
                    If dtMappingDetails.Rows(0).Item("bIsTaxTYpe") Then
                        rdbPartner_TaxTypes.Checked = True
                    End If
                End If

                ' When neither radio is checked, dtTaxType stays Nothing and the lookups are bound
                ' to no list.
                If rdbPartner_GLAccounts.Checked Then
                    dtTaxType = LoadParterTaxBoxes(objPartner)
                ElseIf rdbPartner_TaxTypes.Checked Then
                    dtTaxType = LoadParterTaxTypes(objPartner)
                End If

                lookupVATDue_Partner.Properties.DataSource = dtTaxType
                lookupReclaimed_Partner.Properties.DataSource = dtTaxType

                lookupNetSale_Partner.Properties.DataSource = dtTaxType
                lookupNetPurchase_Partner.Properties.DataSource = dtTaxType
                lookupNetEC_Partner.Properties.DataSource = dtTaxType
                lookupNetECAcq_Partner.Properties.DataSource = dtTaxType

                If Not IsNewMapping Then
                    ' Partner selections are restored as text; a DBNull stored value makes CStr
                    ' throw, which ends up in the Load handler's message box.
                    lookupVATDue_Partner.EditValue = dtMappingDetails.Rows(0).Item("cVATDueOutput").ToString.Trim

                    lookupReclaimed_Partner.EditValue = CStr(dtMappingDetails.Rows(0).Item("cInputVATReclaimed"))
                    lookupNetSale_Partner.EditValue = CStr(dtMappingDetails.Rows(0).Item("cNetSaleOutput"))
                    lookupNetPurchase_Partner.EditValue = CStr(dtMappingDetails.Rows(0).Item("cNetPurchaseInput"))
                    lookupNetEC_Partner.EditValue = CStr(dtMappingDetails.Rows(0).Item("cNetECSupply"))
                    lookupNetECAcq_Partner.EditValue = CStr(dtMappingDetails.Rows(0).Item("cNetECAquisition"))
                End If
                Return True
            Else
                XtraMessageBox.Show("Selected company is not linked to pastel\evolution company.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
        End If
    End Function


    ''' <summary>
    ''' Evolution counterpart of LoadPartnerCompanyDetails: it also stores the connection string for
    ''' later radio changes and loads either all GL accounts or tax rates straight from the company.
    ''' </summary>
    Private Function LoadEvolutionCompanyDetails()
        Dim dtTaxType As DataTable = Nothing
        Dim objEvolution As New clsEvolution
        dtEvolution = objSubmitVAT.GetLinkedEvolutionCompanyDetails(CompanyID)
        If dtEvolution IsNot Nothing Then
            If dtEvolution.Rows.Count > 0 Then
                txtCompanyName.Text = dtEvolution.Rows(0).Item("cCompanyName").ToString.Trim
                txtSageCompany.Text = dtEvolution.Rows(0).Item("cEvolutionCompanyName").ToString.Trim
                companyLinkID = dtEvolution.Rows(0).Item("PK_CompanyLinkingID")

                connString = dtEvolution.Rows(0).Item("cConnectionString").ToString.Trim

                If dtMappingDetails IsNot Nothing AndAlso dtMappingDetails.Rows.Count > 0 Then
                    ' As on the Partner side, checking this radio raises its handler before the
                    ' list is bound and the saved values are applied here.
                    If dtMappingDetails.Rows(0).Item("bIsTaxTYpe") Then
                        rdbEvo_TaxTypes.Checked = True
                    End If
                End If

                If rdbEVO_GLAccounts.Checked Then
                    dtTaxType = objEvolution.GetAllGLAccounts(connString)
                ElseIf rdbEvo_TaxTypes.Checked Then
                    dtTaxType = objEvolution.GetTaxRates(connString)
                End If

                lookupVATDue_Evolution.Properties.DataSource = dtTaxType
                lookupReclaimed_Evolution.Properties.DataSource = dtTaxType

                lookupNetSale_Evolution.Properties.DataSource = dtTaxType
                lookupNetPurchase_Evolution.Properties.DataSource = dtTaxType
                lookupNetEC_Evolution.Properties.DataSource = dtTaxType
                Me.lookupNetECAcq_Evolution.Properties.DataSource = dtTaxType

                If Not IsNewMapping Then
                    ' The saved columns are converted to Int32 when the list is GL accounts and to
                    ' String when it is tax rates, following the same radio that chose the list
                    ' above.
                    If rdbEVO_GLAccounts.Checked Then
                        lookupVATDue_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0).Item("cVATDueOutput"))

                        lookupReclaimed_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0).Item("cInputVATReclaimed"))
                        lookupNetSale_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0).Item("cNetSaleOutput"))
                        lookupNetPurchase_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0).Item("cNetPurchaseInput"))
                        lookupNetEC_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0).Item("cNetECSupply"))
                        lookupNetECAcq_Evolution.EditValue = Convert.ToInt32(dtMappingDetails.Rows(0).Item("cNetECAquisition"))

                    Else

                        lookupVATDue_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0).Item("cVATDueOutput"))

                        lookupReclaimed_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0).Item("cInputVATReclaimed"))
                        lookupNetSale_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0).Item("cNetSaleOutput"))
                        lookupNetPurchase_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0).Item("cNetPurchaseInput"))
                        lookupNetEC_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0).Item("cNetECSupply"))
                        lookupNetECAcq_Evolution.EditValue = Convert.ToString(dtMappingDetails.Rows(0).Item("cNetECAquisition"))
                    End If
                End If
                Return True
            Else
                XtraMessageBox.Show("Selected company is not linked to Partner\evolution company.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
        End If
    End Function

    ''' <summary>
    ''' True when Load found no saved mapping; decides between insert and update on save.
    ''' </summary>
    Public Property IsNewMapping As Boolean

    ''' <summary>
    ''' The parameter shadows the form's property of the same name; btnMapp passes the property, so
    ''' the choice made at load time is the one used.
    ''' </summary>
    Private Sub SaveMapping(ByVal IsNewMapping As Boolean)
        Try

            If CheckValidation() Then
                Dim value As Integer
                ' The list always has eight entries in the same order for both sides: VAT due, 0,
                ' reclaimed, net sale, net purchase, net EC supply, net EC acquisition, 0. The
                ' second and eighth positions are filled with the constant 0.
                Dim objMapping As New ArrayList
                objMapping.Clear()

                If IsPastelPartnerCompany Then
                    objMapping.Add(lookupVATDue_Partner.EditValue)
                    objMapping.Add(0)
                    objMapping.Add(lookupReclaimed_Partner.EditValue)
                    objMapping.Add(lookupNetSale_Partner.EditValue)
                    objMapping.Add(lookupNetPurchase_Partner.EditValue)
                    objMapping.Add(lookupNetEC_Partner.EditValue)
                    objMapping.Add(lookupNetECAcq_Partner.EditValue)
                    objMapping.Add(0)
                Else
                    objMapping.Add(lookupVATDue_Evolution.EditValue)
                    objMapping.Add(0)
                    objMapping.Add(lookupReclaimed_Evolution.EditValue)
                    objMapping.Add(lookupNetSale_Evolution.EditValue)
                    objMapping.Add(lookupNetPurchase_Evolution.EditValue)
                    objMapping.Add(lookupNetEC_Evolution.EditValue)
                    objMapping.Add(lookupNetECAcq_Evolution.EditValue)
                    objMapping.Add(0)
                End If

                ' The flag is 1 for tax types and 0 otherwise; it is the value Load later reads
                ' back from the tax type column to choose which radio to check.
                If Not (IsPastelPartnerCompany) Then
                    If rdbEvo_TaxTypes.Checked Then
                        value = 1
                    Else
                        value = 0
                    End If
                Else
                    If rdbPartner_TaxTypes.Checked Then
                        value = 1
                    Else
                        value = 0
                    End If
                End If


                If IsNewMapping Then
                    ' The form closes only when the insert or update reports success; a False
                    ' result leaves it open with no message.
                    If objSubmitVAT.InsertMAPGLAccount(objMapping, companyLinkID, value) Then
                        XtraMessageBox.Show("Mapping sucessfully mapped.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()
                    End If
                Else
                    If objSubmitVAT.UpdateMAPGLAccount(objMapping, companyLinkID, value) Then
                        XtraMessageBox.Show("Mapping sucessfully updated.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()
                    Else

                    End If
                End If
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnMapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapp.Click
        SaveMapping(IsNewMapping)
    End Sub

    ''' <summary>
    ''' Requires a selection in five lookups of the active side: net EC supply, net purchase, net
    ''' sale, reclaimed and VAT due. The net EC acquisition lookup is not among them. Comparing with
    ''' = Nothing is a value comparison, so an empty string also counts as no selection.
    ''' </summary>
    Private Function CheckValidation() As Boolean

        If IsPastelPartnerCompany Then
            If ((lookupNetEC_Partner.EditValue = Nothing) Or (lookupNetPurchase_Partner.EditValue = Nothing) Or
                (lookupNetSale_Partner.EditValue = Nothing) Or (lookupReclaimed_Partner.EditValue = Nothing) Or
                (lookupVATDue_Partner.EditValue = Nothing)) Then
                XtraMessageBox.Show("Please select all fields.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            If ((lookupNetEC_Evolution.EditValue = Nothing) Or (lookupNetPurchase_Evolution.EditValue = Nothing) Or
           (lookupNetSale_Evolution.EditValue = Nothing) Or (lookupReclaimed_Evolution.EditValue = Nothing) Or
           (lookupVATDue_Evolution.EditValue = Nothing)) Then
                XtraMessageBox.Show("Please select all fields.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Has no load guard, so it also runs when the load code checks this radio for a saved tax type
    ''' mapping. Unchecking does nothing; only the newly checked radio reloads.
    ''' </summary>
    Private Sub rdbEvo_TaxTypes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbEvo_TaxTypes.CheckedChanged
        Dim objEvolution As New clsEvolution
        Try
            If rdbEvo_TaxTypes.Checked Then
                lblCaptionEvo.Text = "Select Tax Type"

                Dim dtTaxtypes As New DataTable

                dtTaxtypes = objEvolution.GetTaxRates(connString)

                ' Selections are cleared before the new list is attached so that values picked
                ' from the GL account list are not kept against tax rates.
                lookupVATDue_Evolution.EditValue = Nothing
                lookupVATDueEC_Evolution.EditValue = Nothing
                lookupReclaimed_Evolution.EditValue = Nothing
                lookupNetSale_Evolution.EditValue = Nothing
                lookupNetPurchase_Evolution.EditValue = Nothing
                lookupNetEC_Evolution.EditValue = Nothing
                lookupNetECAcq_Evolution.EditValue = Nothing

                lookupVATDue_Evolution.Properties.DataSource = dtTaxtypes
                lookupReclaimed_Evolution.Properties.DataSource = dtTaxtypes
                lookupNetSale_Evolution.Properties.DataSource = dtTaxtypes
                lookupNetPurchase_Evolution.Properties.DataSource = dtTaxtypes
                lookupNetEC_Evolution.Properties.DataSource = dtTaxtypes
                lookupNetECAcq_Evolution.Properties.DataSource = dtTaxtypes
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rdbEVO_GLAccounts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbEVO_GLAccounts.CheckedChanged
        Dim objEvolution As New clsEvolution
        Try
            ' The blnFormLoad guard leaves the initial binding to the load code, which restores
            ' saved values after binding.
            If rdbEVO_GLAccounts.Checked And blnFormLoad Then
                lblCaptionEvo.Text = "Select GL Account"
                Dim dtTaxtypes As New DataTable

                dtTaxtypes = objEvolution.GetAllGLAccounts(connString)

                ' The lists are detached and the selections cleared before the new list is
                ' attached, so no old value is matched against the GL account list.
                lookupVATDue_Evolution.Properties.DataSource = Nothing
                lookupReclaimed_Evolution.Properties.DataSource = Nothing
                lookupNetSale_Evolution.Properties.DataSource = Nothing
                lookupNetPurchase_Evolution.Properties.DataSource = Nothing
                lookupNetEC_Evolution.Properties.DataSource = Nothing
                lookupNetECAcq_Evolution.Properties.DataSource = Nothing

                lookupVATDue_Evolution.EditValue = Nothing
                lookupReclaimed_Evolution.EditValue = Nothing
                lookupNetSale_Evolution.EditValue = Nothing
                lookupNetPurchase_Evolution.EditValue = Nothing
                lookupNetEC_Evolution.EditValue = Nothing
                lookupNetECAcq_Evolution.EditValue = Nothing

                lookupVATDue_Evolution.Properties.DataSource = dtTaxtypes
                lookupReclaimed_Evolution.Properties.DataSource = dtTaxtypes
                lookupNetSale_Evolution.Properties.DataSource = dtTaxtypes
                lookupNetPurchase_Evolution.Properties.DataSource = dtTaxtypes
                lookupNetEC_Evolution.Properties.DataSource = dtTaxtypes
                lookupNetECAcq_Evolution.Properties.DataSource = dtTaxtypes
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the Evolution tax type handler, with the list built by LoadParterTaxTypes
    ''' from dtPartner; it also runs during load when a saved mapping uses tax types.
    ''' </summary>
    Private Sub rdbPartner_TaxTypes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbPartner_TaxTypes.CheckedChanged
        Dim objPartner As New clsPartner
        Try
            If rdbPartner_TaxTypes.Checked Then
                lblCaptionPartner.Text = "Select Tax Type"

                Dim dtTaxtypes As New DataTable

                dtTaxtypes = LoadParterTaxTypes(objPartner)

                lookupVATDue_Partner.EditValue = Nothing
                lookupReclaimed_Partner.EditValue = Nothing
                lookupNetSale_Partner.EditValue = Nothing
                lookupNetPurchase_Partner.EditValue = Nothing
                lookupNetEC_Partner.EditValue = Nothing
                lookupNetECAcq_Partner.EditValue = Nothing

                lookupVATDue_Partner.Properties.DataSource = dtTaxtypes
                lookupReclaimed_Partner.Properties.DataSource = dtTaxtypes
                lookupNetSale_Partner.Properties.DataSource = dtTaxtypes
                lookupNetPurchase_Partner.Properties.DataSource = dtTaxtypes
                lookupNetEC_Partner.Properties.DataSource = dtTaxtypes
                lookupNetECAcq_Partner.Properties.DataSource = dtTaxtypes
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On the Partner side the GL accounts radio loads tax boxes, hence the caption; like the
    ''' Evolution GL handler it acts only after the form has finished loading.
    ''' </summary>
    Private Sub rdbPartner_GLAccounts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbPartner_GLAccounts.CheckedChanged
        Dim objPartner As New clsPartner
        Try
            If rdbPartner_GLAccounts.Checked And blnFormLoad Then
                lblCaptionPartner.Text = "Select Tax Boxes"
                Dim dtTaxtypes As New DataTable

                dtTaxtypes = LoadParterTaxBoxes(objPartner)

                lookupVATDue_Partner.Properties.DataSource = Nothing
                lookupReclaimed_Partner.Properties.DataSource = Nothing
                lookupNetSale_Partner.Properties.DataSource = Nothing
                lookupNetPurchase_Partner.Properties.DataSource = Nothing
                lookupNetEC_Partner.Properties.DataSource = Nothing
                lookupNetECAcq_Partner.Properties.DataSource = Nothing


                lookupVATDue_Partner.EditValue = Nothing
                lookupReclaimed_Partner.EditValue = Nothing
                lookupNetSale_Partner.EditValue = Nothing
                lookupNetPurchase_Partner.EditValue = Nothing
                lookupNetEC_Partner.EditValue = Nothing
                lookupNetECAcq_Partner.EditValue = Nothing

                lookupVATDue_Partner.Properties.DataSource = dtTaxtypes
                lookupReclaimed_Partner.Properties.DataSource = dtTaxtypes
                lookupNetSale_Partner.Properties.DataSource = dtTaxtypes
                lookupNetPurchase_Partner.Properties.DataSource = dtTaxtypes
                lookupNetEC_Partner.Properties.DataSource = dtTaxtypes
                lookupNetECAcq_Partner.Properties.DataSource = dtTaxtypes
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
