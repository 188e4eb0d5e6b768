<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmECSalesList
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmECSalesList))
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.dtScheduleDueDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtSageCompany = New DevExpress.XtraEditors.TextEdit()
        Me.dtScheduleEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtScheduleStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtSchedule = New DevExpress.XtraEditors.TextEdit()
        Me.txtCompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSubmit = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grdECSales = New DevExpress.XtraGrid.GridControl()
        Me.gvECSalesList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcCust = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcCountryCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcVatRegNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rTxtVatReg = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.gcTotalSale = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rTxtEditTotalSale = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.grdColCustCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdColIndicator = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rItemGrdLookupIndicator = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.gvLkItem = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcbIsValidEntry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rItemGridLookUpCountry = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.gvLookUpCountry = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.rdbImport = New System.Windows.Forms.RadioButton()
        Me.rdbEnterManually = New System.Windows.Forms.RadioButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.dtScheduleDueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleDueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSageCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleEndDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleStartDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtScheduleStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSchedule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.grdECSales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvECSalesList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rTxtVatReg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rTxtEditTotalSale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rItemGrdLookupIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLkItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rItemGridLookUpCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLookUpCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.LabelControl15)
        Me.GroupControl3.Controls.Add(Me.LabelControl16)
        Me.GroupControl3.Controls.Add(Me.dtScheduleDueDate)
        Me.GroupControl3.Controls.Add(Me.txtSageCompany)
        Me.GroupControl3.Controls.Add(Me.dtScheduleEndDate)
        Me.GroupControl3.Controls.Add(Me.dtScheduleStartDate)
        Me.GroupControl3.Controls.Add(Me.txtSchedule)
        Me.GroupControl3.Controls.Add(Me.txtCompanyName)
        Me.GroupControl3.Controls.Add(Me.LabelControl14)
        Me.GroupControl3.Controls.Add(Me.LabelControl13)
        Me.GroupControl3.Controls.Add(Me.LabelControl12)
        Me.GroupControl3.Controls.Add(Me.LabelControl11)
        Me.GroupControl3.Location = New System.Drawing.Point(4, 2)
        Me.GroupControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl3.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(691, 155)
        Me.GroupControl3.TabIndex = 24
        Me.GroupControl3.Text = "Company Schedule Details"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(43, 131)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(91, 13)
        Me.LabelControl15.TabIndex = 29
        Me.LabelControl15.Text = "Schedule Due Date"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(43, 67)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(157, 13)
        Me.LabelControl16.TabIndex = 11
        Me.LabelControl16.Text = "Linked Pastel Evolution Company"
        '
        'dtScheduleDueDate
        '
        Me.dtScheduleDueDate.EditValue = Nothing
        Me.dtScheduleDueDate.Enabled = False
        Me.dtScheduleDueDate.Location = New System.Drawing.Point(219, 128)
        Me.dtScheduleDueDate.Name = "dtScheduleDueDate"
        Me.dtScheduleDueDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.dtScheduleDueDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.dtScheduleDueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtScheduleDueDate.Properties.ReadOnly = True
        Me.dtScheduleDueDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtScheduleDueDate.Size = New System.Drawing.Size(116, 20)
        Me.dtScheduleDueDate.TabIndex = 28
        '
        'txtSageCompany
        '
        Me.txtSageCompany.EditValue = ""
        Me.txtSageCompany.Enabled = False
        Me.txtSageCompany.Location = New System.Drawing.Point(219, 64)
        Me.txtSageCompany.Name = "txtSageCompany"
        Me.txtSageCompany.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtSageCompany.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtSageCompany.Properties.ReadOnly = True
        Me.txtSageCompany.Size = New System.Drawing.Size(465, 20)
        Me.txtSageCompany.TabIndex = 10
        Me.txtSageCompany.TabStop = False
        '
        'dtScheduleEndDate
        '
        Me.dtScheduleEndDate.EditValue = Nothing
        Me.dtScheduleEndDate.Enabled = False
        Me.dtScheduleEndDate.Location = New System.Drawing.Point(219, 106)
        Me.dtScheduleEndDate.Name = "dtScheduleEndDate"
        Me.dtScheduleEndDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.dtScheduleEndDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.dtScheduleEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtScheduleEndDate.Properties.Mask.EditMask = "y"
        Me.dtScheduleEndDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtScheduleEndDate.Properties.ReadOnly = True
        Me.dtScheduleEndDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtScheduleEndDate.Size = New System.Drawing.Size(116, 20)
        Me.dtScheduleEndDate.TabIndex = 3
        '
        'dtScheduleStartDate
        '
        Me.dtScheduleStartDate.EditValue = Nothing
        Me.dtScheduleStartDate.Enabled = False
        Me.dtScheduleStartDate.Location = New System.Drawing.Point(219, 85)
        Me.dtScheduleStartDate.Name = "dtScheduleStartDate"
        Me.dtScheduleStartDate.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.dtScheduleStartDate.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.dtScheduleStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtScheduleStartDate.Properties.Mask.EditMask = "y"
        Me.dtScheduleStartDate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtScheduleStartDate.Properties.ReadOnly = True
        Me.dtScheduleStartDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtScheduleStartDate.Size = New System.Drawing.Size(116, 20)
        Me.dtScheduleStartDate.TabIndex = 2
        '
        'txtSchedule
        '
        Me.txtSchedule.EditValue = ""
        Me.txtSchedule.Enabled = False
        Me.txtSchedule.Location = New System.Drawing.Point(219, 43)
        Me.txtSchedule.Name = "txtSchedule"
        Me.txtSchedule.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtSchedule.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtSchedule.Properties.ReadOnly = True
        Me.txtSchedule.Size = New System.Drawing.Size(465, 20)
        Me.txtSchedule.TabIndex = 1
        '
        'txtCompanyName
        '
        Me.txtCompanyName.EditValue = ""
        Me.txtCompanyName.Enabled = False
        Me.txtCompanyName.Location = New System.Drawing.Point(219, 22)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtCompanyName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtCompanyName.Properties.ReadOnly = True
        Me.txtCompanyName.Size = New System.Drawing.Size(465, 20)
        Me.txtCompanyName.TabIndex = 0
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(43, 109)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl14.TabIndex = 8
        Me.LabelControl14.Text = "Schedule End Date"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(43, 88)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl13.TabIndex = 7
        Me.LabelControl13.Text = "Schedule Start Date"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(43, 46)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl12.TabIndex = 6
        Me.LabelControl12.Text = "Schedule"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(43, 25)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl11.TabIndex = 5
        Me.LabelControl11.Text = "Company"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(620, 504)
        Me.btnExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 25)
        ToolTipItem1.Text = "Close screen (Alt + X)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnExit.SuperTip = SuperToolTip1
        Me.btnExit.TabIndex = 27
        Me.btnExit.Text = "&Exit"
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(538, 504)
        Me.btnSubmit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnSubmit.LookAndFeel.UseWindowsXPTheme = True
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 25)
        ToolTipItem2.Text = "Save EC Sales details (Alt + S)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnSubmit.SuperTip = SuperToolTip2
        Me.btnSubmit.TabIndex = 26
        Me.btnSubmit.Text = "&Save"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.grdECSales)
        Me.GroupControl2.Location = New System.Drawing.Point(4, 216)
        Me.GroupControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl2.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(691, 284)
        Me.GroupControl2.TabIndex = 25
        Me.GroupControl2.Text = "EC Sales List Details"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Location = New System.Drawing.Point(8, 260)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(464, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "*Please make sure entered VAT Registration number is valid for specified country." & _
            ""
        '
        'grdECSales
        '
        Me.grdECSales.Location = New System.Drawing.Point(4, 26)
        Me.grdECSales.MainView = Me.gvECSalesList
        Me.grdECSales.Name = "grdECSales"
        Me.grdECSales.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rTxtVatReg, Me.rItemGrdLookupIndicator, Me.rItemGridLookUpCountry, Me.rTxtEditTotalSale})
        Me.grdECSales.Size = New System.Drawing.Size(680, 227)
        Me.grdECSales.TabIndex = 0
        Me.grdECSales.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvECSalesList})
        '
        'gvECSalesList
        '
        Me.gvECSalesList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcCust, Me.gcCountryCode, Me.gcVatRegNo, Me.gcTotalSale, Me.grdColCustCode, Me.grdColIndicator, Me.gcbIsValidEntry})
        Me.gvECSalesList.GridControl = Me.grdECSales
        Me.gvECSalesList.GroupCount = 1
        Me.gvECSalesList.Name = "gvECSalesList"
        Me.gvECSalesList.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvECSalesList.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcCust, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'gcCust
        '
        Me.gcCust.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gcCust.AppearanceHeader.Options.UseFont = True
        Me.gcCust.Caption = "Customer"
        Me.gcCust.FieldName = "CustomerDesc"
        Me.gcCust.Name = "gcCust"
        Me.gcCust.OptionsColumn.AllowEdit = False
        Me.gcCust.Width = 80
        '
        'gcCountryCode
        '
        Me.gcCountryCode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gcCountryCode.AppearanceHeader.Options.UseFont = True
        Me.gcCountryCode.Caption = "Country Code"
        Me.gcCountryCode.FieldName = "CountryCode"
        Me.gcCountryCode.Name = "gcCountryCode"
        Me.gcCountryCode.OptionsColumn.AllowEdit = False
        Me.gcCountryCode.Visible = True
        Me.gcCountryCode.VisibleIndex = 0
        Me.gcCountryCode.Width = 88
        '
        'gcVatRegNo
        '
        Me.gcVatRegNo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gcVatRegNo.AppearanceHeader.Options.UseFont = True
        Me.gcVatRegNo.Caption = "Customer VAT Reg. No."
        Me.gcVatRegNo.ColumnEdit = Me.rTxtVatReg
        Me.gcVatRegNo.FieldName = "VatReg"
        Me.gcVatRegNo.Name = "gcVatRegNo"
        Me.gcVatRegNo.Visible = True
        Me.gcVatRegNo.VisibleIndex = 1
        Me.gcVatRegNo.Width = 140
        '
        'rTxtVatReg
        '
        Me.rTxtVatReg.AutoHeight = False
        Me.rTxtVatReg.Mask.EditMask = "n0"
        Me.rTxtVatReg.MaxLength = 15
        Me.rTxtVatReg.Name = "rTxtVatReg"
        '
        'gcTotalSale
        '
        Me.gcTotalSale.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gcTotalSale.AppearanceHeader.Options.UseFont = True
        Me.gcTotalSale.Caption = "Total Value of Supplies"
        Me.gcTotalSale.ColumnEdit = Me.rTxtEditTotalSale
        Me.gcTotalSale.FieldName = "TotalSale"
        Me.gcTotalSale.Name = "gcTotalSale"
        Me.gcTotalSale.OptionsColumn.AllowEdit = False
        Me.gcTotalSale.Visible = True
        Me.gcTotalSale.VisibleIndex = 2
        Me.gcTotalSale.Width = 139
        '
        'rTxtEditTotalSale
        '
        Me.rTxtEditTotalSale.AutoHeight = False
        Me.rTxtEditTotalSale.Mask.EditMask = "n0"
        Me.rTxtEditTotalSale.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.rTxtEditTotalSale.MaxLength = 15
        Me.rTxtEditTotalSale.Name = "rTxtEditTotalSale"
        '
        'grdColCustCode
        '
        Me.grdColCustCode.Caption = "Customer Code"
        Me.grdColCustCode.FieldName = "CustomerCode"
        Me.grdColCustCode.Name = "grdColCustCode"
        Me.grdColCustCode.OptionsColumn.AllowEdit = False
        Me.grdColCustCode.Width = 86
        '
        'grdColIndicator
        '
        Me.grdColIndicator.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdColIndicator.AppearanceHeader.Options.UseFont = True
        Me.grdColIndicator.Caption = "Indicator"
        Me.grdColIndicator.ColumnEdit = Me.rItemGrdLookupIndicator
        Me.grdColIndicator.FieldName = "iIndicator"
        Me.grdColIndicator.Name = "grdColIndicator"
        Me.grdColIndicator.Visible = True
        Me.grdColIndicator.VisibleIndex = 3
        Me.grdColIndicator.Width = 64
        '
        'rItemGrdLookupIndicator
        '
        Me.rItemGrdLookupIndicator.AutoHeight = False
        Me.rItemGrdLookupIndicator.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFit
        Me.rItemGrdLookupIndicator.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rItemGrdLookupIndicator.DisplayMember = "TransactionType"
        Me.rItemGrdLookupIndicator.Name = "rItemGrdLookupIndicator"
        Me.rItemGrdLookupIndicator.NullText = ""
        Me.rItemGrdLookupIndicator.PopupFormSize = New System.Drawing.Size(100, 75)
        Me.rItemGrdLookupIndicator.ValueMember = "iIndicator"
        Me.rItemGrdLookupIndicator.View = Me.gvLkItem
        '
        'gvLkItem
        '
        Me.gvLkItem.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLkItem.Name = "gvLkItem"
        Me.gvLkItem.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLkItem.OptionsView.ShowGroupPanel = False
        '
        'gcbIsValidEntry
        '
        Me.gcbIsValidEntry.Caption = "Is Valid Entry"
        Me.gcbIsValidEntry.FieldName = "bIsValidEntry"
        Me.gcbIsValidEntry.Name = "gcbIsValidEntry"
        '
        'rItemGridLookUpCountry
        '
        Me.rItemGridLookUpCountry.AutoHeight = False
        Me.rItemGridLookUpCountry.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rItemGridLookUpCountry.DisplayMember = "CountryName"
        Me.rItemGridLookUpCountry.Name = "rItemGridLookUpCountry"
        Me.rItemGridLookUpCountry.NullText = "[Select Country]"
        Me.rItemGridLookUpCountry.ValueMember = "CountryCode"
        Me.rItemGridLookUpCountry.View = Me.gvLookUpCountry
        '
        'gvLookUpCountry
        '
        Me.gvLookUpCountry.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvLookUpCountry.Name = "gvLookUpCountry"
        Me.gvLookUpCountry.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLookUpCountry.OptionsView.ShowGroupPanel = False
        '
        'rdbImport
        '
        Me.rdbImport.AutoSize = True
        Me.rdbImport.Location = New System.Drawing.Point(43, 28)
        Me.rdbImport.Name = "rdbImport"
        Me.rdbImport.Size = New System.Drawing.Size(136, 17)
        Me.rdbImport.TabIndex = 30
        Me.rdbImport.TabStop = True
        Me.rdbImport.Text = "&Import EC Sales Details"
        Me.rdbImport.UseVisualStyleBackColor = True
        '
        'rdbEnterManually
        '
        Me.rdbEnterManually.AutoSize = True
        Me.rdbEnterManually.Location = New System.Drawing.Point(219, 28)
        Me.rdbEnterManually.Name = "rdbEnterManually"
        Me.rdbEnterManually.Size = New System.Drawing.Size(175, 17)
        Me.rdbEnterManually.TabIndex = 30
        Me.rdbEnterManually.TabStop = True
        Me.rdbEnterManually.Text = "&Enter EC Sales Details Manually"
        Me.rdbEnterManually.UseVisualStyleBackColor = True
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.rdbImport)
        Me.GroupControl1.Controls.Add(Me.rdbEnterManually)
        Me.GroupControl1.Location = New System.Drawing.Point(4, 159)
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(691, 55)
        Me.GroupControl1.TabIndex = 28
        Me.GroupControl1.Text = "Company Schedule Details"
        '
        'frmECSalesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(699, 531)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.GroupControl3)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.GroupControl2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(705, 543)
        Me.Name = "frmECSalesList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EC Sales List"
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.dtScheduleDueDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleDueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSageCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleEndDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleStartDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtScheduleStartDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSchedule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.grdECSales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvECSalesList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rTxtVatReg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rTxtEditTotalSale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rItemGrdLookupIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLkItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rItemGridLookUpCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLookUpCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSageCompany As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtScheduleEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtScheduleStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtSchedule As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCompanyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSubmit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grdECSales As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvECSalesList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtScheduleDueDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rTxtVatReg As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents grdColIndicator As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rItemGrdLookupIndicator As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents gvLkItem As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rItemGridLookUpCountry As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents gvLookUpCountry As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents rdbImport As System.Windows.Forms.RadioButton
    Friend WithEvents rdbEnterManually As System.Windows.Forms.RadioButton
    Friend WithEvents gcCust As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcCountryCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcVatRegNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTotalSale As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdColCustCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rTxtEditTotalSale As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcbIsValidEntry As DevExpress.XtraGrid.Columns.GridColumn
End Class
