' Lists EC Sales schedules in a grid and sends a selected schedule to the HMRC gateway. LoadData
' fills the grid and the company lookup from clsManageECSalesList, and the company choice filters
' the grid through the DataTable's default view. Submitting goes through several checks on the
' focused row: the network, any earlier correlation ID and its status, the stored login, and the
' entry flags. It then builds XML with clsECSaleList, sends it, and passes the response to
' ReadCoRelationID. Status checks reuse the stored correlation ID, and submitting, checking status
' and editing details reload the grid when they reach their end.
Imports VATFiler.OnlineVATReturn.BC
Imports System.Xml.Serialization
Imports System.IO
Imports Base32v2
Imports System.Xml
Imports Pervasive.Data.SqlClient
Imports VATFiler.OnlineVATReturn.BIZ
Public Class frmSubmitECSalesListWithHMRCGateway
    ''' <summary>
    ''' Bound to GrdEC. It is replaced each time LoadData(True) runs, so its DefaultView.RowFilter
    ''' is lost and has to be set again after each reload, which SetFilter does.
    ''' </summary>
    Dim dtableECSales As New DataTable
    ''' <summary>
    ''' One manager shared by the loading, filtering and submit code for list, company and
    ''' correlation ID lookups.
    ''' </summary>
    Dim objfileECSale As New clsManageECSalesList
    ''' <summary>
    ''' Focused row handle saved before the detail form opens, so focus can be put back after the
    ''' grid reloads.
    ''' </summary>
    Dim intOldRowHandle As Integer
