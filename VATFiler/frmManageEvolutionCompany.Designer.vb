<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageEvolutionCompany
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
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageEvolutionCompany))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barBtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnAddEvolutionCompany = New DevExpress.XtraBars.BarButtonItem()
        Me.BarbtnDeleteCompany = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grdCompany = New DevExpress.XtraGrid.GridControl()
        Me.gvCompany = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyServerName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolDatabaseName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcHidden = New DevExpress.XtraEditors.GroupControl()
        Me.btnDeleteCOmpany = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAddEvolutionCompany = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcHidden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHidden.SuspendLayout()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barBtnExit, Me.barbtnAddEvolutionCompany, Me.BarbtnDeleteCompany})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 4
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barBtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnAddEvolutionCompany, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnDeleteCompany, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barBtnExit
        '
        Me.barBtnExit.Caption = "E&xit"
        Me.barBtnExit.Id = 0
        Me.barBtnExit.ImageIndex = 0
        Me.barBtnExit.Name = "barBtnExit"
        ToolTipItem10.Text = "Close Screen (Alt + X)."
        SuperToolTip1.Items.Add(ToolTipItem10)
        Me.barBtnExit.SuperTip = SuperToolTip1
        '
        'barbtnAddEvolutionCompany
        '
        Me.barbtnAddEvolutionCompany.Caption = "Add Evolution &Company"
        Me.barbtnAddEvolutionCompany.Id = 1
        Me.barbtnAddEvolutionCompany.ImageIndex = 5
        Me.barbtnAddEvolutionCompany.Name = "barbtnAddEvolutionCompany"
        ToolTipItem11.Text = "Click here to add new Evolution company (Alt + C)."
        SuperToolTip2.Items.Add(ToolTipItem11)
        Me.barbtnAddEvolutionCompany.SuperTip = SuperToolTip2
        '
        'BarbtnDeleteCompany
        '
        Me.BarbtnDeleteCompany.Caption = "&Delete Company"
        Me.BarbtnDeleteCompany.Id = 3
        Me.BarbtnDeleteCompany.ImageIndex = 4
        Me.BarbtnDeleteCompany.Name = "BarbtnDeleteCompany"
        ToolTipItem12.Text = "Click here to delete Evolution company (Alt + D)."
        SuperToolTip3.Items.Add(ToolTipItem12)
        Me.BarbtnDeleteCompany.SuperTip = SuperToolTip3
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
        'grdCompany
        '
        Me.grdCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCompany.Location = New System.Drawing.Point(0, 26)
        Me.grdCompany.MainView = Me.gvCompany
        Me.grdCompany.MenuManager = Me.BarManager1
        Me.grdCompany.Name = "grdCompany"
        Me.grdCompany.Size = New System.Drawing.Size(826, 356)
        Me.grdCompany.TabIndex = 13
        Me.grdCompany.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCompany})
        '
        'gvCompany
        '
        Me.gvCompany.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolCompanyName, Me.grdcolCompanyServerName, Me.grdcolDatabaseName})
        Me.gvCompany.GridControl = Me.grdCompany
        Me.gvCompany.Name = "gvCompany"
        Me.gvCompany.OptionsBehavior.Editable = False
        Me.gvCompany.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvCompany.OptionsView.ShowAutoFilterRow = True
        Me.gvCompany.OptionsView.ShowGroupPanel = False
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.AppearanceHeader.Options.UseTextOptions = True
        Me.grdcolCompanyName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.grdcolCompanyName.Caption = "Company Name"
        Me.grdcolCompanyName.FieldName = "cCompanyName"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.OptionsColumn.AllowEdit = False
        Me.grdcolCompanyName.OptionsColumn.AllowMove = False
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 1
        '
        'grdcolCompanyServerName
        '
        Me.grdcolCompanyServerName.AppearanceHeader.Options.UseTextOptions = True
        Me.grdcolCompanyServerName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.grdcolCompanyServerName.Caption = "Company Server Name"
        Me.grdcolCompanyServerName.FieldName = "cCompanyServerName"
        Me.grdcolCompanyServerName.Name = "grdcolCompanyServerName"
        Me.grdcolCompanyServerName.OptionsColumn.AllowEdit = False
        Me.grdcolCompanyServerName.OptionsColumn.AllowMove = False
        Me.grdcolCompanyServerName.Visible = True
        Me.grdcolCompanyServerName.VisibleIndex = 0
        '
        'grdcolDatabaseName
        '
        Me.grdcolDatabaseName.AppearanceHeader.Options.UseTextOptions = True
        Me.grdcolDatabaseName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.grdcolDatabaseName.Caption = "Database Name"
        Me.grdcolDatabaseName.FieldName = "cDatabaseName"
        Me.grdcolDatabaseName.Name = "grdcolDatabaseName"
        Me.grdcolDatabaseName.OptionsColumn.AllowEdit = False
        Me.grdcolDatabaseName.OptionsColumn.AllowMove = False
        Me.grdcolDatabaseName.Visible = True
        Me.grdcolDatabaseName.VisibleIndex = 2
        '
        'gcHidden
        '
        Me.gcHidden.Controls.Add(Me.btnDeleteCOmpany)
        Me.gcHidden.Controls.Add(Me.btnAddEvolutionCompany)
        Me.gcHidden.Controls.Add(Me.btnExit)
        Me.gcHidden.Location = New System.Drawing.Point(139, 171)
        Me.gcHidden.Name = "gcHidden"
        Me.gcHidden.ShowCaption = False
        Me.gcHidden.Size = New System.Drawing.Size(291, 52)
        Me.gcHidden.TabIndex = 14
        Me.gcHidden.Text = "GroupControl1"
        '
        'btnDeleteCOmpany
        '
        Me.btnDeleteCOmpany.Location = New System.Drawing.Point(181, 15)
        Me.btnDeleteCOmpany.Name = "btnDeleteCOmpany"
        Me.btnDeleteCOmpany.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteCOmpany.TabIndex = 2
        Me.btnDeleteCOmpany.Text = "&Delete"
        '
        'btnAddEvolutionCompany
        '
        Me.btnAddEvolutionCompany.Location = New System.Drawing.Point(86, 15)
        Me.btnAddEvolutionCompany.Name = "btnAddEvolutionCompany"
        Me.btnAddEvolutionCompany.Size = New System.Drawing.Size(75, 23)
        Me.btnAddEvolutionCompany.TabIndex = 1
        Me.btnAddEvolutionCompany.Text = "&Company"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(5, 15)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "E&xit"
        '
        'frmManageEvolutionCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 382)
        Me.Controls.Add(Me.grdCompany)
        Me.Controls.Add(Me.gcHidden)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmManageEvolutionCompany"
        Me.ShowInTaskbar = False
        Me.Text = "Manage Pastel Evolution Company"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCompany, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents barBtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnAddEvolutionCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarbtnDeleteCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdCompany As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCompany As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyServerName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolDatabaseName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcHidden As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddEvolutionCompany As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDeleteCOmpany As DevExpress.XtraEditors.SimpleButton
End Class
