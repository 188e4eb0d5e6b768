<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageAgents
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageAgents))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.colUserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAgentName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barbtnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.barbtnDelete = New DevExpress.XtraBars.BarButtonItem()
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
        Me.grdManageAgent = New DevExpress.XtraGrid.GridControl()
        Me.gvManageAgent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAgentID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAddres = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPostCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colForeName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSurname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmailtype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPersonalEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWorkEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhonetype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhoneNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPhoneExt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMobileType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMobile = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFaxType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFaxNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFaxExn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsLink = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsAdmin = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grdManageAgent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvManageAgent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colUserName
        '
        Me.colUserName.AppearanceHeader.Options.UseTextOptions = True
        Me.colUserName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colUserName.Caption = "User Name"
        Me.colUserName.FieldName = "cUserName"
        Me.colUserName.Name = "colUserName"
        Me.colUserName.Visible = True
        Me.colUserName.VisibleIndex = 8
        '
        'colAgentName
        '
        Me.colAgentName.AppearanceHeader.Options.UseTextOptions = True
        Me.colAgentName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colAgentName.Caption = "Full Name"
        Me.colAgentName.FieldName = "cAgentCompanyName"
        Me.colAgentName.Name = "colAgentName"
        Me.colAgentName.Visible = True
        Me.colAgentName.VisibleIndex = 1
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbtnExit, Me.barbtnAdd, Me.barbtnEdit, Me.barbtnDelete})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 4
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnAdd, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnEdit, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barbtnDelete, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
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
        ToolTipItem1.Text = "Click here to exit "
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.barbtnExit.SuperTip = SuperToolTip1
        '
        'barbtnAdd
        '
        Me.barbtnAdd.Caption = "Ad&d User"
        Me.barbtnAdd.Id = 1
        Me.barbtnAdd.ImageIndex = 2
        Me.barbtnAdd.Name = "barbtnAdd"
        ToolTipItem2.Text = "Add new User"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.barbtnAdd.SuperTip = SuperToolTip2
        '
        'barbtnEdit
        '
        Me.barbtnEdit.Caption = "Ed&it User"
        Me.barbtnEdit.Id = 2
        Me.barbtnEdit.ImageIndex = 1
        Me.barbtnEdit.Name = "barbtnEdit"
        ToolTipItem3.Text = "Click here to edit the User"
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.barbtnEdit.SuperTip = SuperToolTip3
        '
        'barbtnDelete
        '
        Me.barbtnDelete.Caption = "Dele&te User"
        Me.barbtnDelete.Id = 3
        Me.barbtnDelete.ImageIndex = 3
        Me.barbtnDelete.Name = "barbtnDelete"
        ToolTipItem4.Text = "Click here to delete the User"
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.barbtnDelete.SuperTip = SuperToolTip4
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(930, 24)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 394)
        Me.barDockControlBottom.Size = New System.Drawing.Size(930, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 24)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 370)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(930, 24)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 370)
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
        Me.PanelControl1.Location = New System.Drawing.Point(22, 334)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(550, 32)
        Me.PanelControl1.TabIndex = 7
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
        'grdManageAgent
        '
        Me.grdManageAgent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdManageAgent.Location = New System.Drawing.Point(0, 24)
        Me.grdManageAgent.MainView = Me.gvManageAgent
        Me.grdManageAgent.MenuManager = Me.BarManager1
        Me.grdManageAgent.Name = "grdManageAgent"
        Me.grdManageAgent.Size = New System.Drawing.Size(930, 370)
        Me.grdManageAgent.TabIndex = 8
        Me.grdManageAgent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvManageAgent})
        '
        'gvManageAgent
        '
        Me.gvManageAgent.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPK, Me.colAgentID, Me.colAgentName, Me.colAddres, Me.colPostCode, Me.colCountry, Me.colTitle, Me.colForeName, Me.colSurname, Me.colEmailtype, Me.colPersonalEmail, Me.colWorkEmail, Me.colPhonetype, Me.colPhoneNo, Me.colPhoneExt, Me.colMobileType, Me.colMobile, Me.colFaxType, Me.colFaxNumber, Me.colFaxExn, Me.colUserName, Me.colIsLink, Me.colIsAdmin})
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.Appearance.Options.UseFont = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.colUserName
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = "admin"
        StyleFormatCondition1.Value2 = "sysadmin"
        Me.gvManageAgent.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1})
        Me.gvManageAgent.GridControl = Me.grdManageAgent
        Me.gvManageAgent.Name = "gvManageAgent"
        Me.gvManageAgent.OptionsBehavior.Editable = False
        Me.gvManageAgent.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvManageAgent.OptionsView.ShowAutoFilterRow = True
        Me.gvManageAgent.OptionsView.ShowGroupPanel = False
        '
        'colPK
        '
        Me.colPK.AppearanceHeader.Options.UseTextOptions = True
        Me.colPK.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPK.Caption = "PKid"
        Me.colPK.FieldName = "PK_AgentID"
        Me.colPK.Name = "colPK"
        Me.colPK.OptionsColumn.ShowInCustomizationForm = False
        '
        'colAgentID
        '
        Me.colAgentID.AppearanceHeader.Options.UseTextOptions = True
        Me.colAgentID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colAgentID.Caption = "User ID"
        Me.colAgentID.FieldName = "cAgentID"
        Me.colAgentID.Name = "colAgentID"
        Me.colAgentID.Visible = True
        Me.colAgentID.VisibleIndex = 0
        '
        'colAddres
        '
        Me.colAddres.AppearanceHeader.Options.UseTextOptions = True
        Me.colAddres.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colAddres.Caption = "Address"
        Me.colAddres.FieldName = "cAddress"
        Me.colAddres.Name = "colAddres"
        Me.colAddres.Visible = True
        Me.colAddres.VisibleIndex = 2
        '
        'colPostCode
        '
        Me.colPostCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colPostCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colPostCode.Caption = "Post Code"
        Me.colPostCode.FieldName = "cPostCode"
        Me.colPostCode.Name = "colPostCode"
        Me.colPostCode.Visible = True
        Me.colPostCode.VisibleIndex = 3
        '
        'colCountry
        '
        Me.colCountry.AppearanceHeader.Options.UseTextOptions = True
        Me.colCountry.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colCountry.Caption = "Country"
        Me.colCountry.FieldName = "cCountry"
        Me.colCountry.Name = "colCountry"
        Me.colCountry.Visible = True
        Me.colCountry.VisibleIndex = 4
        '
        'colTitle
        '
        Me.colTitle.AppearanceHeader.Options.UseTextOptions = True
        Me.colTitle.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colTitle.Caption = "Title"
        Me.colTitle.FieldName = "cTitle"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.Visible = True
        Me.colTitle.VisibleIndex = 5
        '
        'colForeName
        '
        Me.colForeName.AppearanceHeader.Options.UseTextOptions = True
        Me.colForeName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colForeName.Caption = "Forename"
        Me.colForeName.FieldName = "cForename"
        Me.colForeName.Name = "colForeName"
        Me.colForeName.Visible = True
        Me.colForeName.VisibleIndex = 6
        '
        'colSurname
        '
        Me.colSurname.AppearanceHeader.Options.UseTextOptions = True
        Me.colSurname.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colSurname.Caption = "Surname"
        Me.colSurname.FieldName = "cSurname"
        Me.colSurname.Name = "colSurname"
        Me.colSurname.Visible = True
        Me.colSurname.VisibleIndex = 7
        '
        'colEmailtype
        '
        Me.colEmailtype.AppearanceHeader.Options.UseTextOptions = True
        Me.colEmailtype.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEmailtype.Caption = "Email" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.colEmailtype.FieldName = "cEmailType"
        Me.colEmailtype.Name = "colEmailtype"
        '
        'colPersonalEmail
        '
        Me.colPersonalEmail.AppearanceHeader.Options.UseTextOptions = True
        Me.colPersonalEmail.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPersonalEmail.Caption = "Personal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Email ID"
        Me.colPersonalEmail.FieldName = "cPersonalEmailID"
        Me.colPersonalEmail.Name = "colPersonalEmail"
        '
        'colWorkEmail
        '
        Me.colWorkEmail.AppearanceHeader.Options.UseTextOptions = True
        Me.colWorkEmail.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colWorkEmail.Caption = "Work" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Email ID"
        Me.colWorkEmail.FieldName = "cWorkEmailID"
        Me.colWorkEmail.Name = "colWorkEmail"
        '
        'colPhonetype
        '
        Me.colPhonetype.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhonetype.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhonetype.Caption = "Phone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.colPhonetype.FieldName = "cPhoneType"
        Me.colPhonetype.Name = "colPhonetype"
        '
        'colPhoneNo
        '
        Me.colPhoneNo.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhoneNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhoneNo.Caption = "Phone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.colPhoneNo.FieldName = "cPhoneNumber"
        Me.colPhoneNo.Name = "colPhoneNo"
        '
        'colPhoneExt
        '
        Me.colPhoneExt.AppearanceHeader.Options.UseTextOptions = True
        Me.colPhoneExt.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPhoneExt.Caption = "Phone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Extension"
        Me.colPhoneExt.FieldName = "cPhoneExtn"
        Me.colPhoneExt.Name = "colPhoneExt"
        '
        'colMobileType
        '
        Me.colMobileType.AppearanceHeader.Options.UseTextOptions = True
        Me.colMobileType.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMobileType.Caption = "Mobile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.colMobileType.FieldName = "cMobileType"
        Me.colMobileType.Name = "colMobileType"
        '
        'colMobile
        '
        Me.colMobile.AppearanceHeader.Options.UseTextOptions = True
        Me.colMobile.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMobile.Caption = "Mobile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.colMobile.FieldName = "cMobileNumber"
        Me.colMobile.Name = "colMobile"
        '
        'colFaxType
        '
        Me.colFaxType.AppearanceHeader.Options.UseTextOptions = True
        Me.colFaxType.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFaxType.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type"
        Me.colFaxType.FieldName = "cFaxType"
        Me.colFaxType.Name = "colFaxType"
        '
        'colFaxNumber
        '
        Me.colFaxNumber.AppearanceHeader.Options.UseTextOptions = True
        Me.colFaxNumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFaxNumber.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number"
        Me.colFaxNumber.FieldName = "cFaxNumber"
        Me.colFaxNumber.Name = "colFaxNumber"
        '
        'colFaxExn
        '
        Me.colFaxExn.AppearanceHeader.Options.UseTextOptions = True
        Me.colFaxExn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFaxExn.Caption = "Fax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Extension"
        Me.colFaxExn.FieldName = "cFaxExtn"
        Me.colFaxExn.Name = "colFaxExn"
        '
        'colIsLink
        '
        Me.colIsLink.AppearanceHeader.Options.UseTextOptions = True
        Me.colIsLink.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colIsLink.Caption = "Is Link to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pastel Company"
        Me.colIsLink.FieldName = "bIsLinkToSageCompany"
        Me.colIsLink.Name = "colIsLink"
        Me.colIsLink.OptionsColumn.ShowInCustomizationForm = False
        '
        'colIsAdmin
        '
        Me.colIsAdmin.AppearanceHeader.Options.UseTextOptions = True
        Me.colIsAdmin.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.colIsAdmin.Caption = "Is Admin"
        Me.colIsAdmin.FieldName = "bIsAdmin"
        Me.colIsAdmin.Name = "colIsAdmin"
        Me.colIsAdmin.Visible = True
        Me.colIsAdmin.VisibleIndex = 9
        '
        'frmManageAgents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 394)
        Me.Controls.Add(Me.grdManageAgent)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmManageAgents"
        Me.ShowInTaskbar = False
        Me.Text = "frmManageAgents"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grdManageAgent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvManageAgent, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents grdManageAgent As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvManageAgent As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents barbtnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colPK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAgentID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAgentName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAddres As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPostCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCountry As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colForeName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSurname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmailtype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPersonalEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWorkEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhonetype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPhoneExt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMobileType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMobile As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFaxType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFaxNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFaxExn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsLink As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsAdmin As DevExpress.XtraGrid.Columns.GridColumn
End Class
