<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageSubmitVATReturn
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageSubmitVATReturn))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim superToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim superToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim superToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim superToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btnAddSchedule = New DevExpress.XtraEditors.SimpleButton
        Me.buttonHistory = New DevExpress.XtraEditors.SimpleButton
        Me.btnMapping = New DevExpress.XtraEditors.SimpleButton
        Me.btnHistory = New DevExpress.XtraEditors.SimpleButton
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.btnSubmit = New DevExpress.XtraEditors.SimpleButton
        Me.btnView = New DevExpress.XtraEditors.SimpleButton
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem
        Me.BarbtnAddVatSchedule = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnSumbit = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnView = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnMpping = New DevExpress.XtraBars.BarButtonItem
        Me.BarBtnHistory = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.topPanel = New DevExpress.XtraEditors.PanelControl
        Me.lkpCompany = New DevExpress.XtraEditors.LookUpEdit
        Me.btnShowAll = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.grdVAT = New DevExpress.XtraGrid.GridControl
        Me.gvVAT = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolReturnSubmitted = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolStartDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolEndDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolDueDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolOtherDetails = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolIsLinkToSageCompany = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.topPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.topPanel.SuspendLayout()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnAddSchedule)
        Me.PanelControl1.Controls.Add(Me.buttonHistory)
        Me.PanelControl1.Controls.Add(Me.btnMapping)
        Me.PanelControl1.Controls.Add(Me.btnHistory)
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Controls.Add(Me.btnSubmit)
        Me.PanelControl1.Controls.Add(Me.btnView)
        Me.PanelControl1.Location = New System.Drawing.Point(51, 345)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(550, 32)
        Me.PanelControl1.TabIndex = 9
        '
        'btnAddSchedule
        '
        Me.btnAddSchedule.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddSchedule.Location = New System.Drawing.Point(98, 2)
        Me.btnAddSchedule.Name = "btnAddSchedule"
        Me.btnAddSchedule.Size = New System.Drawing.Size(75, 28)
        Me.btnAddSchedule.TabIndex = 13
        Me.btnAddSchedule.Text = "Ad&d Schedule"
        '
        'buttonHistory
        '
        Me.buttonHistory.Dock = System.Windows.Forms.DockStyle.Right
        Me.buttonHistory.Location = New System.Drawing.Point(173, 2)
        Me.buttonHistory.Name = "buttonHistory"
        Me.buttonHistory.Size = New System.Drawing.Size(75, 28)
        Me.buttonHistory.TabIndex = 12
        Me.buttonHistory.Text = "&History"
        '
        'btnMapping
        '
        Me.btnMapping.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMapping.Location = New System.Drawing.Point(248, 2)
        Me.btnMapping.Name = "btnMapping"
        Me.btnMapping.Size = New System.Drawing.Size(75, 28)
        Me.btnMapping.TabIndex = 11
        Me.btnMapping.Text = "&Mapping"
        '
        'btnHistory
        '
        Me.btnHistory.Location = New System.Drawing.Point(216, 356)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(75, 23)
        Me.btnHistory.TabIndex = 10
        Me.btnHistory.Text = "&History"
        '
        'btnExit
        '
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(323, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 28)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'btnSubmit
        '
        Me.btnSubmit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSubmit.Location = New System.Drawing.Point(398, 2)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 28)
        Me.btnSubmit.TabIndex = 1
        Me.btnSubmit.Text = "Add/&Edit VAT Return"
        '
        'btnView
        '
        Me.btnView.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnView.Location = New System.Drawing.Point(473, 2)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(75, 28)
        Me.btnView.TabIndex = 0
        Me.btnView.Text = "Vie&w"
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnExit, Me.barbtnSumbit, Me.barbtnView, Me.BarBtnHistory, Me.barbtnMpping, Me.BarbtnAddVatSchedule})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 6
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnAddVatSchedule, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnSumbit, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnView, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnMpping, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarBtnHistory, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        SuperToolTip1.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem1.Text = "Exit form"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnExit.SuperTip = SuperToolTip1
        '
        'BarbtnAddVatSchedule
        '
        Me.BarbtnAddVatSchedule.Caption = "Ad&d VAT Schedule"
        Me.BarbtnAddVatSchedule.Id = 5
        Me.BarbtnAddVatSchedule.ImageIndex = 5
        Me.BarbtnAddVatSchedule.Name = "BarbtnAddVatSchedule"
        toolTipItem2.Text = "Click here to add new VAT schedule (Alt + D)."
        superToolTip2.Items.Add(toolTipItem2)
        Me.BarbtnAddVatSchedule.SuperTip = superToolTip2
        '
        'barbtnSumbit
        '
        Me.barbtnSumbit.Caption = "Add/Ed&it VAT Return"
        Me.barbtnSumbit.Id = 1
        Me.barbtnSumbit.ImageIndex = 1
        Me.barbtnSumbit.Name = "barbtnSumbit"
        toolTipItem3.Text = "Click here to add/edit VAT return details (Alt + U)."
        superToolTip3.Items.Add(toolTipItem3)
        Me.barbtnSumbit.SuperTip = superToolTip3
        '
        'barbtnView
        '
        Me.barbtnView.Caption = "Vie&w"
        Me.barbtnView.Id = 2
        Me.barbtnView.ImageIndex = 2
        Me.barbtnView.Name = "barbtnView"
        toolTipItem4.Text = "Click here to view record (Alt + W)."
        superToolTip4.Items.Add(toolTipItem4)
        Me.barbtnView.SuperTip = superToolTip4
        Me.barbtnView.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barbtnMpping
        '
        Me.barbtnMpping.Caption = "&Mapping to Pastel"
        Me.barbtnMpping.Id = 4
        Me.barbtnMpping.ImageIndex = 4
        Me.barbtnMpping.Name = "barbtnMpping"
        '
        'BarBtnHistory
        '
        Me.BarBtnHistory.Caption = "&History"
        Me.BarBtnHistory.Id = 3
        Me.BarBtnHistory.ImageIndex = 3
        Me.BarBtnHistory.Name = "BarBtnHistory"
        toolTipItem5.Text = "Show VAT Submission history (Alt + H)."
        superToolTip5.Items.Add(toolTipItem5)
        Me.BarBtnHistory.SuperTip = superToolTip5
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(903, 27)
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
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 27)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 393)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(903, 27)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 393)
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "OK.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "Purbleplace.ico")
        Me.ImageCollection1.Images.SetKeyName(3, "150.ico")
        Me.ImageCollection1.Images.SetKeyName(4, "52.ico")
        Me.ImageCollection1.Images.SetKeyName(5, "add.ico")
        '
        'topPanel
        '
        Me.topPanel.Controls.Add(Me.lkpCompany)
        Me.topPanel.Controls.Add(Me.btnShowAll)
        Me.topPanel.Controls.Add(Me.LabelControl1)
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topPanel.Location = New System.Drawing.Point(0, 27)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.Size = New System.Drawing.Size(903, 36)
        Me.topPanel.TabIndex = 0
        '
        'lkpCompany
        '
        Me.lkpCompany.Location = New System.Drawing.Point(115, 7)
        Me.lkpCompany.MenuManager = Me.BarManager1
        Me.lkpCompany.Name = "lkpCompany"
        Me.lkpCompany.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkpCompany.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cCompanyName", "Company Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cContactName", "Contact Name")})
        Me.lkpCompany.Properties.DisplayMember = "cCompanyName"
        Me.lkpCompany.Properties.NullText = ""
        Me.lkpCompany.Properties.ValueMember = "PK_CompanyID"
        Me.lkpCompany.Size = New System.Drawing.Size(322, 20)
        Me.lkpCompany.TabIndex = 0
        '
        'btnShowAll
        '
        Me.btnShowAll.Location = New System.Drawing.Point(459, 6)
        Me.btnShowAll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnShowAll.LookAndFeel.UseWindowsXPTheme = True
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(103, 23)
        Me.btnShowAll.TabIndex = 1
        Me.btnShowAll.Text = "&Show All Records"
        Me.btnShowAll.ToolTip = "Click here to select all records"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(32, 9)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Select Company"
        '
        'grdVAT
        '
        Me.grdVAT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdVAT.Location = New System.Drawing.Point(0, 63)
        Me.grdVAT.MainView = Me.gvVAT
        Me.grdVAT.MenuManager = Me.BarManager1
        Me.grdVAT.Name = "grdVAT"
        Me.grdVAT.Size = New System.Drawing.Size(903, 357)
        Me.grdVAT.TabIndex = 1
        Me.grdVAT.TabStop = False
        Me.grdVAT.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVAT})
        '
        'gvVAT
        '
        Me.gvVAT.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolScheduleTitle, Me.grdcolCompanyName, Me.grdcolReturnSubmitted, Me.grdcolStartDate, Me.grdcolEndDate, Me.grdcolDueDate, Me.grdcolOtherDetails, Me.grdcolIsLinkToSageCompany})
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
        'grdcolReturnSubmitted
        '
        Me.grdcolReturnSubmitted.Caption = "VAT Details Completed"
        Me.grdcolReturnSubmitted.FieldName = "cReturnSubmitted"
        Me.grdcolReturnSubmitted.Name = "grdcolReturnSubmitted"
        Me.grdcolReturnSubmitted.Visible = True
        Me.grdcolReturnSubmitted.VisibleIndex = 2
        '
        'grdcolStartDate
        '
        Me.grdcolStartDate.Caption = "Start Date"
        Me.grdcolStartDate.FieldName = "dStartDate"
        Me.grdcolStartDate.Name = "grdcolStartDate"
        Me.grdcolStartDate.Visible = True
        Me.grdcolStartDate.VisibleIndex = 3
        '
        'grdcolEndDate
        '
        Me.grdcolEndDate.Caption = "End Date"
        Me.grdcolEndDate.FieldName = "dEndDate"
        Me.grdcolEndDate.Name = "grdcolEndDate"
        Me.grdcolEndDate.Visible = True
        Me.grdcolEndDate.VisibleIndex = 4
        '
        'grdcolDueDate
        '
        Me.grdcolDueDate.Caption = "Due Date"
        Me.grdcolDueDate.FieldName = "dDueDate"
        Me.grdcolDueDate.Name = "grdcolDueDate"
        Me.grdcolDueDate.Visible = True
        Me.grdcolDueDate.VisibleIndex = 5
        '
        'grdcolOtherDetails
        '
        Me.grdcolOtherDetails.Caption = "Details"
        Me.grdcolOtherDetails.FieldName = "cOtherDetails"
        Me.grdcolOtherDetails.Name = "grdcolOtherDetails"
        Me.grdcolOtherDetails.Visible = True
        Me.grdcolOtherDetails.VisibleIndex = 6
        '
        'grdcolIsLinkToSageCompany
        '
        Me.grdcolIsLinkToSageCompany.Caption = "Linking to Pastel Company"
        Me.grdcolIsLinkToSageCompany.FieldName = "IsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Name = "grdcolIsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Visible = True
        Me.grdcolIsLinkToSageCompany.VisibleIndex = 7
        '
        'frmManageSubmitVATReturn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 420)
        Me.Controls.Add(Me.grdVAT)
        Me.Controls.Add(Me.topPanel)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmManageSubmitVATReturn"
        Me.ShowInTaskbar = False
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.topPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.topPanel.ResumeLayout(False)
        Me.topPanel.PerformLayout()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSubmit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnView As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents topPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnSumbit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents btnShowAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdVAT As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVAT As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolOtherDetails As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lkpCompany As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grdcolReturnSubmitted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsLinkToSageCompany As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarBtnHistory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHistory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barbtnMpping As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents buttonHistory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMapping As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarbtnAddVatSchedule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAddSchedule As DevExpress.XtraEditors.SimpleButton

End Class
