<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSubmittedECSalesList
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptSubmittedECSalesList))
        Me.BarbtnExit = New DevExpress.XtraBars.BarButtonItem
        Me.BarbtnRefresh = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubExportOptions = New DevExpress.XtraBars.BarSubItem
        Me.BarExportExcel = New DevExpress.XtraBars.BarButtonItem
        Me.BarExportRTF = New DevExpress.XtraBars.BarButtonItem
        Me.BarExportPDF = New DevExpress.XtraBars.BarButtonItem
        Me.BarExportHTML = New DevExpress.XtraBars.BarButtonItem
        Me.BarPrintPreview = New DevExpress.XtraBars.BarButtonItem
        Me.BarbtnViewXml = New DevExpress.XtraBars.BarButtonItem
        Me.BarbtnViewAck = New DevExpress.XtraBars.BarButtonItem
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grdEC = New DevExpress.XtraGrid.GridControl
        Me.gvEC = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolStartDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolEndDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolDueDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolOtherDetails = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolAgentCompanyName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolIsLinkToSageCompany = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolReturnSubmitted = New DevExpress.XtraGrid.Columns.GridColumn
        Me.rtxtVATAmount = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.grdcolMessage = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolLastModifiedDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcHidden = New DevExpress.XtraEditors.GroupControl
        Me.btnViewAck = New DevExpress.XtraEditors.SimpleButton
        Me.btnnViewXMl = New DevExpress.XtraEditors.SimpleButton
        Me.btnExport = New DevExpress.XtraEditors.SimpleButton
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtxtVATAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHidden.SuspendLayout()
        Me.SuspendLayout()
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
        'BarSubExportOptions
        '
        Me.BarSubExportOptions.Caption = "Ex&port Options"
        Me.BarSubExportOptions.Id = 2
        Me.BarSubExportOptions.ImageIndex = 5
        Me.BarSubExportOptions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportRTF), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportPDF), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportHTML), New DevExpress.XtraBars.LinkPersistInfo(Me.BarPrintPreview)})
        Me.BarSubExportOptions.Name = "BarSubExportOptions"
        ToolTipItem2.Text = "Data export Options"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.BarSubExportOptions.SuperTip = SuperToolTip2
        '
        'BarExportExcel
        '
        Me.BarExportExcel.Caption = "Export to Excel"
        Me.BarExportExcel.Id = 4
        Me.BarExportExcel.Name = "BarExportExcel"
        ToolTipItem3.Text = "Export data to Excel file."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.BarExportExcel.SuperTip = SuperToolTip3
        '
        'BarExportRTF
        '
        Me.BarExportRTF.Caption = "Export to RTF"
        Me.BarExportRTF.Id = 5
        Me.BarExportRTF.Name = "BarExportRTF"
        ToolTipItem4.Text = "Export data to RTF file."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.BarExportRTF.SuperTip = SuperToolTip4
        '
        'BarExportPDF
        '
        Me.BarExportPDF.Caption = "Export to PDF"
        Me.BarExportPDF.Id = 6
        Me.BarExportPDF.Name = "BarExportPDF"
        ToolTipItem5.Text = "Export data to PDF file."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.BarExportPDF.SuperTip = SuperToolTip5
        '
        'BarExportHTML
        '
        Me.BarExportHTML.Caption = "Export to HTML"
        Me.BarExportHTML.Id = 7
        Me.BarExportHTML.Name = "BarExportHTML"
        ToolTipItem6.Text = "Export data to HTML file."
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.BarExportHTML.SuperTip = SuperToolTip6
        '
        'BarPrintPreview
        '
        Me.BarPrintPreview.Caption = "Print Preview"
        Me.BarPrintPreview.Id = 8
        Me.BarPrintPreview.Name = "BarPrintPreview"
        ToolTipItem7.Text = "Show Print Preview."
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.BarPrintPreview.SuperTip = SuperToolTip7
        '
        'BarbtnViewXml
        '
        Me.BarbtnViewXml.Caption = "V&iew Xml"
        Me.BarbtnViewXml.Id = 3
        Me.BarbtnViewXml.ImageIndex = 6
        Me.BarbtnViewXml.Name = "BarbtnViewXml"
        ToolTipItem8.Text = "View Xml file (ALT + I)."
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.BarbtnViewXml.SuperTip = SuperToolTip8
        '
        'BarbtnViewAck
        '
        Me.BarbtnViewAck.Caption = "View Ac&knowledgement"
        Me.BarbtnViewAck.Id = 9
        Me.BarbtnViewAck.ImageIndex = 7
        Me.BarbtnViewAck.Name = "BarbtnViewAck"
        ToolTipItem9.Text = "View acknowledgement received from HMRC gateway."
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.BarbtnViewAck.SuperTip = SuperToolTip9
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnRefresh, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnViewXml, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnViewAck, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubExportOptions, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarbtnExit, Me.BarbtnRefresh, Me.BarSubExportOptions, Me.BarbtnViewXml, Me.BarExportExcel, Me.BarExportRTF, Me.BarExportPDF, Me.BarExportHTML, Me.BarPrintPreview, Me.BarbtnViewAck})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 10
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
        '
        'grdEC
        '
        Me.grdEC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEC.Location = New System.Drawing.Point(0, 26)
        Me.grdEC.MainView = Me.gvEC
        Me.grdEC.MenuManager = Me.BarManager1
        Me.grdEC.Name = "grdEC"
        Me.grdEC.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rtxtVATAmount})
        Me.grdEC.Size = New System.Drawing.Size(903, 394)
        Me.grdEC.TabIndex = 16
        Me.grdEC.TabStop = False
        Me.grdEC.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEC})
        '
        'gvEC
        '
        Me.gvEC.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolScheduleTitle, Me.grdcolCompanyName, Me.grdcolStartDate, Me.grdcolEndDate, Me.grdcolDueDate, Me.grdcolOtherDetails, Me.grdcolAgentCompanyName, Me.grdcolIsLinkToSageCompany, Me.grdcolReturnSubmitted, Me.grdcolMessage, Me.grdcolLastModifiedDate})
        Me.gvEC.GridControl = Me.grdEC
        Me.gvEC.Name = "gvEC"
        Me.gvEC.OptionsBehavior.Editable = False
        Me.gvEC.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvEC.OptionsView.ShowAutoFilterRow = True
        Me.gvEC.OptionsView.ShowGroupPanel = False
        '
        'grdcolScheduleTitle
        '
        Me.grdcolScheduleTitle.Caption = "Schedule Title"
        Me.grdcolScheduleTitle.FieldName = "cScheduleTitle"
        Me.grdcolScheduleTitle.Name = "grdcolScheduleTitle"
        Me.grdcolScheduleTitle.Visible = True
        Me.grdcolScheduleTitle.VisibleIndex = 0
        Me.grdcolScheduleTitle.Width = 79
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.Caption = "Company"
        Me.grdcolCompanyName.FieldName = "cCompanyName1"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 1
        Me.grdcolCompanyName.Width = 79
        '
        'grdcolStartDate
        '
        Me.grdcolStartDate.Caption = "Start Date"
        Me.grdcolStartDate.FieldName = "dStartDate"
        Me.grdcolStartDate.Name = "grdcolStartDate"
        Me.grdcolStartDate.Visible = True
        Me.grdcolStartDate.VisibleIndex = 2
        Me.grdcolStartDate.Width = 79
        '
        'grdcolEndDate
        '
        Me.grdcolEndDate.Caption = "End Date"
        Me.grdcolEndDate.FieldName = "dEndDate"
        Me.grdcolEndDate.Name = "grdcolEndDate"
        Me.grdcolEndDate.Visible = True
        Me.grdcolEndDate.VisibleIndex = 3
        Me.grdcolEndDate.Width = 79
        '
        'grdcolDueDate
        '
        Me.grdcolDueDate.Caption = "Due Date"
        Me.grdcolDueDate.FieldName = "dDueDate"
        Me.grdcolDueDate.Name = "grdcolDueDate"
        Me.grdcolDueDate.Visible = True
        Me.grdcolDueDate.VisibleIndex = 4
        Me.grdcolDueDate.Width = 79
        '
        'grdcolOtherDetails
        '
        Me.grdcolOtherDetails.Caption = "Details"
        Me.grdcolOtherDetails.FieldName = "cOtherDetails1"
        Me.grdcolOtherDetails.Name = "grdcolOtherDetails"
        Me.grdcolOtherDetails.Visible = True
        Me.grdcolOtherDetails.VisibleIndex = 5
        Me.grdcolOtherDetails.Width = 79
        '
        'grdcolAgentCompanyName
        '
        Me.grdcolAgentCompanyName.Caption = "User"
        Me.grdcolAgentCompanyName.FieldName = "cAgentCompanyName1"
        Me.grdcolAgentCompanyName.Name = "grdcolAgentCompanyName"
        Me.grdcolAgentCompanyName.Visible = True
        Me.grdcolAgentCompanyName.VisibleIndex = 10
        Me.grdcolAgentCompanyName.Width = 83
        '
        'grdcolIsLinkToSageCompany
        '
        Me.grdcolIsLinkToSageCompany.Caption = "Correlation ID"
        Me.grdcolIsLinkToSageCompany.FieldName = "cCorrelationID1"
        Me.grdcolIsLinkToSageCompany.Name = "grdcolIsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Visible = True
        Me.grdcolIsLinkToSageCompany.VisibleIndex = 6
        Me.grdcolIsLinkToSageCompany.Width = 79
        '
        'grdcolReturnSubmitted
        '
        Me.grdcolReturnSubmitted.Caption = "Total Sales Amount"
        Me.grdcolReturnSubmitted.ColumnEdit = Me.rtxtVATAmount
        Me.grdcolReturnSubmitted.FieldName = "fVATTax1"
        Me.grdcolReturnSubmitted.Name = "grdcolReturnSubmitted"
        Me.grdcolReturnSubmitted.Visible = True
        Me.grdcolReturnSubmitted.VisibleIndex = 7
        Me.grdcolReturnSubmitted.Width = 84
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
        Me.grdcolMessage.FieldName = "cMessage1"
        Me.grdcolMessage.Name = "grdcolMessage"
        Me.grdcolMessage.Visible = True
        Me.grdcolMessage.VisibleIndex = 8
        Me.grdcolMessage.Width = 77
        '
        'grdcolLastModifiedDate
        '
        Me.grdcolLastModifiedDate.Caption = "Submitted On"
        Me.grdcolLastModifiedDate.FieldName = "LastModifiedDate1"
        Me.grdcolLastModifiedDate.Name = "grdcolLastModifiedDate"
        Me.grdcolLastModifiedDate.Visible = True
        Me.grdcolLastModifiedDate.VisibleIndex = 9
        Me.grdcolLastModifiedDate.Width = 77
        '
        'gcHidden
        '
        Me.gcHidden.Controls.Add(Me.btnViewAck)
        Me.gcHidden.Controls.Add(Me.btnnViewXMl)
        Me.gcHidden.Controls.Add(Me.btnExport)
        Me.gcHidden.Controls.Add(Me.btnRefresh)
        Me.gcHidden.Controls.Add(Me.btnExit)
        Me.gcHidden.Location = New System.Drawing.Point(201, 185)
        Me.gcHidden.Name = "gcHidden"
        Me.gcHidden.ShowCaption = False
        Me.gcHidden.Size = New System.Drawing.Size(524, 55)
        Me.gcHidden.TabIndex = 17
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
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(18, 16)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "E&xit"
        '
        'rptSubmittedECSalesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(903, 420)
        Me.Controls.Add(Me.grdEC)
        Me.Controls.Add(Me.gcHidden)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "rptSubmittedECSalesList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "rptSubmittedECSalesList"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtxtVATAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHidden.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarbtnRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubExportOptions As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarExportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarbtnViewXml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarbtnViewAck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents grdEC As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEC As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolOtherDetails As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolAgentCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsLinkToSageCompany As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolReturnSubmitted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rtxtVATAmount As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents grdcolMessage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLastModifiedDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcHidden As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnViewAck As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnnViewXMl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
End Class
