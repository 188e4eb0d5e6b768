<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageECSalesList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageECSalesList))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem
        Me.BarbtnAddECSchedule = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnAddECSales = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnEdit = New DevExpress.XtraBars.BarButtonItem
        Me.BarBtnHistory = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lkpCompany = New DevExpress.XtraEditors.LookUpEdit
        Me.topPanel = New DevExpress.XtraEditors.PanelControl
        Me.btnShowAll = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.gvEC = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolReturnSubmitted = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolStartDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolEndDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolDueDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolOtherDetails = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolIsLinkToSageCompany = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdVAT = New DevExpress.XtraGrid.GridControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btnAddSchedule = New DevExpress.XtraEditors.SimpleButton
        Me.buttonHistory = New DevExpress.XtraEditors.SimpleButton
        Me.btnHistory = New DevExpress.XtraEditors.SimpleButton
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.btnAddEC = New DevExpress.XtraEditors.SimpleButton
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.topPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.topPanel.SuspendLayout()
        CType(Me.gvEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnExit, Me.barbtnAddECSales, Me.barbtnEdit, Me.BarBtnHistory, Me.BarbtnAddECSchedule})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 7
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnAddECSchedule, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnAddECSales, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnEdit, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarBtnHistory, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        'BarbtnAddECSchedule
        '
        Me.BarbtnAddECSchedule.Caption = "Ad&d EC Schedule"
        Me.BarbtnAddECSchedule.Id = 5
        Me.BarbtnAddECSchedule.ImageIndex = 4
        Me.BarbtnAddECSchedule.Name = "BarbtnAddECSchedule"
        ToolTipItem2.Text = "Click here to add new EC schedule (Alt + D)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.BarbtnAddECSchedule.SuperTip = SuperToolTip2
        '
        'barbtnAddECSales
        '
        Me.barbtnAddECSales.Caption = "Add/Edit E&C Sales Details"
        Me.barbtnAddECSales.Id = 1
        Me.barbtnAddECSales.ImageIndex = 1
        Me.barbtnAddECSales.Name = "barbtnAddECSales"
        ToolTipItem3.Text = "Click here to add EC Sales details (Alt + S)."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbtnAddECSales.SuperTip = SuperToolTip3
        '
        'barbtnEdit
        '
        Me.barbtnEdit.Caption = "Edit EC Sales De&tails"
        Me.barbtnEdit.Id = 2
        Me.barbtnEdit.ImageIndex = 2
        Me.barbtnEdit.Name = "barbtnEdit"
        ToolTipItem4.Text = "Click here to edit EC Sales details (Alt + E)."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.barbtnEdit.SuperTip = SuperToolTip4
        Me.barbtnEdit.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarBtnHistory
        '
        Me.BarBtnHistory.Caption = "&History"
        Me.BarBtnHistory.Id = 3
        Me.BarBtnHistory.ImageIndex = 3
        Me.BarBtnHistory.Name = "BarBtnHistory"
        ToolTipItem5.Text = "Show VAT Submission history (Alt + H)."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.BarBtnHistory.SuperTip = SuperToolTip5
        Me.BarBtnHistory.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "OK.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "Purbleplace.ico")
        Me.ImageCollection1.Images.SetKeyName(3, "150.ico")
        Me.ImageCollection1.Images.SetKeyName(4, "100_Job Costing.PNG")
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
        'topPanel
        '
        Me.topPanel.Controls.Add(Me.lkpCompany)
        Me.topPanel.Controls.Add(Me.btnShowAll)
        Me.topPanel.Controls.Add(Me.LabelControl1)
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topPanel.Location = New System.Drawing.Point(0, 27)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.Size = New System.Drawing.Size(895, 36)
        Me.topPanel.TabIndex = 13
        '
        'btnShowAll
        '
        Me.btnShowAll.Location = New System.Drawing.Point(459, 5)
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
        'Bar1
        '
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main menu"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Custom 3"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 1
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.Text = "Custom 3"
        '
        'gvEC
        '
        Me.gvEC.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolScheduleTitle, Me.grdcolCompanyName, Me.grdcolReturnSubmitted, Me.grdcolStartDate, Me.grdcolEndDate, Me.grdcolDueDate, Me.grdcolOtherDetails, Me.grdcolIsLinkToSageCompany})
        Me.gvEC.GridControl = Me.grdVAT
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
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.Caption = "Company"
        Me.grdcolCompanyName.FieldName = "cCompanyName1"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 1
        '
        'grdcolReturnSubmitted
        '
        Me.grdcolReturnSubmitted.Caption = "EC Sales Submitted"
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
        Me.grdcolIsLinkToSageCompany.OptionsColumn.ShowInCustomizationForm = False
        '
        'grdVAT
        '
        Me.grdVAT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdVAT.Location = New System.Drawing.Point(0, 63)
        Me.grdVAT.MainView = Me.gvEC
        Me.grdVAT.MenuManager = Me.BarManager1
        Me.grdVAT.Name = "grdVAT"
        Me.grdVAT.Size = New System.Drawing.Size(895, 323)
        Me.grdVAT.TabIndex = 14
        Me.grdVAT.TabStop = False
        Me.grdVAT.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEC})
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnAddSchedule)
        Me.PanelControl1.Controls.Add(Me.buttonHistory)
        Me.PanelControl1.Controls.Add(Me.btnHistory)
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Controls.Add(Me.btnAddEC)
        Me.PanelControl1.Controls.Add(Me.btnEdit)
        Me.PanelControl1.Location = New System.Drawing.Point(172, 177)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(550, 32)
        Me.PanelControl1.TabIndex = 16
        '
        'btnAddSchedule
        '
        Me.btnAddSchedule.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddSchedule.Location = New System.Drawing.Point(173, 2)
        Me.btnAddSchedule.Name = "btnAddSchedule"
        Me.btnAddSchedule.Size = New System.Drawing.Size(75, 28)
        Me.btnAddSchedule.TabIndex = 13
        Me.btnAddSchedule.Text = "Ad&d Schedule"
        '
        'buttonHistory
        '
        Me.buttonHistory.Dock = System.Windows.Forms.DockStyle.Right
        Me.buttonHistory.Location = New System.Drawing.Point(248, 2)
        Me.buttonHistory.Name = "buttonHistory"
        Me.buttonHistory.Size = New System.Drawing.Size(75, 28)
        Me.buttonHistory.TabIndex = 12
        Me.buttonHistory.Text = "&History"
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
        'btnAddEC
        '
        Me.btnAddEC.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddEC.Location = New System.Drawing.Point(398, 2)
        Me.btnAddEC.Name = "btnAddEC"
        Me.btnAddEC.Size = New System.Drawing.Size(75, 28)
        Me.btnAddEC.TabIndex = 1
        Me.btnAddEC.Text = "Add E&C details"
        '
        'btnEdit
        '
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEdit.Location = New System.Drawing.Point(473, 2)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 28)
        Me.btnEdit.TabIndex = 0
        Me.btnEdit.Text = "Edit EC Sales de&tails"
        '
        'frmManageECSalesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(895, 386)
        Me.Controls.Add(Me.grdVAT)
        Me.Controls.Add(Me.topPanel)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManageECSalesList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add/Edit EC Sales List"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.topPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.topPanel.ResumeLayout(False)
        Me.topPanel.PerformLayout()
        CType(Me.gvEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents lkpCompany As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents topPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnShowAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents BarbtnAddECSchedule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnAddECSales As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarBtnHistory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents grdVAT As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEC As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolReturnSubmitted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolOtherDetails As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsLinkToSageCompany As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnAddSchedule As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents buttonHistory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHistory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddEC As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
End Class
