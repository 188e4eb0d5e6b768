<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageCompany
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageCompany))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnAddCompany = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnEditCompany = New DevExpress.XtraBars.BarButtonItem()
        Me.BarBtnDeleteCompany = New DevExpress.XtraBars.BarButtonItem()
        Me.BarbtnAuditLog = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grdCompany = New DevExpress.XtraGrid.GridControl()
        Me.gvCompany = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdcolCompanyName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolContactName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolContactTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolContactForename = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolcContactSurname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolWorkEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolPersonalEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolIsLinkToSageCompany = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolLandLineType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolLandLineNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolLandLineExtension = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolMobileType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolMobileNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolFaxType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolFaxNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolFaxExtension = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdcolHRMCUserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnHiddenAuditLog = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHiddenExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHiddenAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHiddenEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHiddenDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.grdcolVATRegNo = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCompany, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnAddCompany, Me.barbtnEditCompany, Me.BarBtnDeleteCompany, Me.barbtnExit, Me.BarbtnAuditLog})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 7
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnAddCompany, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnEditCompany, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarBtnDeleteCompany, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarbtnAuditLog, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        Me.barbtnExit.Id = 5
        Me.barbtnExit.ImageIndex = 0
        Me.barbtnExit.Name = "barbtnExit"
        ToolTipItem1.Text = "Click here to close (Alt +X)."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnExit.SuperTip = SuperToolTip1
        '
        'barbtnAddCompany
        '
        Me.barbtnAddCompany.Caption = "Add &Company"
        Me.barbtnAddCompany.Id = 1
        Me.barbtnAddCompany.ImageIndex = 2
        Me.barbtnAddCompany.Name = "barbtnAddCompany"
        ToolTipItem2.Text = "Click here to add new company (Alt +C)."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barbtnAddCompany.SuperTip = SuperToolTip2
        '
        'barbtnEditCompany
        '
        Me.barbtnEditCompany.Caption = "Ed&it Company"
        Me.barbtnEditCompany.Id = 2
        Me.barbtnEditCompany.ImageIndex = 1
        Me.barbtnEditCompany.Name = "barbtnEditCompany"
        ToolTipItem3.Text = "Click here to edit company (Alt + I)."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbtnEditCompany.SuperTip = SuperToolTip3
        '
        'BarBtnDeleteCompany
        '
        Me.BarBtnDeleteCompany.Caption = "&Delete Company"
        Me.BarBtnDeleteCompany.Id = 4
        Me.BarBtnDeleteCompany.ImageIndex = 3
        Me.BarBtnDeleteCompany.Name = "BarBtnDeleteCompany"
        ToolTipItem4.Text = "Click here to delete company (Alt +D)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.BarBtnDeleteCompany.SuperTip = SuperToolTip4
        '
        'BarbtnAuditLog
        '
        Me.BarbtnAuditLog.Caption = "Co&mpany Audit Log"
        Me.BarbtnAuditLog.Id = 6
        Me.BarbtnAuditLog.ImageIndex = 4
        Me.BarbtnAuditLog.Name = "BarbtnAuditLog"
        ToolTipItem5.Text = "Click to Display Audit Log for Company (Alt + M)."
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.BarbtnAuditLog.SuperTip = SuperToolTip5
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "exit.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "50.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "add.ico")
        Me.ImageCollection1.Images.SetKeyName(3, "Delete.ico")
        Me.ImageCollection1.Images.SetKeyName(4, "150.ico")
        '
        'grdCompany
        '
        Me.grdCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCompany.Location = New System.Drawing.Point(0, 27)
        Me.grdCompany.MainView = Me.gvCompany
        Me.grdCompany.MenuManager = Me.BarManager1
        Me.grdCompany.Name = "grdCompany"
        Me.grdCompany.Size = New System.Drawing.Size(845, 375)
        Me.grdCompany.TabIndex = 11
        Me.grdCompany.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCompany})
        '
        'gvCompany
        '
        Me.gvCompany.ColumnPanelRowHeight = 40
        Me.gvCompany.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grdcolCompanyName, Me.grdcolContactName, Me.grdcolVATRegNo, Me.grdcolContactTitle, Me.grdcolContactForename, Me.grdcolcContactSurname, Me.grdcolWorkEmail, Me.grdcolPersonalEmail, Me.grdcolIsLinkToSageCompany, Me.grdcolLandLineType, Me.grdcolLandLineNumber, Me.grdcolLandLineExtension, Me.grdcolMobileType, Me.grdcolMobileNumber, Me.grdcolFaxType, Me.grdcolFaxNumber, Me.grdcolFaxExtension, Me.grdcolHRMCUserName})
        Me.gvCompany.GridControl = Me.grdCompany
        Me.gvCompany.Name = "gvCompany"
        Me.gvCompany.OptionsBehavior.Editable = False
        Me.gvCompany.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvCompany.OptionsView.ShowAutoFilterRow = True
        Me.gvCompany.OptionsView.ShowGroupPanel = False
        '
        'grdcolCompanyName
        '
        Me.grdcolCompanyName.Caption = "Company" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name"
        Me.grdcolCompanyName.FieldName = "cCompanyName"
        Me.grdcolCompanyName.Name = "grdcolCompanyName"
        Me.grdcolCompanyName.Visible = True
        Me.grdcolCompanyName.VisibleIndex = 0
        '
        'grdcolContactName
        '
        Me.grdcolContactName.Caption = "Contact" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name"
        Me.grdcolContactName.FieldName = "cContactName"
        Me.grdcolContactName.Name = "grdcolContactName"
        Me.grdcolContactName.Visible = True
        Me.grdcolContactName.VisibleIndex = 1
        '
        'grdcolContactTitle
        '
        Me.grdcolContactTitle.Caption = "Title"
        Me.grdcolContactTitle.FieldName = "cContactTitle"
        Me.grdcolContactTitle.Name = "grdcolContactTitle"
        Me.grdcolContactTitle.Visible = True
        Me.grdcolContactTitle.VisibleIndex = 3
        '
        'grdcolContactForename
        '
        Me.grdcolContactForename.Caption = "Forename"
        Me.grdcolContactForename.FieldName = "cContactForename"
        Me.grdcolContactForename.Name = "grdcolContactForename"
        Me.grdcolContactForename.Visible = True
        Me.grdcolContactForename.VisibleIndex = 4
        '
        'grdcolcContactSurname
        '
        Me.grdcolcContactSurname.Caption = "Surname"
        Me.grdcolcContactSurname.FieldName = "cContactSurname"
        Me.grdcolcContactSurname.Name = "grdcolcContactSurname"
        Me.grdcolcContactSurname.Visible = True
        Me.grdcolcContactSurname.VisibleIndex = 5
        '
        'grdcolWorkEmail
        '
        Me.grdcolWorkEmail.Caption = "Work" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E-Mail"
        Me.grdcolWorkEmail.FieldName = "cWorkEmail"
        Me.grdcolWorkEmail.Name = "grdcolWorkEmail"
        Me.grdcolWorkEmail.Visible = True
        Me.grdcolWorkEmail.VisibleIndex = 6
        '
        'grdcolPersonalEmail
        '
        Me.grdcolPersonalEmail.Caption = "Personal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E-Mail"
        Me.grdcolPersonalEmail.FieldName = "cPersonalEmail"
        Me.grdcolPersonalEmail.Name = "grdcolPersonalEmail"
        Me.grdcolPersonalEmail.Visible = True
        Me.grdcolPersonalEmail.VisibleIndex = 7
        '
        'grdcolIsLinkToSageCompany
        '
        Me.grdcolIsLinkToSageCompany.Caption = "Linking to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pastel Company"
        Me.grdcolIsLinkToSageCompany.FieldName = "IsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Name = "grdcolIsLinkToSageCompany"
        Me.grdcolIsLinkToSageCompany.Visible = True
        Me.grdcolIsLinkToSageCompany.VisibleIndex = 8
        '
        'grdcolLandLineType
        '
        Me.grdcolLandLineType.Caption = "Land Line" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.grdcolLandLineType.FieldName = "cLandLineType"
        Me.grdcolLandLineType.Name = "grdcolLandLineType"
        '
        'grdcolLandLineNumber
        '
        Me.grdcolLandLineNumber.Caption = "Land Line" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.grdcolLandLineNumber.FieldName = "cLandLineNumber"
        Me.grdcolLandLineNumber.Name = "grdcolLandLineNumber"
        '
        'grdcolLandLineExtension
        '
        Me.grdcolLandLineExtension.Caption = "Land Line" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Extension"
        Me.grdcolLandLineExtension.FieldName = "cLandLineExtension"
        Me.grdcolLandLineExtension.Name = "grdcolLandLineExtension"
        '
        'grdcolMobileType
        '
        Me.grdcolMobileType.Caption = "Mobile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.grdcolMobileType.FieldName = "cMobileType"
        Me.grdcolMobileType.Name = "grdcolMobileType"
        '
        'grdcolMobileNumber
        '
        Me.grdcolMobileNumber.Caption = "Mobile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.grdcolMobileNumber.FieldName = "cMobileNumber"
        Me.grdcolMobileNumber.Name = "grdcolMobileNumber"
        '
        'grdcolFaxType
        '
        Me.grdcolFaxType.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type "
        Me.grdcolFaxType.FieldName = "cFaxType"
        Me.grdcolFaxType.Name = "grdcolFaxType"
        '
        'grdcolFaxNumber
        '
        Me.grdcolFaxNumber.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.grdcolFaxNumber.FieldName = "cFaxNumber"
        Me.grdcolFaxNumber.Name = "grdcolFaxNumber"
        '
        'grdcolFaxExtension
        '
        Me.grdcolFaxExtension.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Extension"
        Me.grdcolFaxExtension.FieldName = "cFaxExtension"
        Me.grdcolFaxExtension.Name = "grdcolFaxExtension"
        '
        'grdcolHRMCUserName
        '
        Me.grdcolHRMCUserName.Caption = "HRMC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "User Name"
        Me.grdcolHRMCUserName.FieldName = "cHRMCUserName"
        Me.grdcolHRMCUserName.Name = "grdcolHRMCUserName"
        Me.grdcolHRMCUserName.Visible = True
        Me.grdcolHRMCUserName.VisibleIndex = 9
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnHiddenAuditLog)
        Me.PanelControl1.Controls.Add(Me.btnHiddenExit)
        Me.PanelControl1.Controls.Add(Me.btnHiddenAdd)
        Me.PanelControl1.Controls.Add(Me.btnHiddenEdit)
        Me.PanelControl1.Controls.Add(Me.btnHiddenDelete)
        Me.PanelControl1.Location = New System.Drawing.Point(72, 358)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(550, 32)
        Me.PanelControl1.TabIndex = 10
        '
        'btnHiddenAuditLog
        '
        Me.btnHiddenAuditLog.Location = New System.Drawing.Point(379, 0)
        Me.btnHiddenAuditLog.Name = "btnHiddenAuditLog"
        Me.btnHiddenAuditLog.Size = New System.Drawing.Size(75, 23)
        Me.btnHiddenAuditLog.TabIndex = 12
        Me.btnHiddenAuditLog.Text = "Co&mpany Audit"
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
        'grdcolVATRegNo
        '
        Me.grdcolVATRegNo.Caption = "VAT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Registration No."
        Me.grdcolVATRegNo.FieldName = "cVATRegNo"
        Me.grdcolVATRegNo.Name = "grdcolVATRegNo"
        Me.grdcolVATRegNo.Visible = True
        Me.grdcolVATRegNo.VisibleIndex = 2
        '
        'frmManageCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(845, 402)
        Me.Controls.Add(Me.grdCompany)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmManageCompany"
        Me.ShowInTaskbar = False
        Me.Text = "frmManageCompany"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barbtnAddCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnEditCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdCompany As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCompany As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnHiddenExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHiddenAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHiddenEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHiddenDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents grdcolCompanyName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolContactName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolContactTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolContactForename As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolcContactSurname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolWorkEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolPersonalEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolIsLinkToSageCompany As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLandLineType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLandLineNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolLandLineExtension As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolMobileType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolMobileNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolFaxType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolFaxNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolFaxExtension As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdcolHRMCUserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarBtnDeleteCompany As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarbtnAuditLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHiddenAuditLog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdcolVATRegNo As DevExpress.XtraGrid.Columns.GridColumn
End Class
