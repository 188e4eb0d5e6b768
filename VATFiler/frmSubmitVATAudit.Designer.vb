<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubmitVATAudit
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSubmitVATAudit))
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
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnRefresh = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grdVATReturn = New DevExpress.XtraGrid.GridControl
        Me.gvVATReturn = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolcTransactionType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolLastModifiedDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolAgentCompanyName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolVatSubmisionType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolfVATDueEC = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolTotalVAT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolInputVATReclaimed = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolNetVAT = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolNetSaleOutput = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcoNetPurchaseInput = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolLandLineType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolNetECAquisition = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolAASBalancePayment = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolIsProcessed = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.barExportOptions = New DevExpress.XtraBars.BarSubItem
        Me.BarExportExcel = New DevExpress.XtraBars.BarButtonItem
        Me.BarExportRTF = New DevExpress.XtraBars.BarButtonItem
        Me.BarExportPDF = New DevExpress.XtraBars.BarButtonItem
        Me.barExportHTML = New DevExpress.XtraBars.BarButtonItem
        Me.BarPrintPreview = New DevExpress.XtraBars.BarButtonItem
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVATReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVATReturn, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnExit, Me.barbtnRefresh, Me.barExportOptions, Me.BarExportExcel, Me.BarExportRTF, Me.BarExportPDF, Me.barExportHTML, Me.BarPrintPreview})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 8
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnRefresh, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barExportOptions, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barbtnExit
        '
        Me.barbtnExit.Caption = "E&xit"
        Me.barbtnExit.Id = 0
        Me.barbtnExit.ImageIndex = 0
        Me.barbtnExit.Name = "barbtnExit"
        ToolTipItem1.Text = "Close screen (Alt + X)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnExit.SuperTip = SuperToolTip1
        '
        'barbtnRefresh
        '
        Me.barbtnRefresh.Caption = "&Refresh"
        Me.barbtnRefresh.Id = 1
        Me.barbtnRefresh.ImageIndex = 4
        Me.barbtnRefresh.Name = "barbtnRefresh"
        ToolTipItem2.Text = "Refresh records (Alt + R)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barbtnRefresh.SuperTip = SuperToolTip2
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
        'grdVATReturn
        '
        Me.grdVATReturn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdVATReturn.Location = New System.Drawing.Point(0, 27)
        Me.grdVATReturn.MainView = Me.gvVATReturn
        Me.grdVATReturn.MenuManager = Me.BarManager1
        Me.grdVATReturn.Name = "grdVATReturn"
        Me.grdVATReturn.Size = New System.Drawing.Size(932, 358)
        Me.grdVATReturn.TabIndex = 13
        Me.grdVATReturn.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVATReturn})
        '
        'gvVATReturn
        '
        Me.gvVATReturn.ColumnPanelRowHeight = 50
        Me.gvVATReturn.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolCompanyName, Me.grdcolcTransactionType, Me.grdcolLastModifiedDate, Me.grdcolAgentCompanyName, Me.grdcolScheduleTitle, Me.grdcolVatSubmisionType, Me.grdcolfVATDueEC, Me.grdcolTotalVAT, Me.grdcolInputVATReclaimed, Me.grdcolNetVAT, Me.grdcolNetSaleOutput, Me.grdcoNetPurchaseInput, Me.grdcolLandLineType, Me.grdcolNetECAquisition, Me.grdcolAASBalancePayment, Me.grdcolIsProcessed})
        Me.gvVATReturn.GridControl = Me.grdVATReturn
        Me.gvVATReturn.Name = "gvVATReturn"
        Me.gvVATReturn.OptionsBehavior.Editable = False
        Me.gvVATReturn.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvVATReturn.OptionsView.ColumnAutoWidth = False
        Me.gvVATReturn.OptionsView.ShowAutoFilterRow = True
        Me.gvVATReturn.OptionsView.ShowGroupPanel = False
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
        'grdcolScheduleTitle
        '
        Me.grdcolScheduleTitle.Caption = "Schedule" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Title"
        Me.grdcolScheduleTitle.FieldName = "cScheduleTitle"
        Me.grdcolScheduleTitle.Name = "grdcolScheduleTitle"
        Me.grdcolScheduleTitle.Visible = True
        Me.grdcolScheduleTitle.VisibleIndex = 4
        '
        'grdcolVatSubmisionType
        '
        Me.grdcolVatSubmisionType.Caption = "VAT Due" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on Outputs "
        Me.grdcolVatSubmisionType.DisplayFormat.FormatString = "n2"
        Me.grdcolVatSubmisionType.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolVatSubmisionType.FieldName = "fVATDueOutput"
        Me.grdcolVatSubmisionType.Name = "grdcolVatSubmisionType"
        Me.grdcolVatSubmisionType.Visible = True
        Me.grdcolVatSubmisionType.VisibleIndex = 5
        '
        'grdcolfVATDueEC
        '
        Me.grdcolfVATDueEC.Caption = "VAT Due" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on EC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Acquisitions"
        Me.grdcolfVATDueEC.DisplayFormat.FormatString = "n2"
        Me.grdcolfVATDueEC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolfVATDueEC.FieldName = "fVATDueEC"
        Me.grdcolfVATDueEC.Name = "grdcolfVATDueEC"
        Me.grdcolfVATDueEC.Visible = True
        Me.grdcolfVATDueEC.VisibleIndex = 6
        '
        'grdcolTotalVAT
        '
        Me.grdcolTotalVAT.Caption = "Total" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VAT"
        Me.grdcolTotalVAT.DisplayFormat.FormatString = "n2"
        Me.grdcolTotalVAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolTotalVAT.FieldName = "fTotalVAT"
        Me.grdcolTotalVAT.Name = "grdcolTotalVAT"
        Me.grdcolTotalVAT.Visible = True
        Me.grdcolTotalVAT.VisibleIndex = 7
        '
        'grdcolInputVATReclaimed
        '
        Me.grdcolInputVATReclaimed.Caption = "VAT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Reclaimed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on Inputs"
        Me.grdcolInputVATReclaimed.DisplayFormat.FormatString = "n2"
        Me.grdcolInputVATReclaimed.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolInputVATReclaimed.FieldName = "fInputVATReclaimed"
        Me.grdcolInputVATReclaimed.Name = "grdcolInputVATReclaimed"
        Me.grdcolInputVATReclaimed.Visible = True
        Me.grdcolInputVATReclaimed.VisibleIndex = 8
        '
        'grdcolNetVAT
        '
        Me.grdcolNetVAT.Caption = "Net" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VAT"
        Me.grdcolNetVAT.DisplayFormat.FormatString = "n2"
        Me.grdcolNetVAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolNetVAT.FieldName = "fNetVAT"
        Me.grdcolNetVAT.Name = "grdcolNetVAT"
        Me.grdcolNetVAT.Visible = True
        Me.grdcolNetVAT.VisibleIndex = 9
        '
        'grdcolNetSaleOutput
        '
        Me.grdcolNetSaleOutput.Caption = "Net Sales" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Output"
        Me.grdcolNetSaleOutput.DisplayFormat.FormatString = "n2"
        Me.grdcolNetSaleOutput.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolNetSaleOutput.FieldName = "fNetSaleOutput"
        Me.grdcolNetSaleOutput.Name = "grdcolNetSaleOutput"
        Me.grdcolNetSaleOutput.Visible = True
        Me.grdcolNetSaleOutput.VisibleIndex = 10
        '
        'grdcoNetPurchaseInput
        '
        Me.grdcoNetPurchaseInput.Caption = "Net Purchase" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Input"
        Me.grdcoNetPurchaseInput.DisplayFormat.FormatString = "n2"
        Me.grdcoNetPurchaseInput.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcoNetPurchaseInput.FieldName = "fNetPurchaseInput"
        Me.grdcoNetPurchaseInput.Name = "grdcoNetPurchaseInput"
        Me.grdcoNetPurchaseInput.Visible = True
        Me.grdcoNetPurchaseInput.VisibleIndex = 11
        '
        'grdcolLandLineType
        '
        Me.grdcolLandLineType.Caption = "Net EC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Supplies"
        Me.grdcolLandLineType.DisplayFormat.FormatString = "n2"
        Me.grdcolLandLineType.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolLandLineType.FieldName = "fNetECSupply"
        Me.grdcolLandLineType.Name = "grdcolLandLineType"
        Me.grdcolLandLineType.Visible = True
        Me.grdcolLandLineType.VisibleIndex = 12
        '
        'grdcolNetECAquisition
        '
        Me.grdcolNetECAquisition.Caption = "Net" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "EC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Acquisitions"
        Me.grdcolNetECAquisition.DisplayFormat.FormatString = "n2"
        Me.grdcolNetECAquisition.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolNetECAquisition.FieldName = "fNetECAquisition"
        Me.grdcolNetECAquisition.Name = "grdcolNetECAquisition"
        Me.grdcolNetECAquisition.Visible = True
        Me.grdcolNetECAquisition.VisibleIndex = 13
        '
        'grdcolAASBalancePayment
        '
        Me.grdcolAASBalancePayment.Caption = "AAS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Balancing" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Payment"
        Me.grdcolAASBalancePayment.DisplayFormat.FormatString = "n2"
        Me.grdcolAASBalancePayment.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.grdcolAASBalancePayment.FieldName = "fAASBalancePayment"
        Me.grdcolAASBalancePayment.Name = "grdcolAASBalancePayment"
        Me.grdcolAASBalancePayment.Visible = True
        Me.grdcolAASBalancePayment.VisibleIndex = 14
        '
        'grdcolIsProcessed
        '
        Me.grdcolIsProcessed.Caption = "Is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Processed"
        Me.grdcolIsProcessed.FieldName = "cIsProcess"
        Me.grdcolIsProcessed.Name = "grdcolIsProcessed"
        Me.grdcolIsProcessed.Visible = True
        Me.grdcolIsProcessed.VisibleIndex = 15
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(376, 226)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 14
        Me.btnExit.Text = "E&xit"
        '
        'barExportOptions
        '
        Me.barExportOptions.Caption = "&Export Options"
        Me.barExportOptions.Id = 2
        Me.barExportOptions.ImageIndex = 5
        Me.barExportOptions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportRTF), New DevExpress.XtraBars.LinkPersistInfo(Me.BarExportPDF), New DevExpress.XtraBars.LinkPersistInfo(Me.barExportHTML), New DevExpress.XtraBars.LinkPersistInfo(Me.BarPrintPreview)})
        Me.barExportOptions.Name = "barExportOptions"
        ToolTipItem3.Text = "Export data to the file (Alt + E)."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barExportOptions.SuperTip = SuperToolTip3
        '
        'BarExportExcel
        '
        Me.BarExportExcel.Caption = "Export to Excel"
        Me.BarExportExcel.Id = 3
        Me.BarExportExcel.Name = "BarExportExcel"
        ToolTipItem4.Text = "Export data to Excel file."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.BarExportExcel.SuperTip = SuperToolTip4
        '
        'BarExportRTF
        '
        Me.BarExportRTF.Caption = "Export to RTF"
        Me.BarExportRTF.Id = 4
        Me.BarExportRTF.Name = "BarExportRTF"
        ToolTipItem5.Text = "Export data to RTF file."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.BarExportRTF.SuperTip = SuperToolTip5
        '
        'BarExportPDF
        '
        Me.BarExportPDF.Caption = "Export to PDF"
        Me.BarExportPDF.Id = 5
        Me.BarExportPDF.Name = "BarExportPDF"
        ToolTipItem6.Text = "Export data to PDF file."
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.BarExportPDF.SuperTip = SuperToolTip6
        '
        'barExportHTML
        '
        Me.barExportHTML.Caption = "Export to HTML"
        Me.barExportHTML.Id = 6
        Me.barExportHTML.Name = "barExportHTML"
        ToolTipItem7.Text = "Export data to HTML file."
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.barExportHTML.SuperTip = SuperToolTip7
        '
        'BarPrintPreview
        '
        Me.BarPrintPreview.Caption = "Print Preview"
        Me.BarPrintPreview.Id = 7
        Me.BarPrintPreview.Name = "BarPrintPreview"
        ToolTipItem8.Text = "Show Print Preview."
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.BarPrintPreview.SuperTip = SuperToolTip8
        '
        'frmSubmitVATAudit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(932, 385)
        Me.Controls.Add(Me.grdVATReturn)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSubmitVATAudit"
        Me.Text = "VAT Submission History"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVATReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVATReturn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdVATReturn As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVATReturn As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolcTransactionType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLastModifiedDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolAgentCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolVatSubmisionType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolfVATDueEC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolTotalVAT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolInputVATReclaimed As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolNetVAT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolNetSaleOutput As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcoNetPurchaseInput As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLandLineType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolNetECAquisition As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolAASBalancePayment As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsProcessed As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barExportOptions As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarExportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barExportHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarPrintPreview As DevExpress.XtraBars.BarButtonItem
End Class
