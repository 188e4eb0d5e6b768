<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManagePartnerCompany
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManagePartnerCompany))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.btnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAddCompany = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEditCompany = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDeleteCompany = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnHiddenExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHiddenAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHiddenEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHiddenDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.grdCompany = New DevExpress.XtraGrid.GridControl()
        Me.gvCompany = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyPath = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyDataPath = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolIsCompanyActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdColPKID = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnAddCompany, Me.btnEditCompany, Me.btnDeleteCompany, Me.btnExit})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 4
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnExit, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnAddCompany, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnEditCompany, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDeleteCompany, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'btnExit
        '
        Me.btnExit.Caption = "E&xit"
        Me.btnExit.Id = 3
        Me.btnExit.ImageIndex = 0
        Me.btnExit.Name = "btnExit"
        ToolTipItem1.Text = "Exit form" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnExit.SuperTip = SuperToolTip1
        '
        'btnAddCompany
        '
        Me.btnAddCompany.Caption = "Add Partner &Company"
        Me.btnAddCompany.Id = 0
        Me.btnAddCompany.ImageIndex = 5
        Me.btnAddCompany.Name = "btnAddCompany"
        ToolTipItem2.Text = "Click here to add new partner company"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnAddCompany.SuperTip = SuperToolTip2
        '
        'btnEditCompany
        '
        Me.btnEditCompany.Caption = "Ed&it Company"
        Me.btnEditCompany.Id = 1
        Me.btnEditCompany.ImageIndex = 3
        Me.btnEditCompany.Name = "btnEditCompany"
        ToolTipItem3.Text = "Edit partner company"
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.btnEditCompany.SuperTip = SuperToolTip3
        Me.btnEditCompany.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnDeleteCompany
        '
        Me.btnDeleteCompany.Caption = "&Delete Company"
        Me.btnDeleteCompany.Id = 2
        Me.btnDeleteCompany.ImageIndex = 4
        Me.btnDeleteCompany.Name = "btnDeleteCompany"
        ToolTipItem4.Text = "Click here to delete partner company"
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.btnDeleteCompany.SuperTip = SuperToolTip4
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "OK.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "Purbleplace.ico")
        Me.ImageCollection1.Images.SetKeyName(3, "Arrow Back.ico")
        Me.ImageCollection1.Images.SetKeyName(4, "Delete.ico")
        Me.ImageCollection1.Images.SetKeyName(5, "Graph1.ICO")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnHiddenExit)
        Me.PanelControl1.Controls.Add(Me.btnHiddenAdd)
        Me.PanelControl1.Controls.Add(Me.btnHiddenEdit)
        Me.PanelControl1.Controls.Add(Me.btnHiddenDelete)
        Me.PanelControl1.Location = New System.Drawing.Point(60, 286)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(550, 32)
        Me.PanelControl1.TabIndex = 11
        '
        'btnHiddenExit
        '
        Me.btnHiddenExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnHiddenExit.Location = New System.Drawing.Point(248, 2)
        Me.btnHiddenExit.Name = "btnHiddenExit"
        Me.btnHiddenExit.Size = New System.Drawing.Size(75, 28)
        Me.btnHiddenExit.TabIndex = 3
        Me.btnHiddenExit.Text = "E&xit"
        '
        'btnHiddenAdd
        '
        Me.btnHiddenAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnHiddenAdd.Location = New System.Drawing.Point(323, 2)
        Me.btnHiddenAdd.Name = "btnHiddenAdd"
        Me.btnHiddenAdd.Size = New System.Drawing.Size(75, 28)
        Me.btnHiddenAdd.TabIndex = 2
        Me.btnHiddenAdd.Text = "Add &Company"
        '
        'btnHiddenEdit
        '
        Me.btnHiddenEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnHiddenEdit.Location = New System.Drawing.Point(398, 2)
        Me.btnHiddenEdit.Name = "btnHiddenEdit"
        Me.btnHiddenEdit.Size = New System.Drawing.Size(75, 28)
        Me.btnHiddenEdit.TabIndex = 1
        Me.btnHiddenEdit.Text = "Ed&it"
        Me.btnHiddenEdit.Visible = False
        '
        'btnHiddenDelete
        '
        Me.btnHiddenDelete.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnHiddenDelete.Location = New System.Drawing.Point(473, 2)
        Me.btnHiddenDelete.Name = "btnHiddenDelete"
        Me.btnHiddenDelete.Size = New System.Drawing.Size(75, 28)
        Me.btnHiddenDelete.TabIndex = 0
        Me.btnHiddenDelete.Text = "&Delete"
        '
        'grdCompany
        '
        Me.grdCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCompany.Location = New System.Drawing.Point(0, 26)
        Me.grdCompany.MainView = Me.gvCompany
        Me.grdCompany.MenuManager = Me.BarManager1
        Me.grdCompany.Name = "grdCompany"
        Me.grdCompany.Size = New System.Drawing.Size(826, 356)
        Me.grdCompany.TabIndex = 12
        Me.grdCompany.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCompany})
        '
        'gvCompany
        '
        Me.gvCompany.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolCompanyName, Me.grdcolCompanyPath, Me.grdcolCompanyDataPath, Me.grdcolIsCompanyActive, Me.grdColPKID})
        Me.gvCompany.GridControl = Me.grdCompany
        Me.gvCompany.Name = "gvCompany"
        Me.gvCompany.OptionsBehavior.Editable = False
        Me.gvCompany.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvCompany.OptionsView.ShowAutoFilterRow = True
        Me.gvCompany.OptionsView.ShowGroupPanel = False
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.Caption = "Company Name"
        Me.grdcolCompanyName.FieldName = "cPartnerCompanyName"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.OptionsColumn.AllowEdit = False
        Me.grdcolCompanyName.OptionsColumn.AllowMove = False
        Me.grdcolCompanyName.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 1
        '
        'grdcolCompanyPath
        '
        Me.grdcolCompanyPath.Caption = "Company Path"
        Me.grdcolCompanyPath.FieldName = "cPartnerCompanyPath"
        Me.grdcolCompanyPath.Name = "grdcolCompanyPath"
        Me.grdcolCompanyPath.OptionsColumn.AllowEdit = False
        Me.grdcolCompanyPath.OptionsColumn.AllowMove = False
        Me.grdcolCompanyPath.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdcolCompanyPath.Visible = True
        Me.grdcolCompanyPath.VisibleIndex = 0
        '
        'grdcolCompanyDataPath
        '
        Me.grdcolCompanyDataPath.Caption = "Company Data Path"
        Me.grdcolCompanyDataPath.FieldName = "cPartnerCompanyDataPath"
        Me.grdcolCompanyDataPath.Name = "grdcolCompanyDataPath"
        Me.grdcolCompanyDataPath.OptionsColumn.AllowEdit = False
        Me.grdcolCompanyDataPath.OptionsColumn.AllowMove = False
        Me.grdcolCompanyDataPath.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdcolCompanyDataPath.Visible = True
        Me.grdcolCompanyDataPath.VisibleIndex = 2
        '
        'grdcolIsCompanyActive
        '
        Me.grdcolIsCompanyActive.AppearanceHeader.Options.UseTextOptions = True
        Me.grdcolIsCompanyActive.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grdcolIsCompanyActive.Caption = "Is Company Active ?"
        Me.grdcolIsCompanyActive.FieldName = "bIsPartnerCompanyActive"
        Me.grdcolIsCompanyActive.Name = "grdcolIsCompanyActive"
        Me.grdcolIsCompanyActive.OptionsColumn.AllowEdit = False
        Me.grdcolIsCompanyActive.OptionsColumn.AllowMove = False
        Me.grdcolIsCompanyActive.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdcolIsCompanyActive.OptionsColumn.ShowInCustomizationForm = False
        '
        'grdColPKID
        '
        Me.grdColPKID.Caption = "PK_ID"
        Me.grdColPKID.FieldName = "PK_PartnerCompanyID"
        Me.grdColPKID.Name = "grdColPKID"
        Me.grdColPKID.OptionsColumn.ShowInCustomizationForm = False
        '
        'frmManagePartnerCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 382)
        Me.Controls.Add(Me.grdCompany)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmManagePartnerCompany"
        Me.ShowInTaskbar = False
        Me.Text = "Manage Pastel Partner Company"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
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
    Friend WithEvents btnAddCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEditCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDeleteCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnHiddenExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHiddenAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHiddenEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHiddenDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdCompany As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCompany As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyPath As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyDataPath As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsCompanyActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdColPKID As DevExpress.XtraGrid.Columns.GridColumn
End Class
