<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSubmitedVat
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptSubmitedVat))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarbtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.BarbtnRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarbtnViewXml = New DevExpress.XtraBars.BarButtonItem()
        Me.BarbtnViewAck = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubExportOptions = New DevExpress.XtraBars.BarSubItem()
        Me.BarExportExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.BarExportRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.BarExportPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.BarExportHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.BarPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.barBtnViewReport = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.gcHidden = New DevExpress.XtraEditors.GroupControl()
        Me.btnViewAck = New DevExpress.XtraEditors.SimpleButton()
        Me.btnnViewXMl = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExport = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.grdVAT = New DevExpress.XtraGrid.GridControl()
        Me.gvVAT = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolStartDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolEndDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolDueDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolOtherDetails = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolAgentCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolIsLinkToSageCompany = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolReturnSubmitted = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rtxtVATAmount = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.grdcolMessage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolLastModifiedDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcVatSubmitID = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHidden.SuspendLayout()
        CType(Me.grdVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtxtVATAmount, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarbtnExit, Me.BarbtnRefresh, Me.BarSubExportOptions, Me.BarbtnViewXml, Me.BarExportExcel, Me.BarExportRTF, Me.BarExportPDF, Me.BarExportHTML, Me.BarPrintPreview, Me.BarbtnViewAck, Me.barBtnViewReport})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 11
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnRefresh, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnViewXml, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnViewAck, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubExportOptions, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barBtnViewReport, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        ToolTipItem1.Text = "Close Screen (Alt + X)"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.BarbtnExit.SuperTip = SuperToolTip1
        '
        'BarbtnRefresh
        '
        Me.BarbtnRefresh.Caption = "&Refresh"
        Me.BarbtnRefresh.Id = 1
        Me.BarbtnRefresh.ImageIndex = 4
        Me.BarbtnRefresh.Name = "BarbtnRefresh"
        '
        'BarbtnViewXml
        '
        Me.BarbtnViewXml.Caption = "V&iew Xml"
        Me.BarbtnViewXml.Id = 3
        Me.BarbtnViewXml.ImageIndex = 6
        Me.BarbtnViewXml.Name = "BarbtnViewXml"
        ToolTipItem2.Text = "View Xml file (ALT + I)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.BarbtnViewXml.SuperTip = SuperToolTip2
        '
        'BarbtnViewAck
        '
        Me.BarbtnViewAck.Caption = "View Ac&knowledgement"
        Me.BarbtnViewAck.Id = 9
        Me.BarbtnViewAck.ImageIndex = 7
        Me.BarbtnViewAck.Name = "BarbtnViewAck"
        ToolTipItem3.Text = "View acknowledgement received from HMRC gateway."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.BarbtnViewAck.SuperTip = SuperToolTip3
        '
        'BarSubExportOptions
        '
        Me.BarSubExportOptions.Caption = "Ex&port Options"
        Me.BarSubExportOptions.Id = 2
        Me.BarSubExportOptions.ImageIndex = 5
        Me.BarSubExportOptions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportRTF), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportPDF), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportHTML), New DevExpress.XtraBars.LinkPersistInfo(Me.BarPrintPreview)})
        Me.BarSubExportOptions.Name = "BarSubExportOptions"
        ToolTipItem4.Text = "Data export Options"
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.BarSubExportOptions.SuperTip = SuperToolTip4
        '
        'BarExportExcel
        '
        Me.BarExportExcel.Caption = "Export to Excel"
        Me.BarExportExcel.Id = 4
        Me.BarExportExcel.Name = "BarExportExcel"
        ToolTipItem5.Text = "Export data to Excel file."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.BarExportExcel.SuperTip = SuperToolTip5
        '
        'BarExportRTF
        '
        Me.BarExportRTF.Caption = "Export to RTF"
        Me.BarExportRTF.Id = 5
        Me.BarExportRTF.Name = "BarExportRTF"
        ToolTipItem6.Text = "Export data to RTF file."
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.BarExportRTF.SuperTip = SuperToolTip6
        '
        'BarExportPDF
        '
        Me.BarExportPDF.Caption = "Export to PDF"
        Me.BarExportPDF.Id = 6
        Me.BarExportPDF.Name = "BarExportPDF"
        ToolTipItem7.Text = "Export data to PDF file."
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.BarExportPDF.SuperTip = SuperToolTip7
        '
        'BarExportHTML
        '
        Me.BarExportHTML.Caption = "Export to HTML"
        Me.BarExportHTML.Id = 7
        Me.BarExportHTML.Name = "BarExportHTML"
        ToolTipItem8.Text = "Export data to HTML file."
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.BarExportHTML.SuperTip = SuperToolTip8
        '
        'BarPrintPreview
        '
        Me.BarPrintPreview.Caption = "Print Preview"
        Me.BarPrintPreview.Id = 8
        Me.BarPrintPreview.Name = "BarPrintPreview"
        ToolTipItem9.Text = "Show Print Preview."
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.BarPrintPreview.SuperTip = SuperToolTip9
        '
        'barBtnViewReport
        '
        Me.barBtnViewReport.Caption = "View Detailed Report"
        Me.barBtnViewReport.Id = 10
        Me.barBtnViewReport.ImageIndex = 8
        Me.barBtnViewReport.Name = "barBtnViewReport"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(903, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 420)
        Me.barDockControlBottom.Size = New System.Drawing.Size(903, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 396)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(903, 24)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 396)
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
        Me.ImageCollection1.Images.SetKeyName(6, "File.ico")
        Me.ImageCollection1.Images.SetKeyName(7, "Copy.ico")
        Me.ImageCollection1.Images.SetKeyName(8, "Task.png")
        Me.ImageCollection1.Images.SetKeyName(9, "Report.png")
        '
        'gcHidden
        '
        Me.gcHidden.Controls.Add(Me.btnViewAck)
        Me.gcHidden.Controls.Add(Me.btnnViewXMl)
        Me.gcHidden.Controls.Add(Me.btnExport)
        Me.gcHidden.Controls.Add(Me.btnRefresh)
        Me.gcHidden.Controls.Add(Me.btnExit)
        Me.gcHidden.Location = New System.Drawing.Point(266, 152)
        Me.gcHidden.Name = "gcHidden"
        Me.gcHidden.ShowCaption = False
        Me.gcHidden.Size = New System.Drawing.Size(524, 55)
        Me.gcHidden.TabIndex = 4
        Me.gcHidden.Text = "GroupControl1"
        '
        'btnViewAck
        '
        Me.btnViewAck.Location = New System.Drawing.Point(375, 16)
        Me.btnViewAck.Name = "btnViewAck"
        Me.btnViewAck.Size = New System.Drawing.Size(119, 23)
        Me.btnViewAck.TabIndex = 4
        Me.btnViewAck.Text = "Ac&knowledgement"
        '
        'btnnViewXMl
        '
        Me.btnnViewXMl.Location = New System.Drawing.Point(294, 16)
        Me.btnnViewXMl.Name = "btnnViewXMl"
        Me.btnnViewXMl.Size = New System.Drawing.Size(75, 23)
        Me.btnnViewXMl.TabIndex = 3
        Me.btnnViewXMl.Text = "V&iew"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(213, 16)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 2
        Me.btnExport.Text = "Ex&port"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(108, 16)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 1
        Me.btnRefresh.Text = "&Refresh"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(18, 16)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "E&xit"
        '
        'grdVAT
        '
        Me.grdVAT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdVAT.Location = New System.Drawing.Point(0, 24)
        Me.grdVAT.MainView = Me.gvVAT
        Me.grdVAT.MenuManager = Me.BarManager1
        Me.grdVAT.Name = "grdVAT"
        Me.grdVAT.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rtxtVATAmount})
        Me.grdVAT.Size = New System.Drawing.Size(903, 396)
        Me.grdVAT.TabIndex = 5
        Me.grdVAT.TabStop = False
        Me.grdVAT.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVAT})
        '
        'gvVAT
        '
        Me.gvVAT.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolScheduleTitle, Me.grdcolCompanyName, Me.grdcolStartDate, Me.grdcolEndDate, Me.grdcolDueDate, Me.grdcolOtherDetails, Me.grdcolAgentCompanyName, Me.grdcolIsLinkToSageCompany, Me.grdcolReturnSubmitted, Me.grdcolMessage, Me.grdcolLastModifiedDate, Me.gcVatSubmitID})
        Me.gvVAT.GridControl = Me.grdVAT
        Me.gvVAT.Name = "gvVAT"
        Me.gvVAT.OptionsBehavior.Editable = False
        Me.gvVAT.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvVAT.OptionsView.ShowAutoFilterRow = True
        Me.gvVAT.OptionsView.ShowGroupPanel = False
        '
        'grdcolScheduleTitle
        '
        Me.grdcolScheduleTitle.Caption = "Schedule Title"
        Me.grdcolScheduleTitle.FieldName = "cScheduleTitle"
        Me.grdcolScheduleTitle.Name = "grdcolScheduleTitle"
        Me.grdcolScheduleTitle.Visible = True
        Me.grdcolScheduleTitle.VisibleIndex = 0
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.Caption = "Company"
        Me.grdcolCompanyName.FieldName = "cCompanyName"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 1
        '
        'grdcolStartDate
        '
        Me.grdcolStartDate.Caption = "Start Date"
        Me.grdcolStartDate.FieldName = "dStartDate"
        Me.grdcolStartDate.Name = "grdcolStartDate"
        Me.grdcolStartDate.Visible = True
        Me.grdcolStartDate.VisibleIndex = 2
        '
        'grdcolEndDate
        '
        Me.grdcolEndDate.Caption = "End Date"
        Me.grdcolEndDate.FieldName = "dEndDate"
        Me.grdcolEndDate.Name = "grdcolEndDate"
        Me.grdcolEndDate.Visible = True
        Me.grdcolEndDate.VisibleIndex = 3
        '
        'grdcolDueDate
        '
        Me.grdcolDueDate.Caption = "Due Date"
        Me.grdcolDueDate.FieldName = "dDueDate"
        Me.grdcolDueDate.Name = "grdcolDueDate"
        Me.grdcolDueDate.Visible = True
        Me.grdcolDueDate.VisibleIndex = 4
        '
        'grdcolOtherDetails
        '
        Me.grdcolOtherDetails.Caption = "Details"
        Me.grdcolOtherDetails.FieldName = "cOtherDetails"
        Me.grdcolOtherDetails.Name = "grdcolOtherDetails"
        Me.grdcolOtherDetails.Visible = True
        Me.grdcolOtherDetails.VisibleIndex = 5
        '
        'grdcolAgentCompanyName
        '
        Me.grdcolAgentCompanyName.Caption = "User"
        Me.grdcolAgentCompanyName.FieldName = "cAgentCompanyName"
        Me.grdcolAgentCompanyName.Name = "grdcolAgentCompanyName"
        Me.grdcolAgentCompanyName.Visible = True
        Me.grdcolAgentCompanyName.VisibleIndex = 10
        '
        'grdcolIsLinkToSageCompany
        '
        Me.grdcolIsLinkToSageCompany.Caption = "Correlation ID"
        Me.grdcolIsLinkToSageCompany.FieldName = "cCorrelationID"
        Me.grdcolIsLinkToSageCompany.Name = "grdcolIsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Visible = True
        Me.grdcolIsLinkToSageCompany.VisibleIndex = 6
        '
        'grdcolReturnSubmitted
        '
        Me.grdcolReturnSubmitted.Caption = "VAT Amount"
        Me.grdcolReturnSubmitted.ColumnEdit = Me.rtxtVATAmount
        Me.grdcolReturnSubmitted.FieldName = "fVATTax"
        Me.grdcolReturnSubmitted.Name = "grdcolReturnSubmitted"
        Me.grdcolReturnSubmitted.Visible = True
        Me.grdcolReturnSubmitted.VisibleIndex = 7
        '
        'rtxtVATAmount
        '
        Me.rtxtVATAmount.AutoHeight = False
        Me.rtxtVATAmount.DisplayFormat.FormatString = "n2"
        Me.rtxtVATAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.rtxtVATAmount.EditFormat.FormatString = "n2"
        Me.rtxtVATAmount.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.rtxtVATAmount.Name = "rtxtVATAmount"
        '
        'grdcolMessage
        '
        Me.grdcolMessage.Caption = "Message"
        Me.grdcolMessage.FieldName = "cMessage"
        Me.grdcolMessage.Name = "grdcolMessage"
        Me.grdcolMessage.Visible = True
        Me.grdcolMessage.VisibleIndex = 8
        '
        'grdcolLastModifiedDate
        '
        Me.grdcolLastModifiedDate.Caption = "Submitted On"
        Me.grdcolLastModifiedDate.FieldName = "LastModifiedDate"
        Me.grdcolLastModifiedDate.Name = "grdcolLastModifiedDate"
        Me.grdcolLastModifiedDate.Visible = True
        Me.grdcolLastModifiedDate.VisibleIndex = 9
        '
        'gcVatSubmitID
        '
        Me.gcVatSubmitID.Caption = "VAT Submit ID"
        Me.gcVatSubmitID.FieldName = "PK_VatSubmittedID"
        Me.gcVatSubmitID.Name = "gcVatSubmitID"
        '
        'rptSubmitedVat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 420)
        Me.Controls.Add(Me.grdVAT)
        Me.Controls.Add(Me.gcHidden)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "rptSubmitedVat"
        Me.ShowInTaskbar = False
        Me.Text = "VAT Returns Submission Report"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHidden.ResumeLayout(False)
        CType(Me.grdVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtxtVATAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents BarbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gcHidden As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents BarbtnRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarSubExportOptions As DevExpress.XtraBars.BarSubItem
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdVAT As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVAT As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolOtherDetails As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsLinkToSageCompany As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolReturnSubmitted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolMessage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLastModifiedDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarbtnViewXml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnnViewXMl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rtxtVATAmount As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarExportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdcolAgentCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarbtnViewAck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnViewAck As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barBtnViewReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcVatSubmitID As DevExpress.XtraGrid.Columns.GridColumn
End Class
