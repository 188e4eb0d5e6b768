' Validates the figures on the VAT submission form and keeps them consistent. Two change handlers
' derive Total VAT as output VAT plus EC acquisition VAT, and Net VAT as the absolute difference
' between Total VAT and VAT reclaimed, so editing an input flows through to both derived boxes.
' Another handler tidies lone minus signs and negative zeros, and the Auto option fills the inputs
' from GL account balances for the schedule period. CheckValidation returns False at the first
' failed rule, after focusing the field concerned and telling the user.
Imports System.Math
Imports System.Data
Imports DevExpress.XtraEditors
Partial Public Class frmSubmiVAT
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Public Variables"
#End Region

#Region "Local Variables"
#End Region


#Region "Validation Functions "
    ''' <summary>
    ''' Validation checking for Submit VAT screen
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckValidation() As Boolean
        ' Each empty-field check focuses its box before the message, and the order of the checks
        ' decides which missing field is reported first.
        Try
            If txtVATDueOutput.Text.Trim = "" Then
                txtVATDueOutput.Select()
                XtraMessageBox.Show("Please enter VAT Due on outputs.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtVATDueEC.Text.Trim = "" Then
                txtVATDueEC.Select()
                XtraMessageBox.Show("Please enter VAT due on EC acquisitions.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtTotalVAT.Text.Trim = "" Then
                txtTotalVAT.Select()
                XtraMessageBox.Show("Please enter total VAT.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtTOtalVatReclaimed.Text.Trim = "" Then
                txtTOtalVatReclaimed.Select()
                XtraMessageBox.Show("Please enter VAT reclaimed on inputs.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtNetVAT.Text.Trim = "" Then
                txtNetVAT.Select()
                XtraMessageBox.Show("Please enter net VAT.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtNetSalesOutPut.Text.Trim = "" Then
                txtNetSalesOutPut.Select()
                XtraMessageBox.Show("Please enter net sales and outputs.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtNetPurchaseInput.Text.Trim = "" Then
                txtNetPurchaseInput.Select()
                XtraMessageBox.Show("Please enter net purchases and inputs.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtNetECSupply.Text.Trim = "" Then
                txtNetECSupply.Select()
                XtraMessageBox.Show("Please enter net EC supplies.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtNetECAquisition.Text.Trim = "" Then
                txtNetECAquisition.Select()
                XtraMessageBox.Show("Please enter net EC acquisitions.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If txtAASBalancePayment.Text.Trim = "" Then
                txtAASBalancePayment.Select()
                XtraMessageBox.Show("Please enter AAS balancing payment.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            ' The AAS balancing payment may not exceed net VAT, recomputed here from the totals
            ' rather than read from txtNetVAT. Example: total 500 and reclaimed 300 give 200, so
            ' an AAS of 250 fails while 200 passes.
            If Math.Abs(Convert.ToDecimal(txtTotalVAT.EditValue) - Convert.ToDecimal(txtTOtalVatReclaimed.EditValue)) < Convert.ToDecimal(txtAASBalancePayment.EditValue) Then
                txtAASBalancePayment.Select()
                XtraMessageBox.Show("AAS balancing payment amount cannot be greater Net VAT amount.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            ' A schedule ending after today is allowed only if the user confirms. blnStatus is
            ' True when the answer is No, which fails the validation.
            If dtScheduleEndDate.EditValue > Now.Date Then
                Dim blnStatus As Boolean = (XtraMessageBox.Show("You are about to enter details for a future period. You won't be able to submit this to HMRC yet." & vbCrLf & "Do you want to continue ?", _applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No)
                If blnStatus = True Then
                    Return False
                End If
            End If
            ' A negative AAS always passes the earlier comparison, since an absolute difference is
            ' never below a negative number, so this separate check is what blocks it.
            If Convert.ToDouble(txtAASBalancePayment.Text.Trim()) < 0 Then
                XtraMessageBox.Show("Negative 'AAS balancing Payment' amount is not accepted by HMRC gateway.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Exceptions, such as a conversion failure on non-numeric text, go to the caller
            ' rather than being shown here.
            Throw ex
        End Try
    End Function
#End Region


#Region "Submit VAT Screen Textbox Change "
    ''' <summary>
    ''' Change the total vat value on change of Vat due on outputs and VAT due on EC acquisitions fields on Submit Vat Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtVATDueOutput_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVATDueOutput.EditValueChanged, txtVATDueEC.EditValueChanged
        Try
            ' The sum is skipped while either box is empty or holds only '-' or '.', partial
            ' entries that Convert.ToDecimal cannot parse. Example: 120.50 on outputs and 30 on EC
            ' acquisitions set Total VAT to 150.50.
            If txtVATDueOutput.Text.Trim <> "" And txtVATDueEC.Text.Trim <> "" And txtVATDueOutput.Text.Trim <> "-" And txtVATDueEC.Text.Trim <> "-" Then
                If Convert.ToString(txtVATDueOutput.EditValue).Trim = "." Then
                    Exit Sub
                End If
                If Convert.ToString(txtVATDueEC.EditValue).Trim = "." Then
                    Exit Sub
                End If
                txtTotalVAT.EditValue = Convert.ToDecimal(txtVATDueOutput.EditValue) + Convert.ToDecimal(txtVATDueEC.EditValue)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Change the Net VAT value on change of Total vat and total vat reclaimed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtTOtalVatReclaimed_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTOtalVatReclaimed.EditValueChanged, txtTotalVAT.EditValueChanged
        Try
            ' Because txtTotalVAT is in this handler's list, a change to either VAT-due box
            ' cascades through the handler above into this recomputation.
            If txtTOtalVatReclaimed.Text.Trim <> "" And txtTotalVAT.Text.Trim <> "" And txtTOtalVatReclaimed.Text.Trim <> "-" And txtTotalVAT.Text.Trim <> "-" Then
                If Convert.ToString(txtTOtalVatReclaimed.EditValue).Trim = "." Then
                    Exit Sub
                End If
                ' Net VAT is always shown as a positive amount, and the sign is carried by
                ' lblVatReturn. Example: total 150.50 and reclaimed 200 give Net VAT 49.50 with
                ' the label shown.
                txtNetVAT.EditValue = System.Math.Abs(Convert.ToDecimal(txtTotalVAT.EditValue) - Convert.ToDecimal(txtTOtalVatReclaimed.EditValue))
                If Convert.ToDecimal(txtTotalVAT.EditValue) - Convert.ToDecimal(txtTOtalVatReclaimed.EditValue) < 0 Then
                    lblVatReturn.Visible = True
                Else
                    lblVatReturn.Visible = False
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Load values on Submit VAT form based on Auto/Manual Option Selection
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdbImport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbImport.CheckedChanged
        Try
            Cursor = Cursors.WaitCursor
            ' Nothing is loaded unless blnFormLoad is True, and unchecking Auto leaves the current
            ' values in place.
            If blnFormLoad Then
                If rdbImport.Checked = True Then
                    'Auto
                    'Load values from DB based on mapping in GL Account settings           
                    Dim Values As Dictionary(Of String, Decimal) = objVAT.GetGLAccounts(VATCompanyID, dtScheduleStartDate.EditValue, dtScheduleEndDate.EditValue)
                    If Values.Count > 0 Then
                        ' Writing these boxes raises their change handlers, so Total VAT and Net
                        ' VAT are recomputed from the loaded figures.
                        txtVATDueOutput.Text = Values("cVATDueOutput")
                        txtTOtalVatReclaimed.Text = Values("cInputVATReclaimed")
                        ' The four net figures become whole numbers. Convert.ToInt32 on a Decimal
                        ' rounds to the nearest integer with halves to even, so 1234.5 becomes
                        ' 1234 and 1235.5 becomes 1236.
                        txtNetSalesOutPut.Text = Convert.ToInt32(Values("cNetSaleOutput"))
                        txtNetPurchaseInput.Text = Convert.ToInt32(Values("cNetPurchaseInput"))
                        txtNetECSupply.Text = Convert.ToInt32(Values("cNetECSupply"))
                        txtNetECAquisition.Text = Convert.ToInt32(Values("cNetECAquisition"))
                    Else
                        'Show warning message if GL accounts are not mapped
                        XtraMessageBox.Show("GL accounts are not mapped for selected company.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Falls back to the manual option so the user can type the figures
                        ' instead.
                        rdbManaul.Checked = True
                    End If
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The cursor is restored whether the load succeeds, fails or finds no mapping.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' If the value entered is '-' it is cleared, and a negative zero such as '-0' is replaced with 0
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtVATDueOutput_Properties_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    txtVATDueOutput.EditValueChanged, _
    txtVATDueEC.EditValueChanged, _
    txtTOtalVatReclaimed.EditValueChanged, _
    txtNetSalesOutPut.EditValueChanged, _
    txtNetPurchaseInput.EditValueChanged, _
    txtNetECSupply.EditValueChanged, _
    txtNetECAquisition.EditValueChanged, _
    txtAASBalancePayment.EditValueChanged
        ' This handler runs on every value change of the eight amount boxes, not on leaving them.
        ' A lone '-' is cleared and '-0', '-0.0' or '-0.00' becomes '0', while other negatives
        ' such as '-5' are left as typed.
        Try
            If CType(sender, TextEdit).Text.Trim = "-" Then
                CType(sender, TextEdit).Text = ""
            ElseIf CType(sender, TextEdit).Text.Trim = "-0" Or CType(sender, TextEdit).Text.Trim = "-0.0" Or CType(sender, TextEdit).Text.Trim = "-0.00" Then
                CType(sender, TextEdit).Text = "0"
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

   
End Class
