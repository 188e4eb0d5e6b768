<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageLinkCompany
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
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageLinkCompany))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnAddLink = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnEditLink = New DevExpress.XtraBars.BarButtonItem()
        Me.barnbtnDeleteLink = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.grdLink = New DevExpress.XtraGrid.GridControl()
        Me.gvLink = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColPK_CompanyLinkingID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColFK_CompanyID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColFK_SageCompany = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColcCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColcPartnerCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grdLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLink, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnExit, Me.barbtnAddLink, Me.barbtnEditLink, Me.barnbtnDeleteLink, Me.BarButtonItem5})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 5
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnAddLink, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnEditLink, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barnbtnDeleteLink, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        SuperToolTip2.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem2.Text = "Exit form"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barbtnExit.SuperTip = SuperToolTip2
        '
        'barbtnAddLink
        '
        Me.barbtnAddLink.Caption = "Ad&d Link"
        Me.barbtnAddLink.Id = 1
        Me.barbtnAddLink.ImageIndex = 2
        Me.barbtnAddLink.Name = "barbtnAddLink"
        SuperToolTip1.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem1.Text = "Click here to add link"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnAddLink.SuperTip = SuperToolTip1
        '
        'barbtnEditLink
        '
        Me.barbtnEditLink.Caption = "Ed&it Link"
        Me.barbtnEditLink.Id = 2
        Me.barbtnEditLink.ImageIndex = 1
        Me.barbtnEditLink.Name = "barbtnEditLink"
        ToolTipItem6.Text = "Edit Link"
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.barbtnEditLink.SuperTip = SuperToolTip6
        Me.barbtnEditLink.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barnbtnDeleteLink
        '
        Me.barnbtnDeleteLink.Caption = "Dele&te Link"
        Me.barnbtnDeleteLink.Id = 3
        Me.barnbtnDeleteLink.ImageIndex = 3
        Me.barnbtnDeleteLink.Name = "barnbtnDeleteLink"
        ToolTipItem3.Text = "Delete Link"
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barnbtnDeleteLink.SuperTip = SuperToolTip3
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "50.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "add.ico")
        Me.ImageCollection1.Images.SetKeyName(3, "Delete.ico")
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "BarButtonItem5"
        Me.BarButtonItem5.Id = 4
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Controls.Add(Me.btnAdd)
        Me.PanelControl1.Controls.Add(Me.btnEdit)
        Me.PanelControl1.Controls.Add(Me.btnDelete)
        Me.PanelControl1.Location = New System.Drawing.Point(12, 346)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(599, 32)
        Me.PanelControl1.TabIndex = 5
        '
        'btnExit
        '
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExit.Location = New System.Drawing.Point(297, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 28)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        '
        'btnAdd
        '
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAdd.Location = New System.Drawing.Point(372, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 28)
        Me.btnAdd.TabIndex = 2
        Me.btnAdd.Text = "Ad&d"
        '
        'btnEdit
        '
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEdit.Location = New System.Drawing.Point(447, 2)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 28)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "Ed&it"
        '
        'btnDelete
        '
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDelete.Location = New System.Drawing.Point(522, 2)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 28)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.Text = "Dele&te"
        '
        'grdLink
        '
        Me.grdLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLink.Location = New System.Drawing.Point(0, 26)
        Me.grdLink.MainView = Me.gvLink
        Me.grdLink.MenuManager = Me.BarManager1
        Me.grdLink.Name = "grdLink"
        Me.grdLink.Size = New System.Drawing.Size(704, 376)
        Me.grdLink.TabIndex = 12
        Me.grdLink.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvLink})
        '
        'gvLink
        '
        Me.gvLink.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColPK_CompanyLinkingID, Me.ColFK_CompanyID, Me.ColFK_SageCompany, Me.ColcCompanyName, Me.ColcPartnerCompanyName, Me.GridColumn1})
        Me.gvLink.GridControl = Me.grdLink
        Me.gvLink.Name = "gvLink"
        Me.gvLink.OptionsBehavior.Editable = False
        Me.gvLink.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvLink.OptionsView.ShowAutoFilterRow = True
        Me.gvLink.OptionsView.ShowGroupPanel = False
        '
        'ColPK_CompanyLinkingID
        '
        Me.ColPK_CompanyLinkingID.Caption = "PK_CompanyLinkingID"
        Me.ColPK_CompanyLinkingID.FieldName = "PK_CompanyLinkingID"
        Me.ColPK_CompanyLinkingID.Name = "ColPK_CompanyLinkingID"
        Me.ColPK_CompanyLinkingID.OptionsColumn.ShowInCustomizationForm = False
        '
        'ColFK_CompanyID
        '
        Me.ColFK_CompanyID.Caption = "FK_CompanyID"
        Me.ColFK_CompanyID.FieldName = "FK_CompanyID"
        Me.ColFK_CompanyID.Name = "ColFK_CompanyID"
        Me.ColFK_CompanyID.OptionsColumn.ShowInCustomizationForm = False
        '
        'ColFK_SageCompany
        '
        Me.ColFK_SageCompany.Caption = "FK_SageCompany"
        Me.ColFK_SageCompany.FieldName = "FK_SageCompany"
        Me.ColFK_SageCompany.Name = "ColFK_SageCompany"
        Me.ColFK_SageCompany.OptionsColumn.ShowInCustomizationForm = False
        '
        'ColcCompanyName
        '
        Me.ColcCompanyName.Caption = "VAT Company Name"
        Me.ColcCompanyName.FieldName = "cCompanyName"
        Me.ColcCompanyName.Name = "ColcCompanyName"
        Me.ColcCompanyName.OptionsColumn.AllowMove = False
        Me.ColcCompanyName.Visible = True
        Me.ColcCompanyName.VisibleIndex = 0
        '
        'ColcPartnerCompanyName
        '
        Me.ColcPartnerCompanyName.Caption = "Pastel Company Name"
        Me.ColcPartnerCompanyName.FieldName = "SageCompanyName"
        Me.ColcPartnerCompanyName.Name = "ColcPartnerCompanyName"
        Me.ColcPartnerCompanyName.OptionsColumn.AllowMove = False
        Me.ColcPartnerCompanyName.Visible = True
        Me.ColcPartnerCompanyName.VisibleIndex = 1
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Is Partner Company"
        Me.GridColumn1.FieldName = "bIsPartnerCompany"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        '
        'frmManageLinkCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 402)
        Me.Controls.Add(Me.grdLink)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmManageLinkCompany"
        Me.ShowInTaskbar = False
        Me.Text = "frmManageLinkCompany"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grdLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnAddLink As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnEditLink As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barnbtnDeleteLink As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents grdLink As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLink As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ColPK_CompanyLinkingID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColFK_CompanyID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColFK_SageCompany As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColcCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColcPartnerCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
End Class
