' A form for entering or importing cross-border sales lines for one schedule of a company,
' checking them, and saving them. LoadData reads the schedule header and the linked accounting
' company, and loads saved lines when the schedule already exists. The rows come from one of two
' places: typed in by hand, with a blank row always kept at the bottom, or fetched from the linked
' company's database. Either way they sit in dtEC, which is bound to the grid. On submit, each VAT
' number is checked through the checkVat web service, duplicate indicators are rejected, and the
' rows are inserted or updated.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports VATFiler.ServiceReference1

Public Class frmECSalesList
    ''' <summary>
    ''' Text editor placed on the customer column when manual entry is chosen, so customer names are
    ''' typed rather than picked.
    ''' </summary>
    Private WithEvents rTxtCustomerNname As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Set in the Finally of the Load handler, so it becomes True even when loading fails.
    ''' </summary>
    Private blnFormLoad As Boolean
    ''' <summary>
    ''' Schedule header row from GetECScheduleByCompany; only its first row is read.
    ''' </summary>
    Dim dTableECDetails As DataTable = Nothing
    ''' <summary>
    ''' Shared, so other code can read the schedule id of the last successful submit without a form
    ''' instance.
    ''' </summary>
    Public Shared EcSchdId As Integer
    Private _intECScheduleID As Integer
    Private _blnIsNew As Boolean
    Private _blnIsLinkedToSageCompany As Boolean
    Private _VATCompanyId As Integer
    Private _blnOpenReadOnly As Boolean
    ''' <summary>
    ''' Used to test the partner link and to fetch the linked company details with its connection
    ''' string.
    ''' </summary>
    Private objVAT As New clsSubmitVatReturn
    Private objECSchedule As New clsManageECSchedule
    Private objEC As New clsManageECSalesList
    ''' <summary>
    ''' First row supplies the connection string that rdbImport_CheckedChanged passes to the report
    ''' queries.
    ''' </summary>
    Dim dtLinkedCompany As DataTable
    ''' <summary>
    ''' Working table bound to grdECSales; it is replaced by MakeECsalesDataTable, by the import
    ''' queries and by GetSavedECSalesDetails, and the validation and save steps all read it.
    ''' </summary>
    Dim dtEC As New DataTable
    ''' <summary>
    ''' Set by LoadData; it decides whether an import uses clsPartner or clsEvolution.
    ''' </summary>
    Dim bPartnerCompany As Boolean

    Dim dtCountry As DataTable
    Dim dvEC As DataView
    Dim dtIndicator As DataTable
    Dim dvIndiactor As DataView
    ''' <summary>
    ''' Callers set this and VATCompanyID before the form loads, because LoadData reads both to
    ''' fetch the header and any saved lines.
    ''' </summary>
    Property ECScheduleID() As Integer
        Get
            Return _intECScheduleID
        End Get
        Set(ByVal value As Integer)
            _intECScheduleID = value
        End Set
    End Property

    Property IsNew() As Boolean
        Get
            Return _blnIsNew
        End Get
        Set(ByVal value As Boolean)
            _blnIsNew = value
        End Set
    End Property

    Property IsLinkedToSageCompany() As Boolean
        Get
            Return _blnIsLinkedToSageCompany
        End Get
        Set(ByVal value As Boolean)
            _blnIsLinkedToSageCompany = value
        End Set
    End Property

    Property VATCompanyID() As Integer
        Get
            Return _VATCompanyId
        End Get
        Set(ByVal value As Integer)
            _VATCompanyId = value
        End Set
    End Property

    Property OpenReadOnly() As Boolean
        Get
            Return _blnOpenReadOnly
        End Get
        Set(ByVal value As Boolean)
            _blnOpenReadOnly = value
        End Set
    End Property


    ''' <summary>
    ''' The indicator lookup is filled before LoadData, so saved lines that bind to the grid already
    ''' have their lookup text.
    ''' </summary>
    Private Sub frmECSalesList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gvECSalesList.BestFitColumns()
        LoadIndicator()
        Try
            LoadData()
            ' In read-only mode the source choice, VAT number editing and submit are turned off,
            ' but the loaded rows still show.
            If _blnOpenReadOnly Then
                Me.rdbEnterManually.Enabled = False
                Me.rdbImport.Enabled = False
                gcVatRegNo.OptionsColumn.AllowEdit = False
                Me.btnSubmit.Enabled = False
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            blnFormLoad = True
        End Try
    End Sub

    ''' <summary>
    ''' Fills the header fields, the linked-company name and, for an existing schedule, the saved
    ''' lines. Exceptions are rethrown to the Load handler, which shows them.
    ''' </summary>
    Private Sub LoadData()
        Try
            dTableECDetails = objECSchedule.GetECScheduleByCompany(VATCompanyID, ECScheduleID)
            If dTableECDetails IsNot Nothing Then
                If dTableECDetails.Rows.Count > 0 Then
                    txtCompanyName.Text = dTableECDetails.Rows(0).Item("cCompanyName").ToString.Trim
                    txtSchedule.Text = dTableECDetails.Rows(0).Item("cScheduleTitle").ToString.Trim
                    dtScheduleStartDate.EditValue = Convert.ToDateTime(dTableECDetails.Rows(0).Item("dStartDate"))
                    dtScheduleEndDate.EditValue = Convert.ToDateTime(dTableECDetails.Rows(0).Item("dEndDate"))
                    dtScheduleDueDate.EditValue = Convert.ToDateTime(dTableECDetails.Rows(0).Item("dDueDate"))
                    ' When the header's link flag is False, importing has no linked source, so
                    ' only manual entry stays available.
                    If Not IsNothing(dTableECDetails.Rows(0).Item("IsLinkToSageCompany")) AndAlso dTableECDetails.Rows(0).Item("IsLinkToSageCompany") = False Then
                        rdbImport.Enabled = False
                    End If
                End If
            End If
            ' The partner test decides the label text, which details query runs and which column
            ' holds the company name. bPartnerCompany keeps the outcome for the import handler.
            If objVAT.IsLinkWithPartnerCompany(VATCompanyID) Then
                LabelControl16.Text = "Linked Pastel Partner Company"
                bPartnerCompany = True
                dtLinkedCompany = objVAT.GetLinkedPartnerCompanyDetails(VATCompanyID)
                If Not IsNothing(dtLinkedCompany) AndAlso dtLinkedCompany.Rows.Count > 0 Then
                    txtSageCompany.Text = dtLinkedCompany.Rows(0).Item("cPartnerCompanyName").ToString.Trim
                End If
            Else
                LabelControl16.Text = "Linked Pastel Evolution Company"
                dtLinkedCompany = objVAT.GetLinkedEvolutionCompanyDetails(VATCompanyID)
                If Not IsNothing(dtLinkedCompany) AndAlso dtLinkedCompany.Rows.Count > 0 Then
                    txtSageCompany.Text = dtLinkedCompany.Rows(0).Item("cEvolutionCompanyName").ToString.Trim
                End If
            End If
            ' New schedules start empty; the grid gets a table only when a source radio button is
            ' chosen.
            If Not IsNew() Then
                dtEC = objEC.GetSavedECSalesDetails(_intECScheduleID)
                grdECSales.DataSource = dtEC
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds the fixed lookup behind the indicator column. Only the values 0, 2 and 3 are offered,
    ''' so no lookup row matches 1.
    ''' </summary>
    Private Sub LoadIndicator()
        dtIndicator = New DataTable
        dtIndicator.Columns.Add("iIndicator", Type.GetType("System.Int32"))
        dtIndicator.Columns.Add("TransactionType", Type.GetType("System.String"))
        Dim dr As DataRow = dtIndicator.NewRow()
        dr(0) = 0
        dr(1) = "0-Goods"
        dtIndicator.Rows.Add(dr)
        dr = dtIndicator.NewRow()
        dr(0) = 2
        dr(1) = "2-Triangulated Goods"
        dtIndicator.Rows.Add(dr)
        dr = dtIndicator.NewRow()
        dr(0) = 3
        dr(1) = "3-Services"
        dtIndicator.Rows.Add(dr)

        rItemGrdLookupIndicator.DataSource = dtIndicator
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Commits pending grid edits, drops the trailing blank entry row, validates, then inserts or
    ''' updates and closes. On a validation failure the form stays open so the user can correct the
    ''' rows.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSubmit.Click
        Cursor = Cursors.WaitCursor
        ' This local object hides the field of the same name for the rest of the handler.
        Dim objEC As New clsManageECSalesList
        Try

            ' The blank row kept at the bottom for manual entry must not be saved or validated. It
            ' is removed only when its CustomerDesc is an empty string, not when it is Nothing.
            If Not IsNothing(gvECSalesList.GetRowCellValue(gvECSalesList.RowCount - 1, "CustomerDesc")) AndAlso _
                gvECSalesList.GetRowCellValue(gvECSalesList.RowCount - 1, "CustomerDesc").ToString = "" Then
                dtEC.Rows.RemoveAt(dtEC.Rows.Count - 1)
            End If
            ' Pushes the open cell editor's value into dtEC before validation reads the table.
            gvECSalesList.UpdateCurrentRow()
            gvECSalesList.CloseEditor()
            ' Marks every row Unchanged, so the insert or update works from current values and not
            ' from row states.
            dtEC.AcceptChanges()

            If gvECSalesList.RowCount > 0 Then
                ' CheckValidation may call the web service once per distinct valid VAT number, so
                ' this step can be slow; the wait cursor covers it.
                Dim bCheckValidation As Boolean = CheckValidation()
                If bCheckValidation Then
                    EcSchdId = ECScheduleID
                    If IsNew Then
                        If rdbEnterManually.Checked Then
                            ' Both branches pass the manual-entry state. The second branch passes
                            ' False only when manual entry is not checked.
                            objEC.InsertECSales(_intECScheduleID, dtEC, rdbEnterManually.Checked)
                        Else
                            objEC.InsertECSales(_intECScheduleID, dtEC, False)
                        End If
                        XtraMessageBox.Show("Record saved successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else

                        ' Existing schedules are saved from the grid's current data source, which
                        ' is dtEC after LoadData or an import.
                        objEC.UpdateECSales(grdECSales.DataSource, False)
                        XtraMessageBox.Show("Record updated successfully.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Me.Close()
                End If
            Else
                XtraMessageBox.Show("No data to Save.", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK,
                                MessageBoxIcon.Error)

        Finally
            objEC = Nothing
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Walks dtEC in order and stops at the first row with no country or no positive TotalSale.
    ''' Each row with a country has its VAT number checked and its bIsValidEntry flag set. Invalid
    ''' numbers are gathered into one warning, and the final result comes from ValidateIndicator.
    ''' </summary>
    Public Function CheckValidation()
        ' Holds the numbers already found valid in this pass. A repeated number skips the web call
        ' and keeps its earlier bIsValidEntry value.
        Dim ArrVatReg As New ArrayList(dtEC.Rows.Count())
        Dim strNotValidVatIndicator As String = ""
        Try
            Dim i As Integer
            For i = 0 To dtEC.Rows.Count() - 1
                If Not IsNothing(dtEC.Rows(i).Item("CountryCode")) AndAlso dtEC.Rows(i).Item("CountryCode").ToString.Trim <> "" Then
                    If Not ArrVatReg.Contains(dtEC.Rows(i).Item("VatReg").ToString.Trim()) Then
                        If CheckVat(dtEC.Rows(i).Item("CountryCode").ToString.Trim(), dtEC.Rows(i).Item("VatReg").ToString.Trim()) Then
                            ArrVatReg.Add(dtEC.Rows(i).Item("VatReg").ToString.Trim())
                            ' 0 and 1 in bIsValidEntry drive the red highlight in
                            ' gvECSalesList_CustomDrawCell.
                            dtEC.Rows(i)("bIsValidEntry") = 0 'Valid Entry
                        Else
                            ' A substring test, so each invalid number is listed only once even
                            ' across several rows. For example, two rows of one customer with the
                            ' same bad number produce one line "Customer : number".
                            If Not strNotValidVatIndicator.Contains(dtEC.Rows(i).Item("VatReg").ToString.Trim()) Then
                                If strNotValidVatIndicator.Length > 0 Then
                                    strNotValidVatIndicator = strNotValidVatIndicator & vbCrLf & dtEC.Rows(i).Item("CustomerDesc") & " : " & dtEC.Rows(i).Item("VatReg").ToString.Trim()
                                Else
                                    strNotValidVatIndicator = dtEC.Rows(i).Item("CustomerDesc") & " : " & dtEC.Rows(i).Item("VatReg").ToString.Trim()
                                End If
                            End If
                            dtEC.Rows(i)("bIsValidEntry") = 1 'Not valid entry
                        End If
                    End If
                Else
                    ' A missing country ends validation at once, before any later rows are
                    ' checked.
                    XtraMessageBox.Show("Please select Country for the Customer '" & dtEC.Rows(i).Item("CustomerDesc") & "'", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If Not IsNothing(dtEC.Rows(i).Item("TotalSale")) AndAlso Convert.ToInt64(dtEC.Rows(i).Item("TotalSale") > 0) Then

                Else
                    XtraMessageBox.Show("Please enter TotalSupply value greater than zero for the Customer '" & dtEC.Rows(i).Item("CustomerDesc") & "'", _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False

                End If
            Next
            If strNotValidVatIndicator.Length > 0 Then
                XtraMessageBox.Show("VAT numbers are invalid for following Customers." & vbCrLf & strNotValidVatIndicator, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Invalid numbers only produce a warning. The indicator check still decides, so the
                ' save can go ahead with those rows marked bIsValidEntry = 1.
            End If
            ' Reached only when every row has a country and a positive total.
            Return ValidateIndicator()


        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sends one country code and VAT number to the service reference's checkVat operation and
    ''' returns its valid flag. A new client is built on each call, and any service or network
    ''' exception goes up to btnSubmit_Click, which shows the message.
    ''' </summary>
    Public Function CheckVat(ByVal CountyCode As String, ByVal VatNumber As String) As Boolean

        Dim oVatload As New checkVatRequest
        Dim ObjVatResponse As New checkVatResponse
        Dim ObjVATService As checkVatPortType

        Try
            oVatload.vatNumber = VatNumber
            oVatload.countryCode = CountyCode
            ObjVATService = New checkVatPortTypeClient
            ObjVatResponse = ObjVATService.checkVat(oVatload)
            Return ObjVatResponse.valid
        Catch ex As Exception
            Throw ex
        End Try

    End Function


    ''' <summary>
    ''' Rejects grid rows that repeat the same customer, country and indicator. Every row is
    ''' compared with each later row (n*(n-1)/2 comparisons). For example, A/GB/0, A/GB/3 and A/GB/0
    ''' fail because rows 0 and 2 match, and A is listed once. Exceptions are shown here and treated
    ''' as failure.
    ''' </summary>
    Private Function ValidateIndicator() As Boolean
        Try
            Dim dv As DataView = New DataView(dtEC)
            Dim customerDesc As String = ""

            Dim CountryCode As String = ""
            Dim strMsg As String = ""
            Dim arrCustomerDesc As ArrayList = Nothing
            arrCustomerDesc = New ArrayList()

            ' Reads grid rows rather than dtEC, so the check follows what the view shows.
            For i As Integer = 0 To gvECSalesList.RowCount - 1
                If Not IsNothing((gvECSalesList.GetRowCellValue(i, "CustomerDesc"))) Then
                    customerDesc = (gvECSalesList.GetRowCellValue(i, "CustomerDesc")).ToString()
                End If
                If Not IsNothing(gvECSalesList.GetRowCellValue(i, "CountryCode")) Then
                    CountryCode = (gvECSalesList.GetRowCellValue(i, "CountryCode")).ToString()
                End If

                If customerDesc <> "" Then
                    If CountryCode <> "" Then
                        For j As Integer = i + 1 To (gvECSalesList.RowCount - 1)
                            If Not IsNothing(gvECSalesList.GetRowCellValue(i, "CustomerDesc")) AndAlso Not IsNothing(gvECSalesList.GetRowCellValue(j, "CustomerDesc")) AndAlso
                                Not IsNothing(gvECSalesList.GetRowCellValue(i, "CountryCode")) AndAlso Not IsNothing(gvECSalesList.GetRowCellValue(j, "CountryCode")) AndAlso
                                Not IsNothing(gvECSalesList.GetRowCellValue(i, "iIndicator")) AndAlso Not IsNothing((gvECSalesList.GetRowCellValue(j, "iIndicator")).ToString()) Then
                                If ((gvECSalesList.GetRowCellValue(i, "CustomerDesc")).ToString() = (gvECSalesList.GetRowCellValue(j, "CustomerDesc")).ToString() _
                                    And (gvECSalesList.GetRowCellValue(i, "CountryCode")).ToString() = (gvECSalesList.GetRowCellValue(j, "CountryCode")).ToString() _
                                    And (gvECSalesList.GetRowCellValue(i, "iIndicator")).ToString() = (gvECSalesList.GetRowCellValue(j, "iIndicator")).ToString()) Then

                                    ' arrCustomerDesc keeps each customer to one line in the
                                    ' message, however many duplicate pairs it has.
                                    If Not arrCustomerDesc.Contains(gvECSalesList.GetRowCellValue(i, "CustomerDesc")) Then
                                        arrCustomerDesc.Add(gvECSalesList.GetRowCellValue(i, "CustomerDesc"))
                                        strMsg = strMsg + (gvECSalesList.GetRowCellValue(i, "CustomerDesc")).ToString() + Chr(13) + Chr(10)
                                    End If

                                End If
                            End If

                        Next
                    End If
                End If
            Next
            If arrCustomerDesc.Count > 0 Then
                XtraMessageBox.Show("You have selected same indicator values with same country for following customers." & Chr(13) + Chr(10) _
                                    & "You can select indicator value for same customer with same country only once." & Chr(13) + Chr(10) + _
                                    strMsg, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, _
                                 MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Escape removes the trailing blank entry row, so an abandoned new row does not stay in dtEC.
    ''' The check reads the last grid row but removes the last table row, so the two must be in the
    ''' same order; clearing the sort in manual mode keeps them aligned.
    ''' </summary>
    Private Sub gvECSalesList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvECSalesList.KeyDown
        If e.KeyCode = Keys.Escape AndAlso dtEC.Rows.Count > 0 Then
            If Convert.ToString(gvECSalesList.GetRowCellValue(gvECSalesList.RowCount - 1, "CustomerDesc")) = "" Then

                dtEC.Rows.RemoveAt(dtEC.Rows.Count - 1)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles two editing rules. A VAT number typed for one row is copied to every row with the
    ''' same customer and country. Typing a customer into the last row appends a fresh blank row, so
    ''' an empty entry row stays at the bottom.
    ''' </summary>
    Private Sub gvECSalesList_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gvECSalesList.ValidatingEditor
        Dim focusedRowCustomerDesc As String = ""
        Dim focusedRowCountryCode As String = ""

        Try
            ' Refreshes the grid control before the other rows are read, so the loop sees the
            ' current cell values.
            Me.grdECSales.Update()
            If Me.gvECSalesList.FocusedColumn.Equals(gcVatRegNo) Then
                If Not (IsDBNull(e.Value.ToString) Or (IsNothing(e.Value))) Then

                    Dim minValue As String = Convert.ToString(e.Value)
                    If Not IsNothing(gvECSalesList.GetRowCellValue(gvECSalesList.FocusedRowHandle, "CustomerDesc")) Then
                        focusedRowCustomerDesc = Convert.ToString(gvECSalesList.GetRowCellValue(gvECSalesList.FocusedRowHandle, "CustomerDesc"))
                    End If
                    If Not IsNothing(gvECSalesList.GetRowCellValue(gvECSalesList.FocusedRowHandle, "CountryCode")) Then
                        focusedRowCountryCode = Convert.ToString(gvECSalesList.GetRowCellValue(gvECSalesList.FocusedRowHandle, "CountryCode"))
                    End If

                    ' The focused row itself matches too, so it also gets the value through
                    ' SetRowCellValue. For example, editing the number on one of three GB rows for
                    ' a customer updates all three.
                    For i As Integer = 0 To gvECSalesList.RowCount - 1
                        If Not IsNothing(gvECSalesList.GetRowCellValue(i, "CustomerDesc")) Then
                            If Not IsNothing(gvECSalesList.GetRowCellValue(i, "CountryCode")) Then

                                If focusedRowCustomerDesc = Convert.ToString(gvECSalesList.GetRowCellValue(i, "CustomerDesc")) AndAlso _
                                   focusedRowCountryCode = Convert.ToString(gvECSalesList.GetRowCellValue(i, "CountryCode")) Then
                                    Me.gvECSalesList.SetRowCellValue(i, "VatReg", minValue)
                                End If
                            End If
                        End If
                    Next
                End If
            ElseIf Me.gvECSalesList.FocusedColumn.Equals(gcCust) Then
                ' Only the last row triggers a new blank row; editing a customer higher up adds
                ' nothing.
                If Not IsNothing(e.Value) And gvECSalesList.FocusedRowHandle = dtEC.Rows.Count - 1 Then
                    gvECSalesList.GroupCount = 1
                    AddEmptyRowToDtEC()
                End If
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Switching to manual entry opens the customer, country and total columns for editing,
    ''' attaches the text and country editors, and makes sure a blank entry row exists at the end.
    ''' </summary>
    Private Sub rdbEnterManually_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbEnterManually.CheckedChanged
        Try
            If rdbEnterManually.Checked = True Then
                MakeColumnsEditable(True)
                gcCust.ColumnEdit = rTxtCustomerNname
                LoadCountryCodes()
                If (IsNothing(dtEC)) OrElse dtEC.Rows.Count = 0 Then
                    MakeECsalesDataTable()
                End If

                If Not IsNothing(dtEC) AndAlso dtEC.Rows.Count > 0 Then
                    Dim i As Integer
                    ' Looks for an existing blank row. If none is found, VB leaves i at Rows.Count
                    ' after the loop. For example, with 3 filled rows i ends at 3, equal to Count,
                    ' so a blank row is added.
                    For i = 0 To dtEC.Rows.Count - 1
                        If Not IsNothing(dtEC.Rows(i).Item("CustomerDesc")) Then
                            If dtEC.Rows(i).Item("CustomerDesc").ToString = "" Then
                                Exit For
                            End If
                        End If
                    Next
                    If i = dtEC.Rows.Count Then
                        AddEmptyRowToDtEC()
                    End If

                End If
                ' Covers a table that is still empty after the scan, such as one just created by
                ' MakeECsalesDataTable.
                If IsNothing(dtEC) OrElse dtEC.Rows.Count = 0 Then
                    AddEmptyRowToDtEC()
                End If
                ' Clearing the sort keeps the grid in table order, so the blank row stays last
                ' where the Escape, submit and editor handlers expect it.
                gvECSalesList.SortInfo.Clear()
                gcCust.VisibleIndex = 0

            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the column layout used for manual entry and binds it to the grid. The column names
    ''' match what the validation, indicator and drawing code read.
    ''' </summary>
    Private Sub MakeECsalesDataTable()
        Try
            dtEC = New DataTable
            dtEC.Columns.Add("CustomerDesc", Type.GetType("System.String"))
            dtEC.Columns.Add("CustomerCode", Type.GetType("System.String"))
            dtEC.Columns.Add("CountryCode", Type.GetType("System.String"))
            dtEC.Columns.Add("VatReg", Type.GetType("System.String"))
            dtEC.Columns.Add("TotalSale", Type.GetType("System.Int32"))
            dtEC.Columns.Add("iIndicator", Type.GetType("System.Int32"))
            dtEC.Columns.Add("bIsValidEntry", Type.GetType("System.Int32"))

            grdECSales.DataSource = dtEC

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the placeholder entry row. Empty strings and zeros avoid DBNull in the later
    ''' ToString and Convert calls, and bIsValidEntry 0 keeps the row unhighlighted.
    ''' </summary>
    Private Sub AddEmptyRowToDtEC()
        Try
            Dim _datarow1 As DataRow
            _datarow1 = dtEC.NewRow()
            _datarow1.Item("CustomerCode") = ""
            _datarow1.Item("CustomerDesc") = ""
            _datarow1.Item("CountryCode") = ""
            _datarow1.Item("VatReg") = ""
            _datarow1.Item("TotalSale") = 0
            ' Indicator 0 matches the first row of the indicator lookup.
            _datarow1.Item("iIndicator") = 0
            _datarow1.Item("bIsValidEntry") = 0
            dtEC.Rows.Add(_datarow1)

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the fixed country lookup each time manual entry is chosen. CountryCode is the value
    ''' stored in the row and passed to CheckVat.
    ''' </summary>
    Private Sub LoadCountryCodes()
        Try
            dtCountry = New DataTable
            dtCountry.Columns.Add("CountryCode", Type.GetType("System.String"))
            dtCountry.Columns.Add("CountryName", Type.GetType("System.String"))

            Dim dr As DataRow = dtCountry.NewRow
            dr(0) = "AT"
            dr(1) = "Austria"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "BE"
            dr(1) = "Belgium"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "BG"
            dr(1) = "Bulgaria"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "CZ"
            dr(1) = "Czech Republic"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "DK"
            dr(1) = "Denmark"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "DE"
            dr(1) = "Germany"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "EE"
            dr(1) = "Estonia"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "IE"
            dr(1) = "Ireland"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "GR"
            dr(1) = "Greece"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "ES"
            dr(1) = "Spain"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "FR"
            dr(1) = "France"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "IT"
            dr(1) = "Italy"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "CY"
            dr(1) = "Cyprus"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "LV"
            dr(1) = "Latvia"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "LT"
            dr(1) = "Lithunia"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "LU"
            dr(1) = "Luxembourg"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "HU"
            dr(1) = "Hungary"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "NL"
            dr(1) = "Netherlands"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "MT"
            dr(1) = "Malta"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "PL"
            dr(1) = "Poland"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "SE"
            dr(1) = "Sweden"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "SK"
            dr(1) = "Slovakia"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "PT"
            dr(1) = "Portugal"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "FI"
            dr(1) = "Finland"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "RO"
            dr(1) = "Romania"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "GB"
            dr(1) = "United Kingdom"
            dtCountry.Rows.Add(dr)

            dr = dtCountry.NewRow
            dr(0) = "SI"
            dr(1) = "Slovenia"
            dtCountry.Rows.Add(dr)

            rItemGridLookUpCountry.DataSource = dtCountry
            rItemGridLookUpCountry.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFit
            ' The country editor is attached here rather than at load, so it is set once the user
            ' picks manual entry.
            gcCountryCode.ColumnEdit = rItemGridLookUpCountry
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub rItemGridLookUpCountry_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles rItemGridLookUpCountry.CloseUp
        Try

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when three or more rows of dtEC share the focused row's customer and country;
    ''' a pair such as indicators 0 and 3 returns True. It also returns False, the function's
    ''' default, when either value is blank or Nothing, or after an error message.
    ''' </summary>
    Private Function IsCustNameEntryValid() As Boolean
        Try
            Dim dv As DataView = New DataView(dtEC)
            Dim customerDesc As String = ""

            Dim CountryCode As String = ""
            If Not IsNothing(gvECSalesList.GetRowCellValue(gvECSalesList.FocusedRowHandle, "CustomerDesc")) Then
                If Not IsNothing(gvECSalesList.GetRowCellValue(gvECSalesList.FocusedRowHandle, "CountryCode")) Then
                    customerDesc = gvECSalesList.GetRowCellValue(gvECSalesList.FocusedRowHandle, "CustomerDesc").ToString()
                    CountryCode = gvECSalesList.GetRowCellValue(gvECSalesList.FocusedRowHandle, "CountryCode").ToString()

                    If customerDesc <> "" Then
                        If CountryCode <> "" Then
                            ' Single quotes are doubled so a name such as O'Neil still forms a
                            ' valid RowFilter string literal.
                            dv.RowFilter = "CustomerDesc = '" + customerDesc.Replace("'", "''") + "' AND CountryCode = '" + CountryCode.Replace("'", "''") + "'"

                            If dv.Count >= 3 Then
                                Return False
                            Else
                                Return True
                            End If


                        End If
                    End If
                End If
            End If


        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Importing fetches lines for the whole months the schedule spans from the linked company
    ''' database. It then makes VAT number and indicator editable, locks the other columns, and
    ''' drops blank rows.
    ''' </summary>
    Private Sub rdbImport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbImport.CheckedChanged
        If rdbImport.Checked = True Then
            Dim objPartner As New clsPartner
            Dim objEvolution As New clsEvolution
            gvECSalesList.BestFitColumns()
            Try

                Dim dStartDate As DateTime = Convert.ToDateTime(Me.dtScheduleStartDate.EditValue)
                Dim dYear As Integer = dStartDate.Year
                Dim dMonth As Integer = Convert.ToDateTime(Me.dtScheduleStartDate.EditValue).Month

                ' The start is moved back to the first day of the schedule's start month.
                Dim dateStart As DateTime = New DateTime(dYear, dMonth, 1)

                Dim dStartStr As String
                Dim dEndStr As String
                Dim dEndDate As New DateTime
                ' Formatting to yyyy-MM-dd and converting back drops any time part of the end
                ' date.
                Dim ConfigDate As DateTime = Convert.ToDateTime(Me.dtScheduleEndDate.EditValue).ToString("yyyy-MM-dd")
                ' Gives the last day of the end month. For an end date on day 15, adding a month
                ' gives day 15 of the next month, and stepping back 15 days lands on the last day
                ' of the end month. A day-31 end date becomes day 30 of a 30-day next month, and
                ' stepping back 30 days lands on the same last day.
                dEndDate = DateAdd(DateInterval.Day, -(DateAdd(DateInterval.Month, 1, (ConfigDate)).Day), DateAdd(DateInterval.Month, 1, ConfigDate))

                ' converts date in to yyyy-MM-dd to get the table from DB
                dStartStr = dateStart.ToString("yyyy-MM-dd")
                dEndStr = dEndDate.ToString("yyyy-MM-dd")

                If bPartnerCompany Then
                    If dtLinkedCompany.Rows.Count > 0 Then
                        ' For a partner company, existing rows with a customer are kept and the
                        ' report is fetched only when there are none.
                        If Not IsNothing(dtEC) AndAlso dtEC.Rows.Count > 0 AndAlso dtEC.Select("CustomerDesc <> ''").Length > 0 Then

                        Else
                            ' The report is read through the linked company's stored connection
                            ' string with the yyyy-MM-dd bounds.
                            dtEC = objPartner.GetECSalesReport(dtLinkedCompany.Rows(0).Item("cConnectionString"), dStartStr, dEndStr)
                            If Not IsNothing(dtEC) AndAlso dtEC.Rows.Count > 0 Then

                                grdECSales.DataSource = dtEC

                                ' The column's ReadOnly flag is cleared so VAT numbers and
                                ' indicators can be edited in the grid.
                                dtEC.Columns("VatReg").ReadOnly = False
                                gcVatRegNo.OptionsColumn.AllowEdit = True
                                dtEC.Columns("iIndicator").ReadOnly = False
                                grdColIndicator.OptionsColumn.AllowEdit = True

                            End If
                        End If
                    End If

                Else
                    If dtLinkedCompany.Rows.Count > 0 Then

                        ' Unlike the partner branch, this always replaces dtEC, dropping any rows
                        ' entered by hand.
                        dtEC = objEvolution.GetECSalesAmount(dtLinkedCompany.Rows(0).Item("cConnectionString"), dStartStr, dEndStr)

                        If Not IsNothing(dtEC) Then

                            dtEC.Columns("VatReg").ReadOnly = False
                            grdECSales.DataSource = dtEC
                            dtEC.Columns("VatReg").ReadOnly = False
                            dtEC.Columns("CountryCode").ReadOnly = False
                            gcVatRegNo.OptionsColumn.AllowEdit = True
                            dtEC.Columns("iIndicator").ReadOnly = False
                            grdColIndicator.OptionsColumn.AllowEdit = True

                        End If
                    End If

                End If

                ' The manual radio button is normally unchecked once import is checked, so
                ' imported customers, countries and totals are locked.
                If rdbEnterManually.Checked = False Then
                    MakeColumnsEditable(False)
                    If Not (IsNothing(dtEC) OrElse dtEC.Rows.Count <= 0) Then
                        ' Runs backward so RemoveAt does not shift rows that have not yet been
                        ' visited.
                        For i As Integer = (dtEC.Rows.Count - 1) To 0 Step -1
                            If Not IsNothing(dtEC.Rows(i).Item("CustomerDesc")) Then
                                If dtEC.Rows(i).Item("CustomerDesc").ToString = "" Then
                                    dtEC.Rows.RemoveAt(i)
                                End If
                            End If
                        Next
                    End If
                End If

            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                objPartner = Nothing
            End Try


        End If
    End Sub

    ''' <summary>
    ''' Toggles edit and focus together for the customer, country and total columns. VAT number and
    ''' indicator editing are set elsewhere.
    ''' </summary>
    Private Sub MakeColumnsEditable(ByVal bIsEditable As Boolean)
        gcCountryCode.OptionsColumn.AllowEdit = bIsEditable
        gcCountryCode.OptionsColumn.AllowFocus = bIsEditable
        gcCust.OptionsColumn.AllowEdit = bIsEditable
        gcCust.OptionsColumn.AllowFocus = bIsEditable
        gcTotalSale.OptionsColumn.AllowEdit = bIsEditable
        gcTotalSale.OptionsColumn.AllowFocus = bIsEditable
    End Sub

    Private Sub rItemGrdLookupIndicator_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles rItemGrdLookupIndicator.Enter
    End Sub
    Private Sub HighLightErroRow()
    End Sub

    ''' <summary>
    ''' Paints a non-empty VAT number cell red with white text when its row's bIsValidEntry is 1, as
    ''' set by CheckValidation. Rows with a missing or DBNull flag keep the default look.
    ''' </summary>
    Private Sub gvECSalesList_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvECSalesList.CustomDrawCell
        Try
            If e.Column.Equals(gcVatRegNo) Then
                If Convert.ToString(e.CellValue) <> "" Then
                    If Not (IsNothing(gvECSalesList.GetRowCellValue(e.RowHandle, "bIsValidEntry")) OrElse IsDBNull(gvECSalesList.GetRowCellValue(e.RowHandle, "bIsValidEntry"))) Then
                        If Convert.ToInt32(gvECSalesList.GetRowCellValue(e.RowHandle, "bIsValidEntry")) = 1 Then

                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.White
                            e.Appearance.Options.UseBackColor = True
                            e.Appearance.Options.UseForeColor = True


                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, _applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
