<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageECSchedule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageECSchedule))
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
        Me.btnShowAll = New DevExpress.XtraEditors.SimpleButton
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.topPanel = New DevExpress.XtraEditors.PanelControl
        Me.btnAUtoGenerateSchedule = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.lkpCompany = New DevExpress.XtraEditors.LookUpEdit
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnAddSchedule = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnEditSchedule = New DevExpress.XtraBars.BarButtonItem
        Me.barbtnDeleteSchedule = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem
        Me.barsubOneMonth = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubTwoMonths = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubQuarter = New DevExpress.XtraBars.BarButtonItem
        Me.barSubHalfYear = New DevExpress.XtraBars.BarButtonItem
        Me.barSubYear = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem
        Me.DropDownGenerateSchedule = New DevExpress.XtraEditors.DropDownButton
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.grdEC = New DevExpress.XtraGrid.GridControl
        Me.gvEC = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolStartDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolEndDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolDueDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grdcolOtherDetails = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.topPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.topPanel.SuspendLayout()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grdEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnShowAll
        '
        Me.btnShowAll.Location = New System.Drawing.Point(454, 5)
        Me.btnShowAll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnShowAll.LookAndFeel.UseWindowsXPTheme = True
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(96, 23)
        ToolTipItem1.Text = "Clears company filter and displays all records (Alt + S)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnShowAll.SuperTip = SuperToolTip1
        Me.btnShowAll.TabIndex = 2
        Me.btnShowAll.Text = "&Show All Records"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "Document Edit_128.png")
        Me.ImageCollection1.Images.SetKeyName(2, "100_Job Costing.PNG")
        Me.ImageCollection1.Images.SetKeyName(3, "Delete.ico")
        '
        'topPanel
        '
        Me.topPanel.Controls.Add(Me.btnAUtoGenerateSchedule)
        Me.topPanel.Controls.Add(Me.btnShowAll)
        Me.topPanel.Controls.Add(Me.LabelControl1)
        Me.topPanel.Controls.Add(Me.lkpCompany)
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topPanel.Location = New System.Drawing.Point(0, 26)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.Size = New System.Drawing.Size(755, 34)
        Me.topPanel.TabIndex = 17
        '
        'btnAUtoGenerateSchedule
        '
        Me.btnAUtoGenerateSchedule.Location = New System.Drawing.Point(561, 5)
        Me.btnAUtoGenerateSchedule.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnAUtoGenerateSchedule.LookAndFeel.UseWindowsXPTheme = True
        Me.btnAUtoGenerateSchedule.Name = "btnAUtoGenerateSchedule"
        Me.btnAUtoGenerateSchedule.Size = New System.Drawing.Size(132, 23)
        ToolTipItem2.Text = "Automatically generate schedules for a year.(Alt +U)"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnAUtoGenerateSchedule.SuperTip = SuperToolTip2
        Me.btnAUtoGenerateSchedule.TabIndex = 4
        Me.btnAUtoGenerateSchedule.Text = "A&uto Generate Schedule"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(32, 9)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Select Company"
        '
        'lkpCompany
        '
        Me.lkpCompany.Location = New System.Drawing.Point(115, 6)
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
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Images = Me.ImageCollection1
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnExit, Me.barbtnAddSchedule, Me.barbtnEditSchedule, Me.barbtnDeleteSchedule, Me.BarSubItem2, Me.barsubOneMonth, Me.BarSubTwoMonths, Me.BarSubQuarter, Me.barSubHalfYear, Me.barSubYear, Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItem5})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 16
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnAddSchedule, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnEditSchedule, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnDeleteSchedule, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem2, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableCustomization = True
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
        ToolTipItem3.Text = "Close screem (Alt +X)."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbtnExit.SuperTip = SuperToolTip3
        '
        'barbtnAddSchedule
        '
        Me.barbtnAddSchedule.Caption = "Ad&d EC Schedule"
        Me.barbtnAddSchedule.Id = 1
        Me.barbtnAddSchedule.ImageIndex = 2
        Me.barbtnAddSchedule.Name = "barbtnAddSchedule"
        ToolTipItem4.Text = "Click here to add new EC Sales schedule (Alt + D)."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.barbtnAddSchedule.SuperTip = SuperToolTip4
        '
        'barbtnEditSchedule
        '
        Me.barbtnEditSchedule.Caption = "Ed&it EC Schedule"
        Me.barbtnEditSchedule.Id = 2
        Me.barbtnEditSchedule.ImageIndex = 1
        Me.barbtnEditSchedule.Name = "barbtnEditSchedule"
        ToolTipItem5.Text = "Click here to update EC schedule (Alt + I)."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.barbtnEditSchedule.SuperTip = SuperToolTip5
        '
        'barbtnDeleteSchedule
        '
        Me.barbtnDeleteSchedule.Caption = "Dele&te EC Schedule"
        Me.barbtnDeleteSchedule.Id = 3
        Me.barbtnDeleteSchedule.ImageIndex = 3
        Me.barbtnDeleteSchedule.Name = "barbtnDeleteSchedule"
        ToolTipItem6.Text = "Click here to delete EC schedule (Alt + D)."
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.barbtnDeleteSchedule.SuperTip = SuperToolTip6
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Auto Generate Schedule"
        Me.BarSubItem2.Id = 5
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barsubOneMonth), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubTwoMonths), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubQuarter), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubHalfYear), New DevExpress.XtraBars.LinkPersistInfo(Me.barSubYear)})
        Me.BarSubItem2.Name = "BarSubItem2"
        Me.BarSubItem2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barsubOneMonth
        '
        Me.barsubOneMonth.Caption = "One Month"
        Me.barsubOneMonth.Id = 6
        Me.barsubOneMonth.Name = "barsubOneMonth"
        Me.barsubOneMonth.Tag = 1
        '
        'BarSubTwoMonths
        '
        Me.BarSubTwoMonths.Caption = "Two Months"
        Me.BarSubTwoMonths.Id = 7
        Me.BarSubTwoMonths.Name = "BarSubTwoMonths"
        Me.BarSubTwoMonths.Tag = 2
        '
        'BarSubQuarter
        '
        Me.BarSubQuarter.Caption = "Quarter"
        Me.BarSubQuarter.Id = 8
        Me.BarSubQuarter.Name = "BarSubQuarter"
        Me.BarSubQuarter.Tag = 3
        '
        'barSubHalfYear
        '
        Me.barSubHalfYear.Caption = "Half Year"
        Me.barSubHalfYear.Id = 9
        Me.barSubHalfYear.Name = "barSubHalfYear"
        Me.barSubHalfYear.Tag = 6
        '
        'barSubYear
        '
        Me.barSubYear.Caption = "Year"
        Me.barSubYear.Id = 10
        Me.barSubYear.Name = "barSubYear"
        Me.barSubYear.Tag = 12
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "One Month"
        Me.BarButtonItem1.Id = 11
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Two Months"
        Me.BarButtonItem2.Id = 12
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Quarter"
        Me.BarButtonItem3.Id = 13
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Half Year"
        Me.BarButtonItem4.Id = 14
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Year"
        Me.BarButtonItem5.Id = 15
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'DropDownGenerateSchedule
        '
        Me.DropDownGenerateSchedule.DropDownControl = Me.PopupMenu1
        Me.DropDownGenerateSchedule.Location = New System.Drawing.Point(574, 177)
        Me.DropDownGenerateSchedule.LookAndFeel.UseDefaultLookAndFeel = False
        Me.DropDownGenerateSchedule.LookAndFeel.UseWindowsXPTheme = True
        Me.DropDownGenerateSchedule.MenuManager = Me.BarManager1
        Me.DropDownGenerateSchedule.Name = "DropDownGenerateSchedule"
        Me.DropDownGenerateSchedule.Size = New System.Drawing.Size(145, 23)
        Me.DropDownGenerateSchedule.TabIndex = 20
        Me.DropDownGenerateSchedule.Text = "A&uto Generate Schedule"
        Me.DropDownGenerateSchedule.Visible = False
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem5)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'btnExit
        '
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(248, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 28)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'btnAdd
        '
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAdd.Location = New System.Drawing.Point(323, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 28)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Ad&d"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Controls.Add(Me.btnAdd)
        Me.PanelControl1.Controls.Add(Me.btnEdit)
        Me.PanelControl1.Controls.Add(Me.btnDelete)
        Me.PanelControl1.Location = New System.Drawing.Point(101, 339)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(550, 32)
        Me.PanelControl1.TabIndex = 16
        '
        'btnEdit
        '
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEdit.Location = New System.Drawing.Point(398, 2)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 28)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "Ed&it"
        '
        'btnDelete
        '
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDelete.Location = New System.Drawing.Point(473, 2)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 28)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.Text = "Dele&te"
        '
        'grdEC
        '
        Me.grdEC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEC.Location = New System.Drawing.Point(0, 60)
        Me.grdEC.MainView = Me.gvEC
        Me.grdEC.MenuManager = Me.BarManager1
        Me.grdEC.Name = "grdEC"
        Me.grdEC.Size = New System.Drawing.Size(755, 394)
        Me.grdEC.TabIndex = 19
        Me.grdEC.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEC})
        '
        'gvEC
        '
        Me.gvEC.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolScheduleTitle, Me.grdcolCompanyName, Me.grdcolStartDate, Me.grdcolEndDate, Me.grdcolDueDate, Me.grdcolOtherDetails})
        Me.gvEC.GridControl = Me.grdEC
        Me.gvEC.Name = "gvEC"
        Me.gvEC.OptionsBehavior.Editable = False
        Me.gvEC.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvEC.OptionsSelection.MultiSelect = True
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
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Auto Generate Schedule"
        Me.BarSubItem1.Id = 4
        Me.BarSubItem1.Name = "BarSubItem1"
        ToolTipItem7.Text = "Auto generates schedules for a year."
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.BarSubItem1.SuperTip = SuperToolTip7
        Me.BarSubItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'frmManageECSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 454)
        Me.Controls.Add(Me.grdEC)
        Me.Controls.Add(Me.topPanel)
        Me.Controls.Add(Me.DropDownGenerateSchedule)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmManageECSchedule"
        Me.ShowInTaskbar = False
        Me.Text = "Manage EC Sales Schedule"
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.topPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.topPanel.ResumeLayout(False)
        Me.topPanel.PerformLayout()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grdEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnShowAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents topPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lkpCompany As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnAddSchedule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnEditSchedule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnDeleteSchedule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdEC As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEC As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolOtherDetails As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DropDownGenerateSchedule As DevExpress.XtraEditors.DropDownButton
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barsubOneMonth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubTwoMonths As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubQuarter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSubHalfYear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barSubYear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAUtoGenerateSchedule As DevExpress.XtraEditors.SimpleButton

End Class
