<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActionHistory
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActionHistory))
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
        Me.grdcolDueDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarBtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.BarbtnRefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarbtnViewXML = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubExportOptions = New DevExpress.XtraBars.BarSubItem()
        Me.BarExportExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.BarExportRTF = New DevExpress.XtraBars.BarButtonItem()
        Me.BARExportPDF = New DevExpress.XtraBars.BarButtonItem()
        Me.BarExportHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.barPrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.gvActionHistory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolVATRegNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolStartDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolEndDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolAgentID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolAgentCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolIsManual = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCorrelationID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolProcessDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolResponse = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolErrorMsg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolfVATDueOutput = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rtxt = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.grdcolVATDueEC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolfTotalVAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolfInputVATReclaimed = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolfNetSaleOutput = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolfNetPurchaseInput = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolfNetECSupply = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolfNetECAquisition = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcol = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdActionHistory = New DevExpress.XtraGrid.GridControl()
        Me.gcHidden = New DevExpress.XtraEditors.GroupControl()
        Me.btnExportOption = New DevExpress.XtraEditors.SimpleButton()
        Me.btnViewXML = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvActionHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtxt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdActionHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHidden.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdcolDueDate
        '
        Me.grdcolDueDate.Caption = "Due Date"
        Me.grdcolDueDate.FieldName = "dDueDate"
        Me.grdcolDueDate.Name = "grdcolDueDate"
        Me.grdcolDueDate.OptionsColumn.AllowEdit = False
        Me.grdcolDueDate.OptionsColumn.AllowFocus = False
        Me.grdcolDueDate.OptionsColumn.ReadOnly = True
        Me.grdcolDueDate.Visible = True
        Me.grdcolDueDate.VisibleIndex = 5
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarBtnExit, Me.BarbtnRefresh, Me.BarbtnViewXML, Me.BarSubExportOptions, Me.BarExportExcel, Me.BarExportRTF, Me.BARExportPDF, Me.BarExportHTML, Me.barPrintPreview})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 10
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarBtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnRefresh, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnViewXML, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubExportOptions, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'BarBtnExit
        '
        Me.BarBtnExit.Caption = "E&xit"
        Me.BarBtnExit.Id = 0
        Me.BarBtnExit.ImageIndex = 0
        Me.BarBtnExit.Name = "BarBtnExit"
        ToolTipItem1.Text = "Close screen(Alt +X)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.BarBtnExit.SuperTip = SuperToolTip1
        '
        'BarbtnRefresh
        '
        Me.BarbtnRefresh.Caption = "&Refresh"
        Me.BarbtnRefresh.Id = 1
        Me.BarbtnRefresh.ImageIndex = 4
        Me.BarbtnRefresh.Name = "BarbtnRefresh"
        ToolTipItem2.Text = "Reload data (Alr + R)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.BarbtnRefresh.SuperTip = SuperToolTip2
        '
        'BarbtnViewXML
        '
        Me.BarbtnViewXML.Caption = "V&iew XML"
        Me.BarbtnViewXML.Id = 2
        Me.BarbtnViewXML.ImageIndex = 6
        Me.BarbtnViewXML.Name = "BarbtnViewXML"
        ToolTipItem3.Text = "View XML file  (Alt + I)."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.BarbtnViewXML.SuperTip = SuperToolTip3
        '
        'BarSubExportOptions
        '
        Me.BarSubExportOptions.Caption = "Ex&port Options"
        Me.BarSubExportOptions.Id = 4
        Me.BarSubExportOptions.ImageIndex = 5
        Me.BarSubExportOptions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportRTF), New DevExpress.XtraBars.LinkPersistInfo(Me.BARExportPDF), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportHTML), New DevExpress.XtraBars.LinkPersistInfo(Me.barPrintPreview)})
        Me.BarSubExportOptions.Name = "BarSubExportOptions"
        '
        'BarExportExcel
        '
        Me.BarExportExcel.Caption = "Export to Excel"
        Me.BarExportExcel.Id = 5
        Me.BarExportExcel.Name = "BarExportExcel"
        ToolTipItem4.Text = "Export data to Excel file"
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.BarExportExcel.SuperTip = SuperToolTip4
        '
        'BarExportRTF
        '
        Me.BarExportRTF.Caption = "Export to RTF"
        Me.BarExportRTF.Id = 6
        Me.BarExportRTF.Name = "BarExportRTF"
        ToolTipItem5.Text = "Export data to RTF file."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.BarExportRTF.SuperTip = SuperToolTip5
        '
        'BARExportPDF
        '
        Me.BARExportPDF.Caption = "Export to PDF"
        Me.BARExportPDF.Id = 7
        Me.BARExportPDF.Name = "BARExportPDF"
        ToolTipItem6.Text = "Export data to PDF file."
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.BARExportPDF.SuperTip = SuperToolTip6
        '
        'BarExportHTML
        '
        Me.BarExportHTML.Caption = "Export to HTML"
        Me.BarExportHTML.Id = 8
        Me.BarExportHTML.Name = "BarExportHTML"
        ToolTipItem7.Text = "Export data to HTML file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.BarExportHTML.SuperTip = SuperToolTip7
        '
        'barPrintPreview
        '
        Me.barPrintPreview.Caption = "Print Peview"
        Me.barPrintPreview.Id = 9
        Me.barPrintPreview.Name = "barPrintPreview"
        ToolTipItem8.Text = "Show Print Preview"
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.barPrintPreview.SuperTip = SuperToolTip8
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
        '
        'ChkSelect
        '
        Me.ChkSelect.AutoHeight = False
        Me.ChkSelect.Name = "ChkSelect"
        '
        'gvActionHistory
        '
        Me.gvActionHistory.ColumnPanelRowHeight = 50
        Me.gvActionHistory.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolScheduleTitle, Me.grdcolCompanyName, Me.grdcolVATRegNo, Me.grdcolStartDate, Me.grdcolEndDate, Me.grdcolDueDate, Me.grdcolAgentID, Me.grdcolAgentCompanyName, Me.grdcolIsManual, Me.grdcolCorrelationID, Me.grdcolProcessDate, Me.grdcolStatus, Me.grdcolResponse, Me.grdcolErrorMsg, Me.grdcolfVATDueOutput, Me.grdcolVATDueEC, Me.grdcolfTotalVAT, Me.grdcolfInputVATReclaimed, Me.grdcolfNetSaleOutput, Me.grdcolfNetPurchaseInput, Me.grdcolfNetECSupply, Me.grdcolfNetECAquisition, Me.grdcol})
        Me.gvActionHistory.GridControl = Me.grdActionHistory
        Me.gvActionHistory.Name = "gvActionHistory"
        Me.gvActionHistory.OptionsBehavior.Editable = False
        Me.gvActionHistory.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvActionHistory.OptionsView.ColumnAutoWidth = False
        Me.gvActionHistory.OptionsView.ShowAutoFilterRow = True
        Me.gvActionHistory.OptionsView.ShowGroupPanel = False
        '
        'grdcolScheduleTitle
        '
        Me.grdcolScheduleTitle.Caption = "Schedule" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Title"
        Me.grdcolScheduleTitle.FieldName = "cScheduleTitle"
        Me.grdcolScheduleTitle.Name = "grdcolScheduleTitle"
        Me.grdcolScheduleTitle.OptionsColumn.AllowEdit = False
        Me.grdcolScheduleTitle.OptionsColumn.AllowFocus = False
        Me.grdcolScheduleTitle.OptionsColumn.ReadOnly = True
        Me.grdcolScheduleTitle.Visible = True
        Me.grdcolScheduleTitle.VisibleIndex = 0
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.Caption = "Company"
        Me.grdcolCompanyName.FieldName = "cCompanyName"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.OptionsColumn.AllowEdit = False
        Me.grdcolCompanyName.OptionsColumn.AllowFocus = False
        Me.grdcolCompanyName.OptionsColumn.ReadOnly = True
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 1
        '
        'grdcolVATRegNo
        '
        Me.grdcolVATRegNo.Caption = "VAT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Registration" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.grdcolVATRegNo.FieldName = "cVATRegNo"
        Me.grdcolVATRegNo.Name = "grdcolVATRegNo"
        Me.grdcolVATRegNo.Visible = True
        Me.grdcolVATRegNo.VisibleIndex = 2
        '
        'grdcolStartDate
        '
        Me.grdcolStartDate.Caption = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Date"
        Me.grdcolStartDate.FieldName = "dStartDate"
        Me.grdcolStartDate.Name = "grdcolStartDate"
        Me.grdcolStartDate.OptionsColumn.AllowEdit = False
        Me.grdcolStartDate.OptionsColumn.AllowFocus = False
        Me.grdcolStartDate.OptionsColumn.ReadOnly = True
        Me.grdcolStartDate.Visible = True
        Me.grdcolStartDate.VisibleIndex = 3
        '
        'grdcolEndDate
        '
        Me.grdcolEndDate.Caption = "End" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Date"
        Me.grdcolEndDate.FieldName = "dEndDate"
        Me.grdcolEndDate.Name = "grdcolEndDate"
        Me.grdcolEndDate.OptionsColumn.AllowEdit = False
        Me.grdcolEndDate.OptionsColumn.AllowFocus = False
        Me.grdcolEndDate.OptionsColumn.ReadOnly = True
        Me.grdcolEndDate.Visible = True
        Me.grdcolEndDate.VisibleIndex = 4
        '
        'grdcolAgentID
        '
        Me.grdcolAgentID.Caption = "User" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ID"
        Me.grdcolAgentID.FieldName = "cAgentID"
        Me.grdcolAgentID.Name = "grdcolAgentID"
        Me.grdcolAgentID.OptionsColumn.AllowEdit = False
        Me.grdcolAgentID.OptionsColumn.AllowFocus = False
        Me.grdcolAgentID.OptionsColumn.ReadOnly = True
        Me.grdcolAgentID.Visible = True
        Me.grdcolAgentID.VisibleIndex = 6
        '
        'grdcolAgentCompanyName
        '
        Me.grdcolAgentCompanyName.Caption = "User" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name"
        Me.grdcolAgentCompanyName.FieldName = "cAgentCompanyName"
        Me.grdcolAgentCompanyName.Name = "grdcolAgentCompanyName"
        Me.grdcolAgentCompanyName.OptionsColumn.AllowEdit = False
        Me.grdcolAgentCompanyName.OptionsColumn.AllowFocus = False
        Me.grdcolAgentCompanyName.OptionsColumn.ReadOnly = True
        Me.grdcolAgentCompanyName.Visible = True
        Me.grdcolAgentCompanyName.VisibleIndex = 7
        '
        'grdcolIsManual
        '
        Me.grdcolIsManual.Caption = "Manual" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Submission"
        Me.grdcolIsManual.FieldName = "cManual"
        Me.grdcolIsManual.Name = "grdcolIsManual"
        Me.grdcolIsManual.Visible = True
        Me.grdcolIsManual.VisibleIndex = 8
        '
        'grdcolCorrelationID
        '
        Me.grdcolCorrelationID.Caption = "Correlation ID"
        Me.grdcolCorrelationID.FieldName = "cCorrelationID"
        Me.grdcolCorrelationID.Name = "grdcolCorrelationID"
        Me.grdcolCorrelationID.Visible = True
        Me.grdcolCorrelationID.VisibleIndex = 9
        '
        'grdcolProcessDate
        '
        Me.grdcolProcessDate.Caption = "Process" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Date"
        Me.grdcolProcessDate.FieldName = "dProcessDate"
        Me.grdcolProcessDate.Name = "grdcolProcessDate"
        Me.grdcolProcessDate.Visible = True
        Me.grdcolProcessDate.VisibleIndex = 10
        '
        'grdcolStatus
        '
        Me.grdcolStatus.Caption = "Status"
        Me.grdcolStatus.FieldName = "cStatus"
        Me.grdcolStatus.Name = "grdcolStatus"
        Me.grdcolStatus.Visible = True
        Me.grdcolStatus.VisibleIndex = 11
        '
        'grdcolResponse
        '
        Me.grdcolResponse.Caption = "Gateway" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Response"
        Me.grdcolResponse.FieldName = "cResponse"
        Me.grdcolResponse.Name = "grdcolResponse"
        Me.grdcolResponse.Visible = True
        Me.grdcolResponse.VisibleIndex = 12
        '
        'grdcolErrorMsg
        '
        Me.grdcolErrorMsg.Caption = "Error" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Message"
        Me.grdcolErrorMsg.FieldName = "cErrorMsg"
        Me.grdcolErrorMsg.Name = "grdcolErrorMsg"
        Me.grdcolErrorMsg.Visible = True
        Me.grdcolErrorMsg.VisibleIndex = 13
        '
        'grdcolfVATDueOutput
        '
        Me.grdcolfVATDueOutput.Caption = "VAT Due" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on Output"
        Me.grdcolfVATDueOutput.ColumnEdit = Me.rtxt
        Me.grdcolfVATDueOutput.FieldName = "fVATDueOutput"
        Me.grdcolfVATDueOutput.Name = "grdcolfVATDueOutput"
        Me.grdcolfVATDueOutput.Visible = True
        Me.grdcolfVATDueOutput.VisibleIndex = 14
        '
        'rtxt
        '
        Me.rtxt.AutoHeight = False
        Me.rtxt.DisplayFormat.FormatString = "n2"
        Me.rtxt.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.rtxt.EditFormat.FormatString = "n2"
        Me.rtxt.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.rtxt.Name = "rtxt"
        '
        'grdcolVATDueEC
        '
        Me.grdcolVATDueEC.Caption = "VAT Due" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "EC Aquisition"
        Me.grdcolVATDueEC.ColumnEdit = Me.rtxt
        Me.grdcolVATDueEC.FieldName = "fVATDueEC"
        Me.grdcolVATDueEC.Name = "grdcolVATDueEC"
        Me.grdcolVATDueEC.Visible = True
        Me.grdcolVATDueEC.VisibleIndex = 15
        '
        'grdcolfTotalVAT
        '
        Me.grdcolfTotalVAT.Caption = "Total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VAT"
        Me.grdcolfTotalVAT.ColumnEdit = Me.rtxt
        Me.grdcolfTotalVAT.FieldName = "fTotalVAT"
        Me.grdcolfTotalVAT.Name = "grdcolfTotalVAT"
        Me.grdcolfTotalVAT.Visible = True
        Me.grdcolfTotalVAT.VisibleIndex = 16
        '
        'grdcolfInputVATReclaimed
        '
        Me.grdcolfInputVATReclaimed.Caption = "VAT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Reclaimed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on Inputs"
        Me.grdcolfInputVATReclaimed.ColumnEdit = Me.rtxt
        Me.grdcolfInputVATReclaimed.FieldName = "fInputVATReclaimed"
        Me.grdcolfInputVATReclaimed.Name = "grdcolfInputVATReclaimed"
        Me.grdcolfInputVATReclaimed.Visible = True
        Me.grdcolfInputVATReclaimed.VisibleIndex = 17
        '
        'grdcolfNetSaleOutput
        '
        Me.grdcolfNetSaleOutput.Caption = "Net Sales" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Outputs"
        Me.grdcolfNetSaleOutput.ColumnEdit = Me.rtxt
        Me.grdcolfNetSaleOutput.FieldName = "fNetSaleOutput"
        Me.grdcolfNetSaleOutput.Name = "grdcolfNetSaleOutput"
        Me.grdcolfNetSaleOutput.Visible = True
        Me.grdcolfNetSaleOutput.VisibleIndex = 18
        '
        'grdcolfNetPurchaseInput
        '
        Me.grdcolfNetPurchaseInput.Caption = "Net" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Purchase" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Inputs"
        Me.grdcolfNetPurchaseInput.ColumnEdit = Me.rtxt
        Me.grdcolfNetPurchaseInput.FieldName = "fNetPurchaseInput"
        Me.grdcolfNetPurchaseInput.Name = "grdcolfNetPurchaseInput"
        Me.grdcolfNetPurchaseInput.Visible = True
        Me.grdcolfNetPurchaseInput.VisibleIndex = 19
        '
        'grdcolfNetECSupply
        '
        Me.grdcolfNetECSupply.Caption = "Net EC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Supplies"
        Me.grdcolfNetECSupply.ColumnEdit = Me.rtxt
        Me.grdcolfNetECSupply.FieldName = "fNetECSupply"
        Me.grdcolfNetECSupply.Name = "grdcolfNetECSupply"
        Me.grdcolfNetECSupply.Visible = True
        Me.grdcolfNetECSupply.VisibleIndex = 20
        '
        'grdcolfNetECAquisition
        '
        Me.grdcolfNetECAquisition.Caption = "Net EC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aquisitions"
        Me.grdcolfNetECAquisition.ColumnEdit = Me.rtxt
        Me.grdcolfNetECAquisition.FieldName = "fNetECAquisition"
        Me.grdcolfNetECAquisition.Name = "grdcolfNetECAquisition"
        Me.grdcolfNetECAquisition.Visible = True
        Me.grdcolfNetECAquisition.VisibleIndex = 21
        '
        'grdcol
        '
        Me.grdcol.Caption = "AAS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "balancing" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Payement"
        Me.grdcol.ColumnEdit = Me.rtxt
        Me.grdcol.FieldName = "fAASBalancePayment"
        Me.grdcol.Name = "grdcol"
        Me.grdcol.Visible = True
        Me.grdcol.VisibleIndex = 22
        '
        'grdActionHistory
        '
        Me.grdActionHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdActionHistory.Location = New System.Drawing.Point(0, 26)
        Me.grdActionHistory.MainView = Me.gvActionHistory
        Me.grdActionHistory.MenuManager = Me.BarManager1
        Me.grdActionHistory.Name = "grdActionHistory"
        Me.grdActionHistory.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ChkSelect, Me.rtxt})
        Me.grdActionHistory.Size = New System.Drawing.Size(1370, 393)
        Me.grdActionHistory.TabIndex = 23
        Me.grdActionHistory.TabStop = False
        Me.grdActionHistory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvActionHistory})
        '
        'gcHidden
        '
        Me.gcHidden.Controls.Add(Me.btnExportOption)
        Me.gcHidden.Controls.Add(Me.btnViewXML)
        Me.gcHidden.Controls.Add(Me.btnRefresh)
        Me.gcHidden.Controls.Add(Me.btnExit)
        Me.gcHidden.Location = New System.Drawing.Point(12, 138)
        Me.gcHidden.Name = "gcHidden"
        Me.gcHidden.ShowCaption = False
        Me.gcHidden.Size = New System.Drawing.Size(363, 55)
        Me.gcHidden.TabIndex = 24
        Me.gcHidden.Text = "GroupControl1"
        '
        'btnExportOption
        '
        Me.btnExportOption.Location = New System.Drawing.Point(257, 15)
        Me.btnExportOption.Name = "btnExportOption"
        Me.btnExportOption.Size = New System.Drawing.Size(85, 23)
        Me.btnExportOption.TabIndex = 3
        Me.btnExportOption.Text = "Ex&port Options"
        '
        'btnViewXML
        '
        Me.btnViewXML.Location = New System.Drawing.Point(176, 15)
        Me.btnViewXML.Name = "btnViewXML"
        Me.btnViewXML.Size = New System.Drawing.Size(75, 23)
        Me.btnViewXML.TabIndex = 2
        Me.btnViewXML.Text = "V&iew XML"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(95, 15)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 1
        Me.btnRefresh.Text = "&Refresh"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(14, 15)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "E&xit"
        '
        'frmActionHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 419)
        Me.Controls.Add(Me.grdActionHistory)
        Me.Controls.Add(Me.gcHidden)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActionHistory"
        Me.ShowInTaskbar = False
        Me.Text = "Action History"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvActionHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtxt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdActionHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHidden.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarBtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents grdActionHistory As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvActionHistory As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolAgentID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolAgentCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents BarbtnRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarbtnViewXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubExportOptions As DevExpress.XtraBars.BarSubItem
    Friend WithEvents gcHidden As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnExportOption As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnViewXML As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdcolVATRegNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsManual As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCorrelationID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolProcessDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolResponse As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolErrorMsg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolfVATDueOutput As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolVATDueEC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolfTotalVAT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolfInputVATReclaimed As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolfNetSaleOutput As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolfNetPurchaseInput As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolfNetECSupply As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolfNetECAquisition As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcol As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarExportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BARExportPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rtxt As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
