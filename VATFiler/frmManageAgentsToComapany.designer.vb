<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageAgentsToComapany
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageAgentsToComapany))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnAddAgent = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnEditAgent = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnDeleteAgent = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.grdAgentCompany = New DevExpress.XtraGrid.GridControl()
        Me.gvAgentCompany = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolAgentID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolAgentCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grdAgentCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAgentCompany, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnExit, Me.barbtnAddAgent, Me.barbtnEditAgent, Me.barbtnDeleteAgent})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 4
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnAddAgent, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnEditAgent, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnDeleteAgent, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        ToolTipItem1.Text = "Close screen (Alt + X)"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnExit.SuperTip = SuperToolTip1
        '
        'barbtnAddAgent
        '
        Me.barbtnAddAgent.Caption = "Ad&d"
        Me.barbtnAddAgent.Id = 1
        Me.barbtnAddAgent.ImageIndex = 2
        Me.barbtnAddAgent.Name = "barbtnAddAgent"
        ToolTipItem2.Text = "Click here to assign company to User (Alt + D)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barbtnAddAgent.SuperTip = SuperToolTip2
        '
        'barbtnEditAgent
        '
        Me.barbtnEditAgent.Caption = "Ed&it"
        Me.barbtnEditAgent.Id = 2
        Me.barbtnEditAgent.ImageIndex = 1
        Me.barbtnEditAgent.Name = "barbtnEditAgent"
        ToolTipItem3.Text = "Click here to edit record (Alt + I)."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbtnEditAgent.SuperTip = SuperToolTip3
        '
        'barbtnDeleteAgent
        '
        Me.barbtnDeleteAgent.Caption = "Dele&te"
        Me.barbtnDeleteAgent.Id = 3
        Me.barbtnDeleteAgent.ImageIndex = 3
        Me.barbtnDeleteAgent.Name = "barbtnDeleteAgent"
        ToolTipItem4.Text = "Click here to delete record (Alt + T)."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.barbtnDeleteAgent.SuperTip = SuperToolTip4
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "50.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "add.ico")
        Me.ImageCollection1.Images.SetKeyName(3, "Delete.ico")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Controls.Add(Me.btnAdd)
        Me.PanelControl1.Controls.Add(Me.btnEdit)
        Me.PanelControl1.Controls.Add(Me.btnDelete)
        Me.PanelControl1.Location = New System.Drawing.Point(60, 371)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(550, 32)
        Me.PanelControl1.TabIndex = 6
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
        'grdAgentCompany
        '
        Me.grdAgentCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAgentCompany.Location = New System.Drawing.Point(0, 26)
        Me.grdAgentCompany.MainView = Me.gvAgentCompany
        Me.grdAgentCompany.MenuManager = Me.BarManager1
        Me.grdAgentCompany.Name = "grdAgentCompany"
        Me.grdAgentCompany.Size = New System.Drawing.Size(697, 389)
        Me.grdAgentCompany.TabIndex = 9
        Me.grdAgentCompany.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAgentCompany})
        '
        'gvAgentCompany
        '
        Me.gvAgentCompany.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolAgentID, Me.grdcolAgentCompanyName, Me.grdcolCompanyName})
        Me.gvAgentCompany.GridControl = Me.grdAgentCompany
        Me.gvAgentCompany.Name = "gvAgentCompany"
        Me.gvAgentCompany.OptionsBehavior.Editable = False
        Me.gvAgentCompany.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvAgentCompany.OptionsView.AllowCellMerge = True
        Me.gvAgentCompany.OptionsView.ShowAutoFilterRow = True
        Me.gvAgentCompany.OptionsView.ShowGroupPanel = False
        '
        'grdcolAgentID
        '
        Me.grdcolAgentID.Caption = "User ID"
        Me.grdcolAgentID.FieldName = "cAgentID"
        Me.grdcolAgentID.Name = "grdcolAgentID"
        Me.grdcolAgentID.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdcolAgentID.Visible = True
        Me.grdcolAgentID.VisibleIndex = 0
        '
        'grdcolAgentCompanyName
        '
        Me.grdcolAgentCompanyName.Caption = "User Name"
        Me.grdcolAgentCompanyName.FieldName = "cAgentCompanyName"
        Me.grdcolAgentCompanyName.Name = "grdcolAgentCompanyName"
        Me.grdcolAgentCompanyName.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdcolAgentCompanyName.Visible = True
        Me.grdcolAgentCompanyName.VisibleIndex = 1
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.Caption = "Company Name"
        Me.grdcolCompanyName.FieldName = "cCompanyName"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 2
        '
        'frmManageAgentsToComapany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 415)
        Me.Controls.Add(Me.grdAgentCompany)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmManageAgentsToComapany"
        Me.ShowInTaskbar = False
        Me.Text = "frmManageAgentsToComapany"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grdAgentCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAgentCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnAddAgent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnEditAgent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnDeleteAgent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection

    Friend WithEvents grdAgentCompany As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvAgentCompany As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdcolAgentID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolAgentCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
End Class
