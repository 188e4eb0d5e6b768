<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubmitECSalesListWithHMRCGateway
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSubmitECSalesListWithHMRCGateway))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.grdcolDueDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolSelectRow = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnView = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnProcess = New DevExpress.XtraBars.BarButtonItem()
        Me.barBtnCheckStatus = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnActionHistory = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barBtExit = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lkpCompany = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnShowAll = New DevExpress.XtraEditors.SimpleButton()
        Me.topPanel = New DevExpress.XtraEditors.PanelControl()
        Me.ChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.rbtnOpenFile = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.gvEC = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolScheduleTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolStartDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolEndDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolOtherDetails = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolIsLinkToSageCompany = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolSubmitXML = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdEC = New DevExpress.XtraGrid.GridControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.btnCheck = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHistory = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnProcess = New DevExpress.XtraEditors.SimpleButton()
        Me.btnView = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.topPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.topPanel.SuspendLayout()
        CType(Me.ChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbtnOpenFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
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
        Me.grdcolDueDate.VisibleIndex = 4
        '
        'grdcolSelectRow
        '
        Me.grdcolSelectRow.Caption = "Select "
        Me.grdcolSelectRow.FieldName = "bSelectRow"
        Me.grdcolSelectRow.Name = "grdcolSelectRow"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Contact.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "Task Report Hot1.png")
        Me.ImageCollection1.Images.SetKeyName(3, "General Ledger.PNG")
        Me.ImageCollection1.Images.SetKeyName(4, "Magnifying Glass.ico")
        Me.ImageCollection1.Images.SetKeyName(5, "Apply.ico")
        '
        'barbtnExit
        '
        Me.barbtnExit.Caption = "E&xit"
        Me.barbtnExit.Id = 0
        Me.barbtnExit.ImageIndex = 1
        Me.barbtnExit.Name = "barbtnExit"
        ToolTipItem2.Text = "Click here to exit"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barbtnExit.SuperTip = SuperToolTip2
        '
        'barbtnView
        '
        Me.barbtnView.Caption = "Vie&w EC Sales Details"
        Me.barbtnView.Id = 1
        Me.barbtnView.ImageIndex = 4
        Me.barbtnView.Name = "barbtnView"
        ToolTipItem1.Text = "Click here to view record" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnView.SuperTip = SuperToolTip1
        '
        'barbtnProcess
        '
        Me.barbtnProcess.Caption = "&Process EC Sales Details"
        Me.barbtnProcess.Id = 2
        Me.barbtnProcess.ImageIndex = 5
        Me.barbtnProcess.Name = "barbtnProcess"
        ToolTipItem3.Text = "Process"
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbtnProcess.SuperTip = SuperToolTip3
        '
        'barBtnCheckStatus
        '
        Me.barBtnCheckStatus.Caption = "Chec&k Status"
        Me.barBtnCheckStatus.Id = 4
        Me.barBtnCheckStatus.ImageIndex = 2
        Me.barBtnCheckStatus.Name = "barBtnCheckStatus"
        '
        'barbtnActionHistory
        '
        Me.barbtnActionHistory.Caption = "Action &History"
        Me.barbtnActionHistory.Id = 5
        Me.barbtnActionHistory.ImageIndex = 3
        Me.barbtnActionHistory.Name = "barbtnActionHistory"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnView, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnProcess, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barBtnCheckStatus, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnActionHistory, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnExit, Me.barbtnView, Me.barbtnProcess, Me.barBtnCheckStatus, Me.barbtnActionHistory, Me.barBtExit, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItem5})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 11
        '
        'barBtExit
        '
        Me.barBtExit.Caption = "Exit"
        Me.barBtExit.Id = 6
        Me.barBtExit.Name = "barBtExit"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "View"
        Me.BarButtonItem2.Id = 7
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Process"
        Me.BarButtonItem3.Id = 8
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Check Status"
        Me.BarButtonItem4.Id = 9
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Actio History"
        Me.BarButtonItem5.Id = 10
        Me.BarButtonItem5.Name = "BarButtonItem5"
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
        Me.lkpCompany.TabIndex = 3
        '
        'btnShowAll
        '
        Me.btnShowAll.Location = New System.Drawing.Point(459, 5)
        Me.btnShowAll.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnShowAll.LookAndFeel.UseWindowsXPTheme = True
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(96, 23)
        ToolTipItem5.Text = "Clears company filter and displays all records (Alt + S)."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.btnShowAll.SuperTip = SuperToolTip5
        Me.btnShowAll.TabIndex = 4
        Me.btnShowAll.Text = "&Show All Records"
        '
        'topPanel
        '
        Me.topPanel.Controls.Add(Me.btnShowAll)
        Me.topPanel.Controls.Add(Me.lkpCompany)
        Me.topPanel.Controls.Add(Me.LabelControl1)
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.topPanel.Location = New System.Drawing.Point(0, 26)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.Size = New System.Drawing.Size(846, 36)
        Me.topPanel.TabIndex = 27
        '
        'ChkSelect
        '
        Me.ChkSelect.AutoHeight = False
        Me.ChkSelect.Name = "ChkSelect"
        '
        'rbtnOpenFile
        '
        Me.rbtnOpenFile.AutoHeight = False
        Me.rbtnOpenFile.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.rbtnOpenFile.Name = "rbtnOpenFile"
        '
        'gvEC
        '
        Me.gvEC.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolScheduleTitle, Me.grdcolCompanyName, Me.grdcolStartDate, Me.grdcolEndDate, Me.grdcolDueDate, Me.grdcolStatus, Me.grdcolOtherDetails, Me.grdcolIsLinkToSageCompany, Me.grdcolSubmitXML})
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.Red
        StyleFormatCondition1.Appearance.BackColor2 = System.Drawing.Color.White
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.grdcolDueDate
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Less
        Me.gvEC.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.gvEC.GridControl = Me.grdEC
        Me.gvEC.Name = "gvEC"
        Me.gvEC.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvEC.OptionsView.ShowGroupPanel = False
        '
        'grdcolScheduleTitle
        '
        Me.grdcolScheduleTitle.Caption = "Schedule Title"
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
        Me.grdcolCompanyName.FieldName = "cCompanyName1"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.OptionsColumn.AllowEdit = False
        Me.grdcolCompanyName.OptionsColumn.AllowFocus = False
        Me.grdcolCompanyName.OptionsColumn.ReadOnly = True
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 1
        '
        'grdcolStartDate
        '
        Me.grdcolStartDate.Caption = "Start Date"
        Me.grdcolStartDate.FieldName = "dStartDate"
        Me.grdcolStartDate.Name = "grdcolStartDate"
        Me.grdcolStartDate.OptionsColumn.AllowEdit = False
        Me.grdcolStartDate.OptionsColumn.AllowFocus = False
        Me.grdcolStartDate.OptionsColumn.ReadOnly = True
        Me.grdcolStartDate.Visible = True
        Me.grdcolStartDate.VisibleIndex = 2
        '
        'grdcolEndDate
        '
        Me.grdcolEndDate.Caption = "End Date"
        Me.grdcolEndDate.FieldName = "dEndDate"
        Me.grdcolEndDate.Name = "grdcolEndDate"
        Me.grdcolEndDate.OptionsColumn.AllowEdit = False
        Me.grdcolEndDate.OptionsColumn.AllowFocus = False
        Me.grdcolEndDate.OptionsColumn.ReadOnly = True
        Me.grdcolEndDate.Visible = True
        Me.grdcolEndDate.VisibleIndex = 3
        '
        'grdcolStatus
        '
        Me.grdcolStatus.Caption = "Status"
        Me.grdcolStatus.FieldName = "cStatus"
        Me.grdcolStatus.Name = "grdcolStatus"
        Me.grdcolStatus.OptionsColumn.AllowEdit = False
        Me.grdcolStatus.OptionsColumn.AllowFocus = False
        Me.grdcolStatus.OptionsColumn.ReadOnly = True
        Me.grdcolStatus.Visible = True
        Me.grdcolStatus.VisibleIndex = 5
        '
        'grdcolOtherDetails
        '
        Me.grdcolOtherDetails.Caption = "Details"
        Me.grdcolOtherDetails.FieldName = "cOtherDetails"
        Me.grdcolOtherDetails.Name = "grdcolOtherDetails"
        Me.grdcolOtherDetails.OptionsColumn.AllowEdit = False
        Me.grdcolOtherDetails.OptionsColumn.AllowFocus = False
        Me.grdcolOtherDetails.OptionsColumn.ReadOnly = True
        Me.grdcolOtherDetails.Visible = True
        Me.grdcolOtherDetails.VisibleIndex = 6
        '
        'grdcolIsLinkToSageCompany
        '
        Me.grdcolIsLinkToSageCompany.Caption = "Linking to Pastel Company"
        Me.grdcolIsLinkToSageCompany.FieldName = "IsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Name = "grdcolIsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.OptionsColumn.AllowEdit = False
        Me.grdcolIsLinkToSageCompany.OptionsColumn.AllowFocus = False
        Me.grdcolIsLinkToSageCompany.OptionsColumn.ReadOnly = True
        '
        'grdcolSubmitXML
        '
        Me.grdcolSubmitXML.Caption = "Xml file"
        Me.grdcolSubmitXML.ColumnEdit = Me.rbtnOpenFile
        Me.grdcolSubmitXML.FieldName = "XMLColumn"
        Me.grdcolSubmitXML.Name = "grdcolSubmitXML"
        Me.grdcolSubmitXML.OptionsColumn.ReadOnly = True
        Me.grdcolSubmitXML.Visible = True
        Me.grdcolSubmitXML.VisibleIndex = 7
        '
        'grdEC
        '
        Me.grdEC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEC.Location = New System.Drawing.Point(0, 62)
        Me.grdEC.MainView = Me.gvEC
        Me.grdEC.MenuManager = Me.BarManager1
        Me.grdEC.Name = "grdEC"
        Me.grdEC.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ChkSelect, Me.rbtnOpenFile})
        Me.grdEC.Size = New System.Drawing.Size(846, 323)
        Me.grdEC.TabIndex = 29
        Me.grdEC.TabStop = False
        Me.grdEC.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEC})
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.btnCheck)
        Me.PanelControl2.Controls.Add(Me.btnHistory)
        Me.PanelControl2.Controls.Add(Me.btnExit)
        Me.PanelControl2.Controls.Add(Me.btnProcess)
        Me.PanelControl2.Controls.Add(Me.btnView)
        Me.PanelControl2.Location = New System.Drawing.Point(49, 220)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(550, 32)
        Me.PanelControl2.TabIndex = 32
        '
        'btnCheck
        '
        Me.btnCheck.Location = New System.Drawing.Point(107, 2)
        Me.btnCheck.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCheck.LookAndFeel.UseWindowsXPTheme = True
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(96, 30)
        ToolTipItem4.Text = "Clears company filter and displays all records (Alt + S)."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.btnCheck.SuperTip = SuperToolTip4
        Me.btnCheck.TabIndex = 33
        Me.btnCheck.Text = "Chec&k"
        '
        'btnHistory
        '
        Me.btnHistory.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnHistory.Location = New System.Drawing.Point(220, 2)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(103, 28)
        Me.btnHistory.TabIndex = 4
        Me.btnHistory.Text = "Action &History"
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
        'btnProcess
        '
        Me.btnProcess.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnProcess.Location = New System.Drawing.Point(398, 2)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(75, 28)
        Me.btnProcess.TabIndex = 1
        Me.btnProcess.Text = "&Process"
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
        'frmSubmitFileECSalesListWithHMRCGateway
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(846, 385)
        Me.Controls.Add(Me.grdEC)
        Me.Controls.Add(Me.topPanel)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSubmitFileECSalesListWithHMRCGateway"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lkpCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.topPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.topPanel.ResumeLayout(False)
        Me.topPanel.PerformLayout()
        CType(Me.ChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbtnOpenFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdcolSelectRow As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnProcess As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barBtnCheckStatus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnActionHistory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents topPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnShowAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lkpCompany As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grdEC As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvEC As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolScheduleTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolEndDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDueDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolOtherDetails As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsLinkToSageCompany As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolSubmitXML As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rbtnOpenFile As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents barBtExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnCheck As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHistory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnProcess As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnView As DevExpress.XtraEditors.SimpleButton

End Class
