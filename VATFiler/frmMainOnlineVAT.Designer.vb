<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainOnlineVAT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainOnlineVAT))
        Me.bar = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.btnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLogout = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLicense = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHelp = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAboutus = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.lblVersion = New DevExpress.XtraBars.BarStaticItem()
        Me.lblLoginby = New DevExpress.XtraBars.BarStaticItem()
        Me.lblDate = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.img = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.navBarOnlineVAT = New DevExpress.XtraNavBar.NavBarControl()
        Me.navGrpSettings = New DevExpress.XtraNavBar.NavBarGroup()
        Me.navItemSettings = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemAgentScreen = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemLicenceAgreement = New DevExpress.XtraNavBar.NavBarItem()
        Me.navGrpManageMasters = New DevExpress.XtraNavBar.NavBarGroup()
        Me.navItemCompany = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemPartnerCompany = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemEvolutionCompany = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemAgents = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemLinkCompany = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemAssingAgent = New DevExpress.XtraNavBar.NavBarItem()
        Me.navGrpManageVAT = New DevExpress.XtraNavBar.NavBarGroup()
        Me.navItemVATSchedule = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemVATReturn = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemFILEGateWay = New DevExpress.XtraNavBar.NavBarItem()
        Me.navGrpManageECSales = New DevExpress.XtraNavBar.NavBarGroup()
        Me.navItemECSchedule = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemAddECSalesDetails = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemSubmitECSale = New DevExpress.XtraNavBar.NavBarItem()
        Me.navGrpReport = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavItemVATReturnSubmissionReport = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavItemVATReturnOverdueReport = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemECSalesReport = New DevExpress.XtraNavBar.NavBarItem()
        Me.navItemAddEditECSale = New DevExpress.XtraNavBar.NavBarItem()
        Me.panelTop = New System.Windows.Forms.Panel()
        Me.lblCaption = New DevExpress.XtraEditors.LabelControl()
        Me.panelMain = New DevExpress.XtraEditors.PanelControl()
        CType(Me.bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.navBarOnlineVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTop.SuspendLayout()
        CType(Me.panelMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bar
        '
        Me.bar.AllowCustomization = False
        Me.bar.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.bar.DockControls.Add(Me.barDockControlTop)
        Me.bar.DockControls.Add(Me.barDockControlBottom)
        Me.bar.DockControls.Add(Me.barDockControlLeft)
        Me.bar.DockControls.Add(Me.barDockControlRight)
        Me.bar.Form = Me
        Me.bar.Images = Me.img
        Me.bar.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnExit, Me.btnLicense, Me.btnAboutus, Me.btnLogout, Me.lblVersion, Me.lblLoginby, Me.lblDate, Me.btnHelp})
        Me.bar.MainMenu = Me.Bar2
        Me.bar.MaxItemId = 8
        Me.bar.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnExit, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnLogout, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnLicense, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnHelp, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnAboutus, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'btnExit
        '
        Me.btnExit.Caption = "&Exit"
        Me.btnExit.Id = 0
        Me.btnExit.ImageIndex = 19
        Me.btnExit.Name = "btnExit"
        ToolTipItem1.Text = "Click here to exit from application"
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnExit.SuperTip = SuperToolTip1
        '
        'btnLogout
        '
        Me.btnLogout.Caption = "L&ogout"
        Me.btnLogout.Id = 3
        Me.btnLogout.ImageIndex = 1
        Me.btnLogout.Name = "btnLogout"
        ToolTipItem2.Text = "Click here to logout the application"
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.btnLogout.SuperTip = SuperToolTip2
        '
        'btnLicense
        '
        Me.btnLicense.Caption = "&License"
        Me.btnLicense.Id = 1
        Me.btnLicense.ImageIndex = 5
        Me.btnLicense.Name = "btnLicense"
        ToolTipItem3.Text = "Activate your license"
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.btnLicense.SuperTip = SuperToolTip3
        '
        'btnHelp
        '
        Me.btnHelp.Caption = "&Get Help"
        Me.btnHelp.Id = 7
        Me.btnHelp.ImageIndex = 39
        Me.btnHelp.Name = "btnHelp"
        ToolTipItem4.Text = "Get help from support website."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.btnHelp.SuperTip = SuperToolTip4
        '
        'btnAboutus
        '
        Me.btnAboutus.Caption = "&About us"
        Me.btnAboutus.Id = 2
        Me.btnAboutus.ImageIndex = 2
        Me.btnAboutus.Name = "btnAboutus"
        ToolTipItem5.Text = "About Us"
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.btnAboutus.SuperTip = SuperToolTip5
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.lblVersion, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.lblLoginby, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.lblDate, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'lblVersion
        '
        Me.lblVersion.Caption = "Version"
        Me.lblVersion.Id = 4
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'lblLoginby
        '
        Me.lblLoginby.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.lblLoginby.Caption = "Login By"
        Me.lblLoginby.Id = 5
        Me.lblLoginby.Name = "lblLoginby"
        Me.lblLoginby.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'lblDate
        '
        Me.lblDate.Caption = "Date"
        Me.lblDate.Id = 6
        Me.lblDate.Name = "lblDate"
        Me.lblDate.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1016, 27)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 706)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1016, 28)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 27)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 679)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1016, 27)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 679)
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.img.Images.SetKeyName(0, "tip.ico")
        Me.img.Images.SetKeyName(1, "Undo.ico")
        Me.img.Images.SetKeyName(2, "user1.ico")
        Me.img.Images.SetKeyName(3, "User Info.ico")
        Me.img.Images.SetKeyName(4, "User.ico")
        Me.img.Images.SetKeyName(5, "1.ico")
        Me.img.Images.SetKeyName(6, "15.ico")
        Me.img.Images.SetKeyName(7, "19.ico")
        Me.img.Images.SetKeyName(8, "51.ico")
        Me.img.Images.SetKeyName(9, "52.ico")
        Me.img.Images.SetKeyName(10, "95.ico")
        Me.img.Images.SetKeyName(11, "133.ico")
        Me.img.Images.SetKeyName(12, "add.ico")
        Me.img.Images.SetKeyName(13, "bundle.ico")
        Me.img.Images.SetKeyName(14, "Chart.ico")
        Me.img.Images.SetKeyName(15, "Chat.ico")
        Me.img.Images.SetKeyName(16, "Chat_01.ico")
        Me.img.Images.SetKeyName(17, "Contact.ico")
        Me.img.Images.SetKeyName(18, "Delete.ico")
        Me.img.Images.SetKeyName(19, "exit.ico")
        Me.img.Images.SetKeyName(20, "House.ico")
        Me.img.Images.SetKeyName(21, "offline.ico")
        Me.img.Images.SetKeyName(22, "sum v2.ico")
        Me.img.Images.SetKeyName(23, "150.ico")
        Me.img.Images.SetKeyName(24, "database.ico")
        Me.img.Images.SetKeyName(25, "File.ico")
        Me.img.Images.SetKeyName(26, "Paste.ico")
        Me.img.Images.SetKeyName(27, "General Ledger.PNG")
        Me.img.Images.SetKeyName(28, "Graph1.ICO")
        Me.img.Images.SetKeyName(29, "edit_user.ico")
        Me.img.Images.SetKeyName(30, "email.png")
        Me.img.Images.SetKeyName(31, "Evolution1.ico")
        Me.img.Images.SetKeyName(32, "calculator24.png")
        Me.img.Images.SetKeyName(33, "support32x32.png")
        Me.img.Images.SetKeyName(34, "3ds.ico")
        Me.img.Images.SetKeyName(35, "submit ec sales list.png")
        Me.img.Images.SetKeyName(36, "support24.png")
        Me.img.Images.SetKeyName(37, "submit ec sales list.png")
        Me.img.Images.SetKeyName(38, "schadule1.ico")
        Me.img.Images.SetKeyName(39, "Help1.png")
        Me.img.Images.SetKeyName(40, "icohelp.ico")
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "McSkin"
        '
        'navBarOnlineVAT
        '
        Me.navBarOnlineVAT.ActiveGroup = Me.navGrpSettings
        Me.navBarOnlineVAT.ContentButtonHint = Nothing
        Me.navBarOnlineVAT.Dock = System.Windows.Forms.DockStyle.Left
        Me.navBarOnlineVAT.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.navGrpManageMasters, Me.navGrpManageVAT, Me.navGrpManageECSales, Me.navGrpReport, Me.navGrpSettings})
        Me.navBarOnlineVAT.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.navItemCompany, Me.navItemAgents, Me.navItemLinkCompany, Me.navItemAssingAgent, Me.navItemVATSchedule, Me.navItemVATReturn, Me.navItemFILEGateWay, Me.navItemSettings, Me.NavItemVATReturnSubmissionReport, Me.NavItemVATReturnOverdueReport, Me.navItemPartnerCompany, Me.navItemEvolutionCompany, Me.navItemAgentScreen, Me.navItemAddECSalesDetails, Me.navItemAddEditECSale, Me.navItemSubmitECSale, Me.navItemECSalesReport, Me.navItemECSchedule, Me.navItemLicenceAgreement})
        Me.navBarOnlineVAT.LargeImages = Me.img
        Me.navBarOnlineVAT.Location = New System.Drawing.Point(0, 27)
        Me.navBarOnlineVAT.Name = "navBarOnlineVAT"
        Me.navBarOnlineVAT.OptionsNavPane.ExpandedWidth = 190
        Me.navBarOnlineVAT.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.navBarOnlineVAT.Size = New System.Drawing.Size(190, 679)
        Me.navBarOnlineVAT.SmallImages = Me.img
        Me.navBarOnlineVAT.TabIndex = 5
        Me.navBarOnlineVAT.Text = "VAT Filer"
        Me.navBarOnlineVAT.View = New DevExpress.XtraNavBar.ViewInfo.StandardSkinNavigationPaneViewInfoRegistrator("Blue")
        '
        'navGrpSettings
        '
        Me.navGrpSettings.Caption = "Settings"
        Me.navGrpSettings.Expanded = True
        Me.navGrpSettings.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemSettings), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemAgentScreen), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemLicenceAgreement)})
        Me.navGrpSettings.LargeImageIndex = 24
        Me.navGrpSettings.Name = "navGrpSettings"
        '
        'navItemSettings
        '
        Me.navItemSettings.CanDrag = False
        Me.navItemSettings.Caption = "Data Location"
        Me.navItemSettings.Name = "navItemSettings"
        Me.navItemSettings.SmallImageIndex = 12
        '
        'navItemAgentScreen
        '
        Me.navItemAgentScreen.CanDrag = False
        Me.navItemAgentScreen.Caption = "Manage Permissions"
        Me.navItemAgentScreen.Name = "navItemAgentScreen"
        Me.navItemAgentScreen.SmallImageIndex = 14
        '
        'navItemLicenceAgreement
        '
        Me.navItemLicenceAgreement.Caption = "Licence Agreement"
        Me.navItemLicenceAgreement.Name = "navItemLicenceAgreement"
        Me.navItemLicenceAgreement.SmallImageIndex = 3
        '
        'navGrpManageMasters
        '
        Me.navGrpManageMasters.Caption = "Administration"
        Me.navGrpManageMasters.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemCompany), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemPartnerCompany), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemEvolutionCompany), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemAgents), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemLinkCompany), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemAssingAgent)})
        Me.navGrpManageMasters.LargeImageIndex = 3
        Me.navGrpManageMasters.Name = "navGrpManageMasters"
        Me.navGrpManageMasters.SmallImageIndex = 3
        '
        'navItemCompany
        '
        Me.navItemCompany.AppearanceHotTracked.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.navItemCompany.AppearanceHotTracked.Options.UseBackColor = True
        Me.navItemCompany.AppearancePressed.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.navItemCompany.AppearancePressed.Options.UseBackColor = True
        Me.navItemCompany.CanDrag = False
        Me.navItemCompany.Caption = "VAT Company"
        Me.navItemCompany.Name = "navItemCompany"
        Me.navItemCompany.SmallImageIndex = 20
        '
        'navItemPartnerCompany
        '
        Me.navItemPartnerCompany.CanDrag = False
        Me.navItemPartnerCompany.Caption = "Pastel Partner Company"
        Me.navItemPartnerCompany.Name = "navItemPartnerCompany"
        Me.navItemPartnerCompany.SmallImageIndex = 28
        '
        'navItemEvolutionCompany
        '
        Me.navItemEvolutionCompany.CanDrag = False
        Me.navItemEvolutionCompany.Caption = "Pastel Evolution Company"
        Me.navItemEvolutionCompany.Name = "navItemEvolutionCompany"
        Me.navItemEvolutionCompany.SmallImageIndex = 31
        Me.navItemEvolutionCompany.Visible = False
        '
        'navItemAgents
        '
        Me.navItemAgents.CanDrag = False
        Me.navItemAgents.Caption = "Users"
        Me.navItemAgents.Name = "navItemAgents"
        Me.navItemAgents.SmallImageIndex = 2
        '
        'navItemLinkCompany
        '
        Me.navItemLinkCompany.CanDrag = False
        Me.navItemLinkCompany.Caption = "Link Company"
        Me.navItemLinkCompany.Name = "navItemLinkCompany"
        Me.navItemLinkCompany.SmallImageIndex = 8
        '
        'navItemAssingAgent
        '
        Me.navItemAssingAgent.CanDrag = False
        Me.navItemAssingAgent.Caption = "Assign User to Company"
        Me.navItemAssingAgent.Name = "navItemAssingAgent"
        Me.navItemAssingAgent.SmallImageIndex = 17
        '
        'navGrpManageVAT
        '
        Me.navGrpManageVAT.Caption = "Manage VAT Submission"
        Me.navGrpManageVAT.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemVATSchedule), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemVATReturn), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemFILEGateWay)})
        Me.navGrpManageVAT.LargeImageIndex = 13
        Me.navGrpManageVAT.Name = "navGrpManageVAT"
        '
        'navItemVATSchedule
        '
        Me.navItemVATSchedule.CanDrag = False
        Me.navItemVATSchedule.Caption = "VAT Schedule"
        Me.navItemVATSchedule.Name = "navItemVATSchedule"
        Me.navItemVATSchedule.SmallImageIndex = 10
        '
        'navItemVATReturn
        '
        Me.navItemVATReturn.CanDrag = False
        Me.navItemVATReturn.Caption = "Add/Edit VAT Return"
        Me.navItemVATReturn.Name = "navItemVATReturn"
        Me.navItemVATReturn.SmallImageIndex = 1
        '
        'navItemFILEGateWay
        '
        Me.navItemFILEGateWay.CanDrag = False
        Me.navItemFILEGateWay.Caption = "Submit VAT to HMRC Gateway"
        Me.navItemFILEGateWay.Name = "navItemFILEGateWay"
        Me.navItemFILEGateWay.SmallImageIndex = 9
        '
        'navGrpManageECSales
        '
        Me.navGrpManageECSales.Caption = "Manage EC Sales List"
        Me.navGrpManageECSales.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsText
        Me.navGrpManageECSales.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemECSchedule), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemAddECSalesDetails), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemSubmitECSale)})
        Me.navGrpManageECSales.Name = "navGrpManageECSales"
        Me.navGrpManageECSales.SmallImageIndex = 34
        '
        'navItemECSchedule
        '
        Me.navItemECSchedule.CanDrag = False
        Me.navItemECSchedule.Caption = "EC Sales Schedule"
        Me.navItemECSchedule.Name = "navItemECSchedule"
        Me.navItemECSchedule.SmallImageIndex = 38
        '
        'navItemAddECSalesDetails
        '
        Me.navItemAddECSalesDetails.CanDrag = False
        Me.navItemAddECSalesDetails.Caption = "Add EC Sales Details"
        Me.navItemAddECSalesDetails.LargeImageIndex = 33
        Me.navItemAddECSalesDetails.Name = "navItemAddECSalesDetails"
        Me.navItemAddECSalesDetails.SmallImageIndex = 33
        '
        'navItemSubmitECSale
        '
        Me.navItemSubmitECSale.CanDrag = False
        Me.navItemSubmitECSale.Caption = "Submit EC Sales List to HMRC"
        Me.navItemSubmitECSale.Name = "navItemSubmitECSale"
        Me.navItemSubmitECSale.SmallImageIndex = 35
        '
        'navGrpReport
        '
        Me.navGrpReport.Caption = "Reports"
        Me.navGrpReport.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsText
        Me.navGrpReport.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavItemVATReturnSubmissionReport), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavItemVATReturnOverdueReport), New DevExpress.XtraNavBar.NavBarItemLink(Me.navItemECSalesReport)})
        Me.navGrpReport.LargeImageIndex = 26
        Me.navGrpReport.Name = "navGrpReport"
        '
        'NavItemVATReturnSubmissionReport
        '
        Me.NavItemVATReturnSubmissionReport.CanDrag = False
        Me.NavItemVATReturnSubmissionReport.Caption = "VAT Returns Submission Report"
        Me.NavItemVATReturnSubmissionReport.Name = "NavItemVATReturnSubmissionReport"
        Me.NavItemVATReturnSubmissionReport.SmallImageIndex = 26
        '
        'NavItemVATReturnOverdueReport
        '
        Me.NavItemVATReturnOverdueReport.CanDrag = False
        Me.NavItemVATReturnOverdueReport.Caption = "VAT Returns Overdue Report"
        Me.NavItemVATReturnOverdueReport.Name = "NavItemVATReturnOverdueReport"
        Me.NavItemVATReturnOverdueReport.SmallImageIndex = 26
        '
        'navItemECSalesReport
        '
        Me.navItemECSalesReport.CanDrag = False
        Me.navItemECSalesReport.Caption = "EC Sales Submission Report"
        Me.navItemECSalesReport.Name = "navItemECSalesReport"
        Me.navItemECSalesReport.SmallImageIndex = 26
        '
        'navItemAddEditECSale
        '
        Me.navItemAddEditECSale.Caption = "Add/Edit EC Sales List"
        Me.navItemAddEditECSale.Name = "navItemAddEditECSale"
        '
        'panelTop
        '
        Me.panelTop.BackgroundImage = My.Resources.Resources.NavPaneGroup
        Me.panelTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panelTop.Controls.Add(Me.lblCaption)
        Me.panelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelTop.Location = New System.Drawing.Point(190, 27)
        Me.panelTop.Name = "panelTop"
        Me.panelTop.Size = New System.Drawing.Size(826, 27)
        Me.panelTop.TabIndex = 9
        '
        'lblCaption
        '
        Me.lblCaption.AllowHtmlString = True
        Me.lblCaption.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[True]
        Me.lblCaption.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblCaption.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblCaption.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lblCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCaption.Location = New System.Drawing.Point(0, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(826, 27)
        Me.lblCaption.TabIndex = 0
        Me.lblCaption.Text = "VAT Filer"
        Me.lblCaption.ToolTip = "VAT Filer"
        '
        'panelMain
        '
        Me.panelMain.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.panelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMain.Location = New System.Drawing.Point(190, 54)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(826, 652)
        Me.panelMain.TabIndex = 10
        '
        'frmMainOnlineVAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.panelMain)
        Me.Controls.Add(Me.panelTop)
        Me.Controls.Add(Me.navBarOnlineVAT)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1022, 726)
        Me.Name = "frmMainOnlineVAT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VAT Filer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.navBarOnlineVAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTop.ResumeLayout(False)
        CType(Me.panelMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bar As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private WithEvents img As DevExpress.Utils.ImageCollection
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private WithEvents panelMain As DevExpress.XtraEditors.PanelControl
    Private WithEvents panelTop As System.Windows.Forms.Panel
    Public WithEvents lblCaption As DevExpress.XtraEditors.LabelControl
    Private WithEvents navBarOnlineVAT As DevExpress.XtraNavBar.NavBarControl
    Private WithEvents navGrpManageMasters As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents navItemCompany As DevExpress.XtraNavBar.NavBarItem
    Private WithEvents navItemAgents As DevExpress.XtraNavBar.NavBarItem
    Private WithEvents navItemLinkCompany As DevExpress.XtraNavBar.NavBarItem
    Private WithEvents navItemAssingAgent As DevExpress.XtraNavBar.NavBarItem
    Private WithEvents navGrpManageVAT As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents navItemVATSchedule As DevExpress.XtraNavBar.NavBarItem
    Private WithEvents navItemVATReturn As DevExpress.XtraNavBar.NavBarItem
    Private WithEvents navItemFILEGateWay As DevExpress.XtraNavBar.NavBarItem
    Private WithEvents navGrpReport As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents navGrpSettings As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents navItemSettings As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents btnExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLicense As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAboutus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLogout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lblVersion As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents lblLoginby As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents lblDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents NavItemVATReturnSubmissionReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavItemVATReturnOverdueReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navItemPartnerCompany As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navItemEvolutionCompany As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navItemAgentScreen As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navGrpManageECSales As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents navItemAddECSalesDetails As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navItemAddEditECSale As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navItemSubmitECSale As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navItemECSalesReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navItemECSchedule As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents btnHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents navItemLicenceAgreement As DevExpress.XtraNavBar.NavBarItem
End Class
