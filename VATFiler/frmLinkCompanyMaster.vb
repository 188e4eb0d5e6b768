' Creates or edits a link between a VAT company and a Sage company, which is either a partner
' company or an Evolution company. On load it fills three lookups through clsManageCompany, then
' either clears the selections for a new link or restores them from LinkRecord. Two radio buttons
' pick the kind of Sage company, and their handlers switch which lookup can be edited. Saving
' checks the selections, runs two existence checks, and then inserts or updates depending on
' IsNewLinking, closing the form on success. The caller must set IsNewLinking, and LinkRecord for
' edits, before the form loads.
Imports DevExpress.XtraEditors

Public Class frmLinkCompanyMaster

#Region "Global variables"
    ''' <summary>
    ''' Every read and write of company and link data goes through this one instance.
    ''' </summary>
    Dim objManageCompany As New clsManageCompany
    ''' <summary>
    ''' dtSageCompany first holds the partner table and is then replaced by the Evolution table,
    ''' while each lookup keeps the DataSource it was given.
    ''' </summary>
    Dim dtVATCompany As DataTable = Nothing, dtSageCompany As DataTable = Nothing
    Dim dRow As DataRow
    ''' <summary>
    ''' Defaults to False, so a caller that never sets it gets edit mode, which reads LinkRecord.
    ''' </summary>
    Dim isNewLink As Boolean
#End Region

