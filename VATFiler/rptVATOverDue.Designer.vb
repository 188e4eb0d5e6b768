<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptVATOverDue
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptVATOverDue))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarbtnExit = New DevExpress.XtraBars.BarButtonItem()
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
        Me.gcHidden = New DevExpress.XtraEditors.GroupControl()
        Me.btnExportOptions = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.grdVAT = New DevExpress.XtraGrid.GridControl()
        Me.gvVAT = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolStartDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolEndDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolDueDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolOtherDetails = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rtxtVATAmount = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.gcFilter = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnFind = New DevExpress.XtraEditors.SimpleButton()
        Me.dteDuedate = New DevExpress.XtraEditors.DateEdit()
        Me.grdcolAgentCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolOverdueDays = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHidden.SuspendLayout()
        CType(Me.grdVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtxtVATAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFilter.SuspendLayout()
        CType(Me.dteDuedate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDuedate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarbtnExit, Me.BarSubExportOptions, Me.BarExportExcel, Me.BarExportPDF, Me.BarExportRTF, Me.BarExportHTML, Me.BarPrintPreview})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 7
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubExportOptions, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        ToolTipItem1.Text = "Close screen (Alt + X)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.BarbtnExit.SuperTip = SuperToolTip1
        '
        'BarSubExportOptions
        '
        Me.BarSubExportOptions.Caption = "Ex&port Options"
        Me.BarSubExportOptions.Id = 1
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
        Me.BarExportExcel.Id = 2
        Me.BarExportExcel.Name = "BarExportExcel"
        ToolTipItem3.Text = "Export dato to Excel file."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.BarExportExcel.SuperTip = SuperToolTip3
        '
        'BarExportRTF
        '
        Me.BarExportRTF.Caption = "Export to RTF"
        Me.BarExportRTF.Id = 4
        Me.BarExportRTF.Name = "BarExportRTF"
        ToolTipItem4.Text = "Export to RTF."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.BarExportRTF.SuperTip = SuperToolTip4
        '
        'BarExportPDF
        '
        Me.BarExportPDF.Caption = "Export to PDF"
        Me.BarExportPDF.Id = 3
        Me.BarExportPDF.Name = "BarExportPDF"
        '
        'BarExportHTML
        '
        Me.BarExportHTML.Caption = "Export to HTML"
        Me.BarExportHTML.Id = 5
        Me.BarExportHTML.Name = "BarExportHTML"
        ToolTipItem5.Text = "Export to HTML."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.BarExportHTML.SuperTip = SuperToolTip5
        '
        'BarPrintPreview
        '
        Me.BarPrintPreview.Caption = "Print Preview"
        Me.BarPrintPreview.Id = 6
        Me.BarPrintPreview.Name = "BarPrintPreview"
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        ToolTipItem6.Text = "Show Print Preview."
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.BarPrintPreview.SuperTip = SuperToolTip6
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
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
        'gcHidden
        '
        Me.gcHidden.Controls.Add(Me.btnExportOptions)
        Me.gcHidden.Controls.Add(Me.btnExit)
        Me.gcHidden.Location = New System.Drawing.Point(12, 348)
        Me.gcHidden.Name = "gcHidden"
        Me.gcHidden.ShowCaption = False
        Me.gcHidden.Size = New System.Drawing.Size(200, 60)
        Me.gcHidden.TabIndex = 4
        Me.gcHidden.Text = "GroupControl1"
        '
        'btnExportOptions
        '
        Me.btnExportOptions.Location = New System.Drawing.Point(98, 17)
        Me.btnExportOptions.Name = "btnExportOptions"
        Me.btnExportOptions.Size = New System.Drawing.Size(75, 23)
        Me.btnExportOptions.TabIndex = 1
        Me.btnExportOptions.Text = "Ex&port Options"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(5, 17)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "E&xit"
        '
        'grdVAT
        '
        Me.grdVAT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdVAT.Location = New System.Drawing.Point(0, 93)
        Me.grdVAT.MainView = Me.gvVAT
        Me.grdVAT.MenuManager = Me.BarManager1
        Me.grdVAT.Name = "grdVAT"
        Me.grdVAT.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rtxtVATAmount})
        Me.grdVAT.Size = New System.Drawing.Size(903, 325)
        Me.grdVAT.TabIndex = 6
        Me.grdVAT.TabStop = False
        Me.grdVAT.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVAT})
        '
        'gvVAT
        '
        Me.gvVAT.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolScheduleTitle, Me.grdcolCompanyName, Me.grdcolStartDate, Me.grdcolEndDate, Me.grdcolDueDate, Me.grdcolOtherDetails, Me.grdcolAgentCompanyName, Me.grdcolOverdueDays})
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
        'rtxtVATAmount
        '
        Me.rtxtVATAmount.AutoHeight = False
        Me.rtxtVATAmount.DisplayFormat.FormatString = "n2"
        Me.rtxtVATAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.rtxtVATAmount.EditFormat.FormatString = "n2"
        Me.rtxtVATAmount.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.rtxtVATAmount.Name = "rtxtVATAmount"
        '
        'gcFilter
        '
        Me.gcFilter.Controls.Add(Me.LabelControl1)
        Me.gcFilter.Controls.Add(Me.btnFind)
        Me.gcFilter.Controls.Add(Me.dteDuedate)
        Me.gcFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcFilter.Location = New System.Drawing.Point(0, 27)
        Me.gcFilter.Name = "gcFilter"
        Me.gcFilter.ShowCaption = False
        Me.gcFilter.Size = New System.Drawing.Size(903, 65)
        Me.gcFilter.TabIndex = 7
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(202, 29)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Select Due Date"
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(482, 23)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(75, 23)
        Me.btnFind.TabIndex = 1
        Me.btnFind.Text = "Search"
        '
        'dteDuedate
        '
        Me.dteDuedate.EditValue = Nothing
        Me.dteDuedate.Location = New System.Drawing.Point(302, 26)
        Me.dteDuedate.MenuManager = Me.BarManager1
        Me.dteDuedate.Name = "dteDuedate"
        Me.dteDuedate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDuedate.Properties.MaxValue = New Date(2100, 1, 1, 0, 0, 0, 0)
        Me.dteDuedate.Properties.MinValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dteDuedate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDuedate.Size = New System.Drawing.Size(142, 20)
        Me.dteDuedate.TabIndex = 0
        '
        'grdcolAgentCompanyName
        '
        Me.grdcolAgentCompanyName.Caption = "User Name"
        Me.grdcolAgentCompanyName.FieldName = "cAgentCompanyName"
        Me.grdcolAgentCompanyName.Name = "grdcolAgentCompanyName"
        Me.grdcolAgentCompanyName.Visible = True
        Me.grdcolAgentCompanyName.VisibleIndex = 6
        '
        'grdcolOverdueDays
        '
        Me.grdcolOverdueDays.Caption = "Overdue Days"
        Me.grdcolOverdueDays.FieldName = "iOverdueDays"
        Me.grdcolOverdueDays.Name = "grdcolOverdueDays"
        Me.grdcolOverdueDays.Visible = True
        Me.grdcolOverdueDays.VisibleIndex = 7
        '
        'rptVATOverDue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 420)
        Me.Controls.Add(Me.gcFilter)
        Me.Controls.Add(Me.grdVAT)
        Me.Controls.Add(Me.gcHidden)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "rptVATOverDue"
        Me.ShowInTaskbar = False
        Me.Text = "VAT Returns Overdue Report"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHidden.ResumeLayout(False)
        CType(Me.grdVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtxtVATAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFilter.ResumeLayout(False)
        Me.gcFilter.PerformLayout()
        CType(Me.dteDuedate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDuedate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents BarSubExportOptions As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarExportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportRTF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportPDF As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarExportHTML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcHidden As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnExportOptions As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdVAT As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVAT As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolOtherDetails As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rtxtVATAmount As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dteDuedate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents grdcolAgentCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolOverdueDays As DevExpress.XtraGrid.Columns.GridColumn
End Class