#Region "Methods"
    ''' <summary>
    ''' blnLoadGriddata False only rebinds the company lookup, which is what the form's Load handler
    ''' uses. True also fetches and rebinds the grid. The filter is set again in both cases.
    ''' </summary>
    Private Sub LoadData(ByVal blnLoadGriddata As Boolean)
        Dim lngCompanyID As Long

        Try
            If blnLoadGriddata Then
                dtableECSales = objfileECSale.GetECSalesList
                GrdEC.DataSource = dtableECSales
            End If

            ' A lookup with no selection leaves lngCompanyID at 0, so nothing is restored below.
            If lkpCompany.EditValue IsNot Nothing Then
                lngCompanyID = lkpCompany.EditValue
            End If

            ' Rebinding the lookup's data source can drop its current value, so the ID read above
            ' is written back afterwards. For example, a selected company 5 is saved, the
            ' companies are rebound, and then 5 is set again.
            lkpCompany.Properties.DataSource = objfileECSale.GetCompanies
            If lngCompanyID > 0 Then lkpCompany.EditValue = lngCompanyID
            ' Applied last because the grid table may have just been replaced.
            SetFilter()


        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Clears the shared form reference first, so the main form no longer points at this instance
    ''' after it closes. The main form's caption is then reset.
    ''' </summary>
    Private Sub CloseForm()
        OnlineVATReturn.BIZ.UIHelper.SubmitECSale = Nothing
        me.Close()
       OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT.lblCaption.text = "VAT Filer"

    End Sub
    Private Sub SetFilter()
        Try

            ' A selected ID such as 7 gives the filter "FK_CompanyID = 7". Anything else shows
            ' every row.
            If lkpCompany.EditValue IsNot Nothing And lkpCompany.EditValue > 0 Then
                dtableECSales.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
            Else
                dtableECSales.DefaultView.RowFilter = ""
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Only checks that a network is present, not that the gateway can be reached. It warns the
    ''' user and returns False when there is no network.
    ''' </summary>
    Private Function CheckConnected() As Boolean


        If My.Computer.Network.IsAvailable = False Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Computer is not connected with network.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Events"
    Private Sub frmSubmitFileECSalesListWithHMRCGateway_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            LoadData(False)            
            
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region


    ''' <summary>
    ''' Reloads the grid, then clears the company lookup. When a company was selected, this raises
    ''' EditValueChanged, whose Else branch clears the row filter.
    ''' </summary>
    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        Try

            LoadData(True)
            lkpCompany.EditValue = Nothing

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub lkpCompany_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lkpCompany.EditValueChanged
        Try

            ' Only a positive ID triggers a reload. A value of zero or less leaves the grid and
            ' filter as they are.
            If lkpCompany.EditValue IsNot Nothing Then
                If lkpCompany.EditValue > 0 Then
                    ' LoadData writes the same company ID back into the lookup. Because the value
                    ' does not change, this should not raise the event again.
                    LoadData(True)
                    dtableECSales.DefaultView.RowFilter = "FK_CompanyID = " & lkpCompany.EditValue
                End If
            Else
                dtableECSales.DefaultView.RowFilter = ""
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    Private Sub barbtnExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnExit.ItemClick
      
        CloseForm()
    End Sub

    ''' <summary>
    ''' Submits the focused schedule. Early Exit Sub calls inside the Try still pass through
    ''' Finally, which puts the cursor back, but they skip the reload at the end.
    ''' </summary>
    Private Sub barbtnProcess_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnProcess.ItemClick
        Dim sXMLstring As String

        Dim strcoRelationId As String
        Dim strMonthYear As String
        Me.Cursor = Cursors.WaitCursor
        Dim dtECSalesData As New DataTable
        Dim sparateDate() As String
        Dim dtECScheduleDetail As New DataTable
        Dim objectECSales As New clsECSaleList
        Dim objManageEcSalesList As New clsManageECSalesList
        Dim dictEcVatNumErr As New Dictionary(Of String, String)
        Dim dictEc As New Dictionary(Of String, Double)
        Dim intSubmittedECID As Integer
        Dim dtTransactionUpdatedOnServer As Date

        Dim StrResponseCode As String


       

        ' Stays 0 for a first submission. It only takes the PK_ECSalesSubmittedID of the focused
        ' row when that row is being re-submitted after an error.
        intSubmittedECID = 0


        Try

            If CheckConnected() = False Then Exit Sub

            If gvEC.FocusedRowHandle < 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            'code chek for ReSubmit EC sales
            Dim strAnswer As Boolean
            Dim strConfirmMsg As String
            ' A stored correlation ID means the schedule was already sent. Unless its status is
            ' "error", the user is offered a status check instead of a new submission.
            If objfileECSale.getCorrelationID(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID")).Trim <> String.Empty And gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cStatus").ToString.ToLower <> "error" Then
                strAnswer = DevExpress.XtraEditors.XtraMessageBox.Show("EC Sales details are submitted for this record," & vbCrLf & "Do you want to check status ?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
                If strAnswer Then
                    barBtnCheckStatus.PerformClick()
                End If


            Else

                If gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "cStatus").ToString.ToLower = "error" Then

                    strConfirmMsg = "Do you want to Re-submit EC Sales details for selected record ?"

                    If Not (IsNothing(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSalesSubmittedID"))) Then
                        intSubmittedECID = gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSalesSubmittedID").ToString.Trim
                    End If
                Else
                    strConfirmMsg = "Do you want to submit EC Sales details for selected record ?"
                End If
                strAnswer = DevExpress.XtraEditors.XtraMessageBox.Show(strConfirmMsg, Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes


                If strAnswer Then


                    'get ec sales details

                    dtECSalesData = objfileECSale.GetECSalesDetails(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID"))

                    'get user detail for select sheduleData
                    dtECScheduleDetail = objfileECSale.GetCompanyScheduleDetails(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID"))
                    ' Nothing is sent unless both the sales lines and the schedule details came
                    ' back with rows.
                    If dtECSalesData.Rows.Count > 0 And dtECScheduleDetail.Rows.Count > 0 Then

                        ' The return period comes from the schedule end date. For example, an end
                        ' date in March gives month "03". The split then yields the year and "03",
                        ' and index 1 becomes the month text returned by getMonthInStringForm(3).
                        dtTransactionUpdatedOnServer = dtECScheduleDetail.Rows(0)("dEndDate")
                        strMonthYear = dtTransactionUpdatedOnServer.Year & "-" & dtTransactionUpdatedOnServer.Month.ToString("00")
                        Try
                            sparateDate = strMonthYear.Split(New Char() {"-"c})
                            sparateDate(1) = objectECSales.getMonthInStringForm(Integer.Parse(sparateDate(1)))
                        Catch ex As Exception
                            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try

                        ' A DBNull EC user name is treated as missing gateway login details, and
                        ' the else branch reports this.
                        If Not IsDBNull(dtECScheduleDetail.Rows(0)("cECUserName")) Then
                            Dim strCompanyScheduleName As String = gvEC.GetFocusedRowCellValue("cCompanyName1").ToString.Trim & "-" & gvEC.GetFocusedRowCellValue("cScheduleTitle").ToString.Trim


                            'check ec sales data  and vatnumber
                            If ValidateEcSalesDetails(dtECSalesData) = False Then
                                ' Answering Yes opens the detail editor through barbtnView, which
                                ' is the same path as a double-click. Either answer stops the
                                ' submission.
                                Dim answer As Boolean = DevExpress.XtraEditors.XtraMessageBox.Show("Selected schedule contains invalid customer vat registration number(s)." & vbCrLf & "Do you want to correct them now?", Common._applicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes

                                If answer Then
                                    barbtnView.PerformClick()
                                    Exit Sub
                                Else

                                    Exit Sub

                                End If

                            End If

                            'create xml file for EC sales details
                            sXMLstring = objectECSales.GenerateSubmitXML(dtECScheduleDetail.Rows(0)("cECUserName"), dtECScheduleDetail.Rows(0)("cECPassword"), dtECScheduleDetail.Rows(0)("cSubmitterName"), dtECScheduleDetail.Rows(0)("cPostCode"), dtECScheduleDetail.Rows(0)("cVATRegNo"), sparateDate(1), sparateDate(0), dtECSalesData, strCompanyScheduleName)


                            ' An empty XML string skips sending, so no call is made to the
                            ' gateway.
                            If sXMLstring <> "" Then
                                ' submit ec sales XMLto gateway 
                                'call WebService for Submit  and get the co_relation id
                                StrResponseCode = objectECSales.SubmitECSalesDetails(sXMLstring)
                                ' The raw gateway response goes to ReadCoRelationID together with
                                ' the IDs, the sales data and the XML itself. intSubmittedECID
                                ' tells it whether this is a re-submission.
                                strcoRelationId = objManageEcSalesList.ReadCoRelationID(StrResponseCode, strCompanyScheduleName, gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSalesID"), dtECSalesData, dtECScheduleDetail.Rows(0)("PK_CompanyID"), intSubmittedECID, sXMLstring)


                            End If
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("HMRC login Details for EC Sales are not entered for selected company.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        End If

                    End If


                End If

            End If

            ' Refreshes the grid so that the new status and correlation ID appear.
            LoadData(True)

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            objectECSales = Nothing
            Me.Cursor = Cursors.Default
        End Try
        
    End Sub

    ''' <summary>
    ''' Returns False for a null or empty table, or when any row has bIsValidEntry = 1. It returns
    ''' True only when rows exist and none has that flag. The caller treats False as containing
    ''' invalid VAT numbers.
    ''' </summary>
    Private Function ValidateEcSalesDetails(ByVal dtEC As DataTable) As Boolean
        Dim dviewECdata As DataView
        Try
            If Not (IsNothing(dtEC)) AndAlso dtEC.Rows.Count > 0 Then
                dviewECdata = New DataView(dtEC)
                dviewECdata.RowFilter = "bIsValidEntry = 1"
                If dviewECdata.Count > 0 Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

   
    ''' <summary>
    ''' Uses the correlation ID stored for the focused schedule. CheckStatusNew receives it with the
    ''' schedule ID, the company and schedule name, and the company ID.
    ''' </summary>
    Private Sub barBtnCheckStatus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barBtnCheckStatus.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Dim objectFileECSale As New clsFileHMRCVAT
        Dim objectECSales As New clsECSaleList
        Dim objManageEcSalesList As New clsManageECSalesList
        Dim strcoRelationId As String

        Dim strCompanyScheduleName As String
        Try
            If CheckConnected() = False Then Exit Sub

            If gvEC.FocusedRowHandle >= 0 Then
                strcoRelationId = objManageEcSalesList.getCorrelationID(gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID"))

                ' An empty correlation ID means nothing has been sent yet for this schedule, so
                ' the gateway is not called.
                If strcoRelationId.Trim <> String.Empty Then

                    strCompanyScheduleName = gvEC.GetFocusedRowCellValue("cCompanyName1").ToString.Trim & "-" & gvEC.GetFocusedRowCellValue("cScheduleTitle").ToString.Trim

                    objManageEcSalesList.CheckStatusNew(strcoRelationId, gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "PK_ECSheduleID"), strCompanyScheduleName, gvEC.GetRowCellValue(gvEC.FocusedRowHandle, "FK_CompanyID"))


                Else
                    'Message for No outgoing submission is pending
                    DevExpress.XtraEditors.XtraMessageBox.Show("EC Sales details not submitted to HMRC gateway.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Reloads so that any status written by CheckStatusNew is shown.
            LoadData(True)


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            objectECSales = Nothing
            Me.Cursor = Cursors.Default

        End Try


    End Sub
 

    ''' <summary>
    ''' The history form is shown modally and disposed in Finally, whether ShowDialog returns
    ''' normally or throws.
    ''' </summary>
    Private Sub barbtnActionHistory_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnActionHistory.ItemClick
        Dim objfrmECActionHistory As New frmECActionHistory
        Try
            objfrmECActionHistory.StartPosition = FormStartPosition.CenterParent
            objfrmECActionHistory.ShowDialog()
        Catch ex As Exception

        Finally
            objfrmECActionHistory.Dispose()
        End Try
    End Sub

    Private Sub rbtnOpenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnOpenFile.Click
        Dim tempFilepath As String
        Try

            If Me.gvEC.RowCount > 0 And Me.gvEC.FocusedRowHandle >= 0 Then
                ' A blank XMLColumn value means there is no stored XML to show, so the handler
                ' returns at once.
                If Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "XMLColumn").ToString.Trim = "" Then
                    Exit Sub
                End If
                ' cSubmitXML holds the submitted XML as a byte array. Both Nothing and DBNull are
                ' ruled out before it is cast to Byte().
                If Not (Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "cSubmitXML") Is Nothing) Then

                    If Not (Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "cSubmitXML") Is System.DBNull.Value) Then
                        Dim fs As System.IO.FileStream
                        Dim fileBytes As [Byte]() = Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "cSubmitXML")
                        ' The temp file name is built from the agent company name and the schedule
                        ' title, passed through SafeFileName, with ".xml" added.
                        tempFilepath = SafeFileName(Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "cAgentCompanyName") & "-" & Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "cScheduleTitle")) & ".xml"
                        Try
                            ' Any earlier copy with the same name is deleted first. A failed
                            ' delete is ignored, and File.Create below overwrites the file in any
                            ' case.
                            If File.Exists(Path.GetTempPath & "\" & tempFilepath) Then
                                System.IO.File.Delete(Path.GetTempPath & "\" & tempFilepath)
                            End If
                        Catch ex As Exception

                        End Try
                        ' Only a non-empty byte array is written and opened.
                        If fileBytes.Length > 0 Then
                            fs = System.IO.File.Create(Path.GetTempPath & "\" & tempFilepath, fileBytes.Length, IO.FileOptions.None)
                            fs.Write(fileBytes, 0, fileBytes.Length)
                            ' The stream is closed before Process.Start, so the bytes are flushed
                            ' and the file is not held open when another program opens it.
                            fs.Close()
                            fs = Nothing

                            Dim dataFilePath As New ProcessStartInfo(Path.GetTempPath & "\" & tempFilepath)
                            ' Starting a process with a file path opens the file in whatever
                            ' program is registered for .xml files.
                            Process.Start(dataFilePath)
                        End If
                    End If
                End If


            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the detail editor for the focused schedule. The View button and the bar item reach
    ''' this same code through barbtnView_ItemClick.
    ''' </summary>
    Private Sub grdEC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEC.DoubleClick
        Dim objCreateVat As clsManageECSalesList = New clsManageECSalesList()
        Dim objVatReturn As New clsSubmitVatReturn
        Try

            If Me.gvEC.RowCount > 0 And Me.gvEC.FocusedRowHandle >= 0 Then
                intOldRowHandle = Me.gvEC.FocusedRowHandle

                Dim frmCreate As New frmECSalesList
                frmCreate.ECScheduleID = Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "PK_ECSheduleID")
                frmCreate.IsLinkedToSageCompany = Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "IsLinkToSageCompany")
                frmCreate.IsNew = False
                frmCreate.VATCompanyID = Me.gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "FK_CompanyID")
                ' added to disable save function when vat return of that month is submitted
                If gvEC.GetRowCellValue(Me.gvEC.FocusedRowHandle, "cReturnSubmitted") = "Yes" Then
                    frmCreate.OpenReadOnly = True
                End If
                ' Runs modally, so the reload below only happens after the editor closes.
                frmCreate.ShowDialog()
                LoadData(True)
                If intOldRowHandle >= 0 Then
                    ' Focus is restored by row handle, which is a position in the view, not a key.
                    ' The same position is focused again after the reload.
                    Me.gvEC.FocusedRowHandle = intOldRowHandle
                End If
            Else
                ' Any exception raised below is caught and shown in a message.
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select record to view details.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The plain buttons below forward to the bar items with PerformClick, so each pair of controls
    ''' shares one handler.
    ''' </summary>
    Private Sub btnActionHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        barbtnActionHistory.PerformClick()
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        barbtnProcess.PerformClick()
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        barbtnView.PerformClick()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        CloseForm()
    End Sub

    Private Sub barbtnView_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnView.ItemClick
        ' Calls the double-click handler directly, passing along the bar event's arguments.
        grdEC_DoubleClick(sender, e)
    End Sub

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        barBtnCheckStatus.PerformClick()
    End Sub
End Class
