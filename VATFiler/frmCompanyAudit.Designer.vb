<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyAudit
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
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompanyAudit))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarbtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubExportOptions = New DevExpress.XtraBars.BarSubItem()
        Me.BarExportExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.BarExportRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.BarExportPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.BarExportHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.BarPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grdCompany = New DevExpress.XtraGrid.GridControl()
        Me.gvCompany = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolFK_CompanyID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolcTransactionType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolLastModifiedDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolAgentCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolContactName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolVATRegNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolContactTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolContactForename = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolcContactSurname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolWorkEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolPersonalEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolPreferedEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolLandLineType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolLandLineNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolLandLineExtension = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolMobileType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolMobileNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolPreferedNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolFaxType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolFaxNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolFaxExtension = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolHRMCUserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolIsLinkToSageCompany = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnHiddenExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHiddenRefresh = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImageCollection1
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarbtnExit, Me.barbtnRefresh, Me.BarSubExportOptions, Me.BarExportExcel, Me.BarExportRTF, Me.BarExportPDF, Me.BarExportHTML, Me.BarPrintPreview})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 8
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnRefresh, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubExportOptions, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'BarbtnExit
        '
        Me.BarbtnExit.Caption = "E&xit"
        Me.BarbtnExit.Id = 0
        Me.BarbtnExit.ImageIndex = 0
        Me.BarbtnExit.Name = "BarbtnExit"
        ToolTipItem13.Text = "Click here to close (Alt +X)."
        SuperToolTip13.Items.Add(ToolTipItem13)
        Me.BarbtnExit.SuperTip = SuperToolTip13
        '
        'barbtnRefresh
        '
        Me.barbtnRefresh.Caption = "&Refresh"
        Me.barbtnRefresh.Id = 1
        Me.barbtnRefresh.ImageIndex = 4
        Me.barbtnRefresh.Name = "barbtnRefresh"
        ToolTipItem12.Text = "Refresh Data on Screen (Alt + R)."
        SuperToolTip12.Items.Add(ToolTipItem12)
        Me.barbtnRefresh.SuperTip = SuperToolTip12
        '
        'BarSubExportOptions
        '
        Me.BarSubExportOptions.Caption = "&Export Options"
        Me.BarSubExportOptions.Id = 2
        Me.BarSubExportOptions.ImageIndex = 5
        Me.BarSubExportOptions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportRTF), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportPDF), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportHTML), New DevExpress.XtraBars.LinkPersistInfo(Me.BarPrintPreview)})
        Me.BarSubExportOptions.Name = "BarSubExportOptions"
        ToolTipItem14.Text = "Data Export Options"
        SuperToolTip14.Items.Add(ToolTipItem14)
        Me.BarSubExportOptions.SuperTip = SuperToolTip14
        '
        'BarExportExcel
        '
        Me.BarExportExcel.Caption = "Export to Excel"
        Me.BarExportExcel.Id = 3
        Me.BarExportExcel.Name = "BarExportExcel"
        ToolTipItem7.Text = "Export data to Excel file."
        SuperToolTip2.Items.Add(ToolTipItem7)
        Me.BarExportExcel.SuperTip = SuperToolTip2
        '
        'BarExportRTF
        '
        Me.BarExportRTF.Caption = "Export to RTF"
        Me.BarExportRTF.Id = 4
        Me.BarExportRTF.Name = "BarExportRTF"
        ToolTipItem8.Text = "Export data to RTF file."
        SuperToolTip3.Items.Add(ToolTipItem8)
        Me.BarExportRTF.SuperTip = SuperToolTip3
        '
        'BarExportPDF
        '
        Me.BarExportPDF.Caption = "Export to PDF"
        Me.BarExportPDF.Id = 5
        Me.BarExportPDF.Name = "BarExportPDF"
        ToolTipItem9.Text = "Export data to PDF file."
        SuperToolTip4.Items.Add(ToolTipItem9)
        Me.BarExportPDF.SuperTip = SuperToolTip4
        '
        'BarExportHTML
        '
        Me.BarExportHTML.Caption = "Export to HTML"
        Me.BarExportHTML.Id = 6
        Me.BarExportHTML.Name = "BarExportHTML"
        ToolTipItem10.Text = "Export data to HTML file."
        SuperToolTip5.Items.Add(ToolTipItem10)
        Me.BarExportHTML.SuperTip = SuperToolTip5
        '
        'BarPrintPreview
        '
        Me.BarPrintPreview.Caption = "Print Preview"
        Me.BarPrintPreview.Id = 7
        Me.BarPrintPreview.Name = "BarPrintPreview"
        ToolTipItem11.Text = "Show Print Preview."
        SuperToolTip6.Items.Add(ToolTipItem11)
        Me.BarPrintPreview.SuperTip = SuperToolTip6
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(915, 27)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 368)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(915, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 27)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 341)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(915, 27)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 341)
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "50.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "add.ico")
        Me.ImageCollection1.Images.SetKeyName(3, "Delete.ico")
        Me.ImageCollection1.Images.SetKeyName(4, "52.ico")
        Me.ImageCollection1.Images.SetKeyName(5, "DOWNLOAD.ico")
        '
        'grdCompany
        '
        Me.grdCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCompany.Location = New System.Drawing.Point(0, 27)
        Me.grdCompany.MainView = Me.gvCompany
        Me.grdCompany.MenuManager = Me.BarManager1
        Me.grdCompany.Name = "grdCompany"
        Me.grdCompany.Size = New System.Drawing.Size(915, 341)
        Me.grdCompany.TabIndex = 12
        Me.grdCompany.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCompany})
        '
        'gvCompany
        '
        Me.gvCompany.ColumnPanelRowHeight = 50
        Me.gvCompany.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolFK_CompanyID, Me.grdcolCompanyName, Me.grdcolcTransactionType, Me.grdcolLastModifiedDate, Me.grdcolAgentCompanyName, Me.grdcolContactName, Me.grdcolVATRegNo, Me.grdcolContactTitle, Me.grdcolContactForename, Me.grdcolcContactSurname, Me.grdcolWorkEmail, Me.grdcolPersonalEmail, Me.grdcolPreferedEmail, Me.grdcolLandLineType, Me.grdcolLandLineNumber, Me.grdcolLandLineExtension, Me.grdcolMobileType, Me.grdcolMobileNumber, Me.grdcolPreferedNumber, Me.grdcolFaxType, Me.grdcolFaxNumber, Me.grdcolFaxExtension, Me.grdcolHRMCUserName, Me.grdcolIsLinkToSageCompany})
        Me.gvCompany.GridControl = Me.grdCompany
        Me.gvCompany.Name = "gvCompany"
        Me.gvCompany.OptionsBehavior.Editable = False
        Me.gvCompany.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvCompany.OptionsView.ColumnAutoWidth = False
        Me.gvCompany.OptionsView.ShowAutoFilterRow = True
        Me.gvCompany.OptionsView.ShowGroupPanel = False
        '
        'grdcolFK_CompanyID
        '
        Me.grdcolFK_CompanyID.Caption = "FK_CompanyID"
        Me.grdcolFK_CompanyID.FieldName = "FK_CompanyID"
        Me.grdcolFK_CompanyID.Name = "grdcolFK_CompanyID"
        Me.grdcolFK_CompanyID.OptionsColumn.ShowInCustomizationForm = False
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.Caption = "Company" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name"
        Me.grdcolCompanyName.FieldName = "cCompanyName"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 0
        '
        'grdcolcTransactionType
        '
        Me.grdcolcTransactionType.Caption = "Transaction" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.grdcolcTransactionType.FieldName = "cTransactionType"
        Me.grdcolcTransactionType.Name = "grdcolcTransactionType"
        Me.grdcolcTransactionType.Visible = True
        Me.grdcolcTransactionType.VisibleIndex = 1
        '
        'grdcolLastModifiedDate
        '
        Me.grdcolLastModifiedDate.Caption = "Date"
        Me.grdcolLastModifiedDate.FieldName = "LastModifiedDate"
        Me.grdcolLastModifiedDate.Name = "grdcolLastModifiedDate"
        Me.grdcolLastModifiedDate.Visible = True
        Me.grdcolLastModifiedDate.VisibleIndex = 2
        '
        'grdcolAgentCompanyName
        '
        Me.grdcolAgentCompanyName.Caption = "Modified" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "By"
        Me.grdcolAgentCompanyName.FieldName = "cAgentCompanyName"
        Me.grdcolAgentCompanyName.Name = "grdcolAgentCompanyName"
        Me.grdcolAgentCompanyName.Visible = True
        Me.grdcolAgentCompanyName.VisibleIndex = 3
        '
        'grdcolContactName
        '
        Me.grdcolContactName.Caption = "Contact" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name"
        Me.grdcolContactName.FieldName = "cContactName"
        Me.grdcolContactName.Name = "grdcolContactName"
        Me.grdcolContactName.Visible = True
        Me.grdcolContactName.VisibleIndex = 4
        '
        'grdcolVATRegNo
        '
        Me.grdcolVATRegNo.Caption = "VAT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Registration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "No."
        Me.grdcolVATRegNo.FieldName = "cVATRegNo"
        Me.grdcolVATRegNo.Name = "grdcolVATRegNo"
        Me.grdcolVATRegNo.Visible = True
        Me.grdcolVATRegNo.VisibleIndex = 5
        '
        'grdcolContactTitle
        '
        Me.grdcolContactTitle.Caption = "Title"
        Me.grdcolContactTitle.FieldName = "cContactTitle"
        Me.grdcolContactTitle.Name = "grdcolContactTitle"
        Me.grdcolContactTitle.Visible = True
        Me.grdcolContactTitle.VisibleIndex = 6
        '
        'grdcolContactForename
        '
        Me.grdcolContactForename.Caption = "Forename"
        Me.grdcolContactForename.FieldName = "cContactForename"
        Me.grdcolContactForename.Name = "grdcolContactForename"
        Me.grdcolContactForename.Visible = True
        Me.grdcolContactForename.VisibleIndex = 7
        '
        'grdcolcContactSurname
        '
        Me.grdcolcContactSurname.Caption = "Surname"
        Me.grdcolcContactSurname.FieldName = "cContactSurname"
        Me.grdcolcContactSurname.Name = "grdcolcContactSurname"
        Me.grdcolcContactSurname.Visible = True
        Me.grdcolcContactSurname.VisibleIndex = 8
        '
        'grdcolWorkEmail
        '
        Me.grdcolWorkEmail.Caption = "Work" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "EMail"
        Me.grdcolWorkEmail.FieldName = "cWorkEmail"
        Me.grdcolWorkEmail.Name = "grdcolWorkEmail"
        Me.grdcolWorkEmail.Visible = True
        Me.grdcolWorkEmail.VisibleIndex = 9
        '
        'grdcolPersonalEmail
        '
        Me.grdcolPersonalEmail.Caption = "Personal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "EMail"
        Me.grdcolPersonalEmail.FieldName = "cPersonalEmail"
        Me.grdcolPersonalEmail.Name = "grdcolPersonalEmail"
        Me.grdcolPersonalEmail.Visible = True
        Me.grdcolPersonalEmail.VisibleIndex = 10
        '
        'grdcolPreferedEmail
        '
        Me.grdcolPreferedEmail.Caption = "Preferred" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Email"
        Me.grdcolPreferedEmail.FieldName = "PreferedEmail"
        Me.grdcolPreferedEmail.Name = "grdcolPreferedEmail"
        Me.grdcolPreferedEmail.Visible = True
        Me.grdcolPreferedEmail.VisibleIndex = 11
        '
        'grdcolLandLineType
        '
        Me.grdcolLandLineType.Caption = "Land" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Line" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.grdcolLandLineType.FieldName = "cLandLineType"
        Me.grdcolLandLineType.Name = "grdcolLandLineType"
        Me.grdcolLandLineType.Visible = True
        Me.grdcolLandLineType.VisibleIndex = 12
        '
        'grdcolLandLineNumber
        '
        Me.grdcolLandLineNumber.Caption = "Land" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Line" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.grdcolLandLineNumber.FieldName = "cLandLineNumber"
        Me.grdcolLandLineNumber.Name = "grdcolLandLineNumber"
        Me.grdcolLandLineNumber.Visible = True
        Me.grdcolLandLineNumber.VisibleIndex = 13
        '
        'grdcolLandLineExtension
        '
        Me.grdcolLandLineExtension.Caption = "Land" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Line" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Extension"
        Me.grdcolLandLineExtension.FieldName = "cLandLineExtension"
        Me.grdcolLandLineExtension.Name = "grdcolLandLineExtension"
        Me.grdcolLandLineExtension.Visible = True
        Me.grdcolLandLineExtension.VisibleIndex = 14
        '
        'grdcolMobileType
        '
        Me.grdcolMobileType.Caption = "Mobile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.grdcolMobileType.FieldName = "cMobileType"
        Me.grdcolMobileType.Name = "grdcolMobileType"
        Me.grdcolMobileType.Visible = True
        Me.grdcolMobileType.VisibleIndex = 15
        '
        'grdcolMobileNumber
        '
        Me.grdcolMobileNumber.Caption = "Mobile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.grdcolMobileNumber.FieldName = "cMobileNumber"
        Me.grdcolMobileNumber.Name = "grdcolMobileNumber"
        Me.grdcolMobileNumber.Visible = True
        Me.grdcolMobileNumber.VisibleIndex = 16
        '
        'grdcolPreferedNumber
        '
        Me.grdcolPreferedNumber.Caption = "Prefered" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.grdcolPreferedNumber.FieldName = "PreferedNumber"
        Me.grdcolPreferedNumber.Name = "grdcolPreferedNumber"
        Me.grdcolPreferedNumber.Visible = True
        Me.grdcolPreferedNumber.VisibleIndex = 17
        '
        'grdcolFaxType
        '
        Me.grdcolFaxType.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type "
        Me.grdcolFaxType.FieldName = "cFaxType"
        Me.grdcolFaxType.Name = "grdcolFaxType"
        Me.grdcolFaxType.Visible = True
        Me.grdcolFaxType.VisibleIndex = 18
        '
        'grdcolFaxNumber
        '
        Me.grdcolFaxNumber.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.grdcolFaxNumber.FieldName = "cFaxNumber"
        Me.grdcolFaxNumber.Name = "grdcolFaxNumber"
        Me.grdcolFaxNumber.Visible = True
        Me.grdcolFaxNumber.VisibleIndex = 19
        '
        'grdcolFaxExtension
        '
        Me.grdcolFaxExtension.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Extension"
        Me.grdcolFaxExtension.FieldName = "cFaxExtension"
        Me.grdcolFaxExtension.Name = "grdcolFaxExtension"
        Me.grdcolFaxExtension.OptionsColumn.ShowInCustomizationForm = False
        '
        'grdcolHRMCUserName
        '
        Me.grdcolHRMCUserName.Caption = "HRMC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "User" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name"
        Me.grdcolHRMCUserName.FieldName = "cHRMCUserName"
        Me.grdcolHRMCUserName.Name = "grdcolHRMCUserName"
        Me.grdcolHRMCUserName.Visible = True
        Me.grdcolHRMCUserName.VisibleIndex = 20
        '
        'grdcolIsLinkToSageCompany
        '
        Me.grdcolIsLinkToSageCompany.Caption = "Linking to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pastel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Company"
        Me.grdcolIsLinkToSageCompany.FieldName = "IsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Name = "grdcolIsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Visible = True
        Me.grdcolIsLinkToSageCompany.VisibleIndex = 21
        '
        'btnHiddenExit
        '
        Me.btnHiddenExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnHiddenExit.Location = New System.Drawing.Point(276, 260)
        Me.btnHiddenExit.Name = "btnHiddenExit"
        Me.btnHiddenExit.Size = New System.Drawing.Size(75, 23)
        Me.btnHiddenExit.TabIndex = 13
        Me.btnHiddenExit.Text = "E&xit"
        '
        'btnHiddenRefresh
        '
        Me.btnHiddenRefresh.Location = New System.Drawing.Point(390, 263)
        Me.btnHiddenRefresh.Name = "btnHiddenRefresh"
        Me.btnHiddenRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnHiddenRefresh.TabIndex = 14
        Me.btnHiddenRefresh.Text = "&Refresh"
        '
        'frmCompanyAudit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnHiddenExit
        Me.ClientSize = New System.Drawing.Size(915, 368)
        Me.Controls.Add(Me.grdCompany)
        Me.Controls.Add(Me.btnHiddenExit)
        Me.Controls.Add(Me.btnHiddenRefresh)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompanyAudit"
        Me.ShowInTaskbar = False
        Me.Text = "Company Audit"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents grdCompany As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCompany As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolContactName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolContactTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolContactForename As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolcContactSurname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolWorkEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolPersonalEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsLinkToSageCompany As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLandLineType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLandLineNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLandLineExtension As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolMobileType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolMobileNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolFaxType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolFaxNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolFaxExtension As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolHRMCUserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolPreferedNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolPreferedEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolFK_CompanyID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolcTransactionType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLastModifiedDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolAgentCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnHiddenExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barbtnRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHiddenRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarSubExportOptions As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarExportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdcolVATRegNo As DevExpress.XtraGrid.Columns.GridColumn
End Class