#Region "Properties"

    ''' <summary>
    ''' The row of the link being edited, read only when IsNewLinking is False.
    ''' </summary>
    Public Property LinkRecord() As DataRow
        Get
            Return dRow
        End Get
        Set(ByVal value As DataRow)
            dRow = value
        End Set
    End Property

    ''' <summary>
    ''' Picks the insert or update path and is read in Load, so it must be set before the form is
    ''' shown.
    ''' </summary>
    Public Property IsNewLinking() As Boolean
        Get
            Return isNewLink
        End Get
        Set(ByVal value As Boolean)
            isNewLink = value
        End Set
    End Property

#End Region

#Region "Form Events"

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmLinkCompanyMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The lookups get their data sources first so that the keys set below can match loaded
        ' rows.
        LoadVATCompaniese()
        LoadSagePartnerCompaniese()
        LoadSageEvolutionCompanise()

        If IsNewLinking Then
            lookupPartner.EditValue = Nothing
            lookupVAT.EditValue = Nothing
        Else
            ' In edit mode, LinkRecord must be set before the form loads and must hold
            ' FK_SageCompany, FK_CompanyID, PK_CompanyLinkingID and bIsPartnerCompany ("Yes" or
            ' "NO"), which picks the option and so the lookup that shows the Sage company.
            rbEvolution.Checked = (LinkRecord("bIsPartnerCompany").ToString = "NO")
            ' The radio handlers clear both lookups whenever the option changes, so the Sage key
            ' is assigned only after the option has been set.
            If rbPartner.Checked Then lookupPartner.EditValue = CLng(LinkRecord("FK_SageCompany")) Else lookupEvolution.EditValue = CLng(LinkRecord("FK_SageCompany"))
            lookupVAT.EditValue = CLng(LinkRecord("FK_CompanyID"))
        End If
    End Sub

    Private Sub LoadVATCompaniese()
        Try
            Dim defaultView As DataView = Nothing
            dtVATCompany = objManageCompany.GetCompanies(0)
            defaultView = dtVATCompany.DefaultView
            ' The filter applies to the table's DefaultView, so dtVATCompany itself keeps every
            ' row while the lookup offers only companies whose IsLinkToSageCompany is 1.
            defaultView.RowFilter = "IsLinkToSageCompany=1"
            lookupVAT.Properties.DataSource = defaultView
        Catch ex As Exception
            ' Each loader catches its own errors, so a failure leaves just that lookup empty and
            ' loading goes on.
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LoadSagePartnerCompaniese()
        Try
            dtSageCompany = objManageCompany.GetPartnerCompanise()
            lookupPartner.Properties.DataSource = dtSageCompany

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub LoadSageEvolutionCompanise()
        Try
            dtSageCompany = objManageCompany.GetEvolutionCompanise()
            lookupEvolution.Properties.DataSource = dtSageCompany

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub btnLinkCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLinkCompany.Click
        LinkCompany()
    End Sub

    Private Sub LinkCompany()
        Try
            ' A missing VAT company stops the save before any Sage lookup is read.
            If lookupVAT.EditValue = Nothing Then
                XtraMessageBox.Show("Please select VAT Company.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Keys come back as Long and are narrowed to Integer, so a value outside Integer range
            ' throws, which the Catch below reports.
            Dim VATCompanyID As Integer = CLng(lookupVAT.EditValue)
            Dim linkCompanyID As Integer = 0
            ' 1 means partner and 0 means Evolution, which is also how the type is compared with
            ' bIsPartnerCompany "Yes".
            Dim linkType As Int16 = 0

            If rbPartner.Checked = True Then
                linkType = 1
                linkCompanyID = CLng(lookupPartner.EditValue)
                If lookupPartner.EditValue = Nothing Then
                    XtraMessageBox.Show("Select Pastel partner company.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                linkType = 0
                linkCompanyID = CLng(lookupEvolution.EditValue)
                If lookupEvolution.EditValue = Nothing Then
                    XtraMessageBox.Show("Select Pastel Evolution company.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If


            ' Both checks must return True for the link to be saved; if either returns False the
            ' user sees "Linking already present". When an existing link keeps its VAT company,
            ' or its Sage company of the same kind, that check is skipped.
            Dim keepsVATCompany As Boolean = Not IsNewLinking AndAlso VATCompanyID = CLng(LinkRecord("FK_CompanyID"))
            ' Example: an edited link has FK_SageCompany 5 and "Yes". Picking partner 5 gives
            ' linkType 1, so (True) = (True) and the check is skipped. Picking Evolution 5 gives
            ' (False) = (True), so the check runs.
            Dim keepsSageCompany As Boolean = Not IsNewLinking AndAlso linkCompanyID = CLng(LinkRecord("FK_SageCompany")) AndAlso (linkType = 1) = (LinkRecord("bIsPartnerCompany").ToString = "Yes")
            ' And does not short-circuit, so both existence checks are called even when the first
            ' returns False.
            If (keepsVATCompany OrElse objManageCompany.CheckLinkingExistsForVATCompany(VATCompanyID, linkType)) And (keepsSageCompany OrElse objManageCompany.CheckLinkingExistsForSageCompany(linkCompanyID, linkType)) Then
                If IsNewLinking Then
                    ' If the insert returns False, nothing is shown and the form stays open.
                    If objManageCompany.LinkCompany(VATCompanyID, linkCompanyID, linkType) Then
                        XtraMessageBox.Show("Linking successfully done.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()
                    End If
                Else
                    ' Updating reuses PK_CompanyLinkingID from LinkRecord and stores the link type
                    ' chosen, which may differ from the row's old one.
                    If objManageCompany.UpdateLink(CInt(LinkRecord("PK_CompanyLinkingID")), VATCompanyID, linkCompanyID, linkType) Then
                        XtraMessageBox.Show("Linking successfully updated.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()
                    End If
                End If
            Else
                XtraMessageBox.Show("Linking already present.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub rbPartner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPartner.CheckedChanged
        ' Enables and unlocks the chosen kind's lookup, disables and locks the other, and clears
        ' both, so a key picked from one list is never saved as the other kind.
        If rbPartner.Checked Then
            lookupPartner.Enabled = True
            lookupPartner.Properties.ReadOnly = False
            lookupPartner.EditValue = Nothing
            lookupEvolution.Enabled = False
            lookupEvolution.Properties.ReadOnly = True
            lookupEvolution.EditValue = Nothing
        Else
            lookupPartner.Enabled = False
            lookupPartner.Properties.ReadOnly = True
            lookupPartner.EditValue = Nothing
            lookupEvolution.Enabled = True
            lookupEvolution.Properties.ReadOnly = False
            lookupEvolution.EditValue = Nothing
        End If
    End Sub

    Private Sub rbEvolution_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEvolution.CheckedChanged
        ' Mirrors the partner handler, so the lookups end in the same state whichever of the two
        ' handlers runs.
        If rbEvolution.Checked Then
            lookupEvolution.Enabled = True
            lookupEvolution.Properties.ReadOnly = False
            lookupEvolution.EditValue = Nothing
            lookupPartner.Enabled = False
            lookupPartner.Properties.ReadOnly = True
            lookupPartner.EditValue = Nothing
        Else
            lookupPartner.Enabled = True
            lookupPartner.Properties.ReadOnly = False
            lookupPartner.EditValue = Nothing
            lookupEvolution.Enabled = False
            lookupEvolution.Properties.ReadOnly = True
            lookupEvolution.EditValue = Nothing

        End If
    End Sub

#End Region
End Class
