''' <summary>The steps the administration tests share.</summary>
Public Module AdminSteps
    ''' <summary>A non-public property (the designer's Private WithEvents controls).</summary>
    Public Function Prop(target As Object, name As String) As Object
        ' GetProperty searches public and non-public instance properties by this exact name. If no
        ' property matches, it returns Nothing and the GetValue call throws, so a misspelled
        ' control name fails the test at this line.
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>Adds a user as the Users screen stores one; full name and user name alike, password "pw".</summary>
    Public Sub AddUser(name As String, isAdmin As Integer)
        ' The same agent object both hashes the password and saves the row, so that Login(name,
        ' "pw") in the tests can later succeed for this user.
        Dim agent As New clsManageAgent
        ' Builds a 22-slot list with every slot an empty string, so indexes 0 to 21 all exist
        ' before four of them are overwritten; every other field is saved as "".
        Dim list As New ArrayList(Enumerable.Repeat(CObj(""), 22).ToList())
        ' Slots 1 and 19 both get the name, slot 20 gets the one-way hash of "pw" and slot 21 the
        ' flag. In the rights test, flag 1 ends up with fewer enabled screens than flag 0, so
        ' callers should check that test rather than guess what the number means.
        list(1) = name : list(19) = name : list(20) = agent.OneWayEncrypt("pw") : list(21) = isAdmin
        agent.SaveAgent(True, list, False)
    End Sub

    ''' <summary>Gets past the licence gate (refused on this machine) as a registered start would.</summary>
    Public Function Behind(main As frmMainOnlineVAT) As frmMainOnlineVAT
        ' Setting the flag alone changes nothing already on screen. AssignScreenRights must run
        ' after it to recompute which navigation items are enabled, so the order of these two
        ' lines matters.
        Common._isOnlineVATReturnRegistered = True
        ' The same window instance is returned, so calls chain as Enabled(Behind(Login(...))).
        CallPrivate(main, "AssignScreenRights")
        Return main
    End Function

    ''' <summary>
    ''' Flattens every group's item links into one list, group by group and link by link. Enabled
    ''' and Open both walk this list, and the tests compare Enabled's comma-joined string verbatim,
    ''' so a change in nav bar order changes every expected string.
    ''' </summary>
    Public Function Links(main As frmMainOnlineVAT) As List(Of DevExpress.XtraNavBar.NavBarItemLink)
        ' The nav bar is a designer field, not a public member, so it is read through Prop.
        Dim nav As DevExpress.XtraNavBar.NavBarControl = Prop(main, "navBarOnlineVAT")
        Return nav.Groups.SelectMany(Function(g) g.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)).ToList()
    End Function

    Public Function Enabled(main As frmMainOnlineVAT) As String
        ' Only links whose item is enabled contribute their captions, joined with "," and no
        ' spaces. With nothing enabled the result is "", and an unregistered administrator gets
        ' just "Licence Agreement".
        Return String.Join(",", Links(main).Where(Function(l) l.Item.Enabled).Select(Function(l) l.Caption))
    End Function

    ''' <summary>Clicks the navigation item and returns what the main panel then shows.</summary>
    Public Function Open(main As frmMainOnlineVAT, caption As String) As Control
        ' First throws if no link has exactly this caption, so a typo fails here instead of
        ' clicking nothing.
        Dim link = Links(main).First(Function(l) l.Caption = caption)
        ' Calls the handler with the link's item as sender and event arguments built from the
        ' link, the pair a real nav bar click supplies.
        CallPrivate(main, "Navigation_LinkClicked", link.Item, New DevExpress.XtraNavBar.NavBarLinkEventArgs(link))
        Dim panel As Control = Prop(main, "panelMain")
        ' Returns the first child of the main panel, or Nothing when the panel is empty. The tests
        ' rely on Nothing for items that open a separate dialog instead of a panel screen, such as
        ' Licence Agreement and Data Location.
        Return panel.Controls.Cast(Of Control).FirstOrDefault()
    End Function

    ''' <summary>Has the program read its config from the file beside its assembly, which it writes; returns that file.</summary>
    Public Function ProgramConfig() As String
        ' The path is the program assembly's location with ".config" appended; for example
        ' "...\VATFiler.exe" becomes "...\VATFiler.exe.config".
        Dim config As String = Assembly.GetAssembly(GetType(frmDataLocation)).Location & ".config"
        ' This redirects the program's settings file for the whole process. Both tests that call
        ' ProgramConfig reset Common._applicationConfigFile in a Finally block so later tests are
        ' not left pointing here.
        TestData.UseConfig(config)
        Return config
    End Function
End Module

Public Class AdminJobsTests
    <Fact>
    Public Sub DataLocationChecksThePathsSavesAndMovesTheDatabase()
        ' A fresh data folder whose root also holds the target of the database move and the XML
        ' folder.
        Dim root = TestData.NewDataFolder()
        Dim config As String = ProgramConfig()
        ' The config file's text is kept so the Finally block can write it back, because saving
        ' settings rewrites this file.
        Dim saved As String = File.ReadAllText(config)
        ' Clears the program's registry tree first, passing False so a missing key is not an
        ' error. The later registry assertion can then only pass if this Save wrote the value.
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\LanviRia", False)
        ' data1 is the program's current data folder. data2 and xmlFolder sit under the new root
        ' and do not exist yet.
        Dim data1 As String = Common._dataSource, data2 As String = Path.Combine(root, "Moved"), xmlFolder As String = Path.Combine(root, "X")
        Try
            Using driver As New MessageBoxCloser
                Dim frm As New frmDataLocation
                frm.Show()
                ' Each of the five clicks below triggers exactly one validation message, in the
                ' order asserted after them. The sequence is: empty data path, then a bad data
                ' path, then a good data path with an empty XML path, then a bad XML path, then a
                ' valid save.
                frm.txtDataSource.Text = ""
                frm.btnSaveSettings.PerformClick()
                ' The config path names a file, so a path beneath it can never be a folder; this
                ' is how an improper path is produced.
                frm.txtDataSource.Text = Path.Combine(config, "sub")
                frm.btnSaveSettings.PerformClick()
                frm.txtDataSource.Text = data1
                frm.txtXmlPath.Text = ""
                frm.btnSaveSettings.PerformClick()
                frm.txtXmlPath.Text = Path.Combine(config, "sub")
                frm.btnSaveSettings.PerformClick()
                frm.txtXmlPath.Text = xmlFolder
                frm.btnSaveSettings.PerformClick()
                Assert.Equal({"Please set datasource path.", "Please enter proper datasource path.", "Please select path to store XML files.",
                              "Please enter proper XML folder path.", "Settings saved sucessfully."}, driver.Messages)
                ' A successful save hides the form.
                Assert.False(frm.Visible)
                Dim doc As New Xml.XmlDocument
                doc.Load(config)
                ' Reads the value attribute of the add element with the given key. A missing key
                ' makes SelectSingleNode return Nothing, so the .Value access throws.
                Dim setting = Function(key As String) doc.SelectSingleNode("//add[@key='" & key & "']/@value").Value
                Assert.Equal(data1, setting("_dataSource"))
                Assert.Equal(xmlFolder, setting("_XMLPath"))
                ' The connection string is the folder plus "\OnlineVATDB.db3"; a data folder
                ' "C:\d" gives "Data Source = C:\d\OnlineVATDB.db3".
                Assert.Equal("Data Source = " & data1 & "\OnlineVATDB.db3", setting("_sqliteConnectionString"))
                ' The key as the program spells it (VB keeps both backslashes).
                Assert.Equal(data1, Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\LanviRia\\VATDBPath").GetValue("VATDBPath"))
                ' Saving creates the XML folder when it is absent.
                Assert.True(Directory.Exists(xmlFolder))
                ' Opened again, it shows the saved folder; a new one gets the database moved there.
                frm = New frmDataLocation
                frm.Show()
                Assert.Equal(data1, frm.txtDataSource.Text)
                ' Pointing the reopened form at a different, new folder is what makes the save
                ' move the database file.
                frm.txtDataSource.Text = data2
                frm.btnSaveSettings.PerformClick()
                Assert.Equal("Settings saved sucessfully.", driver.Last)
            End Using
            ' The move leaves no copy behind: the file is gone from data1 and present in data2.
            Assert.False(File.Exists(Path.Combine(data1, "OnlineVATDB.db3")))
            Assert.True(File.Exists(Path.Combine(data2, "OnlineVATDB.db3")))
            ' Common's in-memory settings change too, not only the config file, so the running
            ' program uses the new location at once.
            Assert.Equal("Data Source = " & data2 & "\OnlineVATDB.db3", Common._sqliteConnectionString)
            Assert.Equal(xmlFolder, Common._XMLPath)
            ' Querying after the move shows the database at the new connection string still opens
            ' and has its tables.
            TestData.Query("select * from MstAgent")
        Finally
            ' The config name setting is restored first, then the file text, then the registry
            ' tree is cleared again. This runs even when an assertion above fails.
            Common._applicationConfigFile = "VATFiler.exe.config"
            File.WriteAllText(config, saved)
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\LanviRia", False)
        End Try
    End Sub

    <Fact>
    Public Sub FirstRunAdministratorNeedsTheConfirmedPassword()
        ' An empty database, so there is no administrator yet.
        TestData.NewDataFolder()
        Using driver As New MessageBoxCloser
            Dim frm As New frmAdminUser
            frm.Show()
            ' Whitespace-only passwords count as blank. StartsWith allows the message to carry
            ' further lines.
            frm.txtPassword.Text = "   "
            frm.txtConfirmPassword.Text = "   "
            frm.btnSave.PerformClick()
            Assert.StartsWith("Password should not be blank.", driver.Last)
            frm.txtPassword.Text = "secret"
            frm.txtConfirmPassword.Text = "other"
            frm.btnSave.PerformClick()
            Assert.Equal("Password and confirm password do not match.", driver.Last)
            ' A mismatched confirmation saves nothing, so the administrator count is still 0.
            Assert.Equal(0, Common.CheckAdminUser())
            frm.txtConfirmPassword.Text = "secret"
            frm.btnSave.PerformClick()
            Assert.StartsWith("Administrator added successfully.", driver.Last)
            Assert.False(frm.Visible)
        End Using
        Assert.Equal(1, Common.CheckAdminUser())
        ' The form saves the administrator under the user name "Admin", and the chosen password
        ' authenticates against it.
        Assert.True(New clsManageAgent().Authenticate("Admin", "secret"))
    End Sub

    <Fact>
    Public Sub LoginRefusesEmptyFieldsAndWrongPasswordsThenOpensTheMainWindow()
        TestData.NewDataFolder()
        ' Seeds an administrator directly through the agent class, without going through any form.
        Call New clsManageAgent().SaveAdministratorAgent("admin", "admin", "secret")
        Using driver As New MessageBoxCloser
            Dim frm As New frmLogin
            frm.Show()
            ' Three failing clicks come first: both fields blank, then only the password blank,
            ' then a wrong password. Each shows one message and the form stays open.
            frm.btnLogin.PerformClick()
            frm.txtUserName.Text = "admin"
            frm.btnLogin.PerformClick()
            frm.txtPassword.Text = "wrong"
            frm.btnLogin.PerformClick()
            Assert.Equal({"User Name should not be blank." & Environment.NewLine & "Please specify user name.",
                          "Password should not be blank." & Environment.NewLine & "Please specify password.", "Invalid user name or password."}, driver.Messages)
            Assert.True(frm.Visible)
            frm.txtPassword.Text = "secret"
            frm.btnLogin.PerformClick()
            Assert.False(frm.Visible)
            ' The seeded administrator is the first row in a fresh database, so its ID is 1.
            Assert.Equal(1, Common._logedInAgentID)
            Assert.Equal("admin", Common._logedInAgentName)
            ' Logging in shows the main window that UIHelper holds.
            Assert.True(OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ScreenRightsFollowTheKindOfUser()
        ' The captions of the 15 working screens in navigation order. Full rights add Data
        ' Location and Manage Permissions after these, and Licence Agreement always comes last.
        Const all As String = "VAT Company,Pastel Partner Company,Pastel Evolution Company,Users,Link Company,Assign User to Company,VAT Schedule,Add/Edit VAT Return,Submit VAT to HMRC Gateway,EC Sales Schedule,Add EC Sales Details,Submit EC Sales List to HMRC,VAT Returns Submission Report,VAT Returns Overdue Report,EC Sales Submission Report"
        Using driver As New MessageBoxCloser
            Dim main = TestData.LoginAsAdmin()
            ' Unregistered (this machine): everything off but the licence agreement.
            Assert.Equal("Licence Agreement", Enabled(main))
            ' After the administrator logs in, MstSetting holds that user's ID. It comes back from
            ' SQLite as Long, hence 1L.
            Assert.Equal(1L, TestData.Query("select iUserID from MstSetting").Rows(0)(0))
            ' Once past the licence gate, the administrator gets every item.
            Assert.Equal(all & ",Data Location,Manage Permissions,Licence Agreement", Enabled(Behind(main)))
            ' Three users with flags 0, 1 and 0, all with the password "pw".
            AddUser("sysadmin", 0)
            AddUser("manager", 1)
            AddUser("clerk", 0)
            ' A flag-0 user named sysadmin gets the full set. The flag-1 manager loses Data
            ' Location and Manage Permissions. The flag-0 clerk, with no permissions granted,
            ' keeps only Licence Agreement.
            Assert.Equal(all & ",Data Location,Manage Permissions,Licence Agreement", Enabled(Behind(Login("sysadmin", "pw"))))
            Assert.Equal(all & ",Licence Agreement", Enabled(Behind(Login("manager", "pw"))))
            Assert.Equal("Licence Agreement", Enabled(Behind(Login("clerk", "pw"))))
            ' Logging in and recomputing rights shows no message box at all.
            Assert.Empty(driver.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EachNavigationItemOpensItsScreenInTheMainPanel()
        Using driver As New MessageBoxCloser
            ' Passing the gate first enables every item, so each one below can be clicked.
            Dim main = Behind(TestData.LoginAsAdmin())
            Dim dataLocation As frmDataLocation = Nothing
            ' Data Location opens as its own form rather than in the panel. The handler records
            ' the form and closes it so the test can go on.
            driver.OnShown(Of frmDataLocation)(Sub(f)
                                                   dataLocation = f
                                                   f.Close()
                                               End Sub)
            ' Maps each of the 16 captions that load a screen into the panel to the type expected
            ' there. Data Location and Licence Agreement are left out and checked after the loop.
            Dim screens As New Dictionary(Of String, Type) From {
                {"VAT Company", GetType(frmManageCompany)}, {"Pastel Partner Company", GetType(frmManagePartnerCompany)},
                {"Pastel Evolution Company", GetType(frmManageEvolutionCompany)}, {"Users", GetType(frmManageAgents)},
                {"Link Company", GetType(frmManageLinkCompany)}, {"Assign User to Company", GetType(frmManageAgentsToComapany)},
                {"VAT Schedule", GetType(frmManageVATSchedule)}, {"Add/Edit VAT Return", GetType(frmManageSubmitVATReturn)},
                {"Submit VAT to HMRC Gateway", GetType(frmFileVATReturnsWithHMRCGateway)}, {"EC Sales Schedule", GetType(frmManageECSchedule)},
                {"Add EC Sales Details", GetType(frmManageECSalesList)}, {"Submit EC Sales List to HMRC", GetType(frmSubmitECSalesListWithHMRCGateway)},
                {"VAT Returns Submission Report", GetType(rptSubmitedVat)}, {"VAT Returns Overdue Report", GetType(rptVATOverDue)},
                {"EC Sales Submission Report", GetType(rptSubmittedECSalesList)}, {"Manage Permissions", GetType(frmAssignAgentScreen)}}
            For Each screen In screens
                ' Each click replaces what the panel shows; the caption is passed as the assertion
                ' message so a failure names the item.
                Dim shown = Open(main, screen.Key)
                Assert.IsType(screen.Value, shown)
                Assert.True(shown.Visible, screen.Key)
            Next
            ' Clicking an item whose screen was already opened earlier still leaves a visible
            ' screen in the panel.
            Assert.True(Open(main, "Pastel Evolution Company").Visible)
            Assert.Empty(driver.Messages)
            ' On this machine the licence item puts nothing in the panel and shows a message that
            ' starts with "Unable to find the file".
            Assert.Null(Open(main, "Licence Agreement"))
            Assert.StartsWith("Unable to find the file", driver.Last)
            ' Points the program at a real config file so the Data Location form has settings to
            ' load; it is restored in the Finally block.
            ProgramConfig()
            Try
                Assert.Null(Open(main, "Data Location"))
            Finally
                Common._applicationConfigFile = "VATFiler.exe.config"
            End Try
            Assert.NotNull(dataLocation)
            ' The only message is the licence one, since the Data Location form was closed by its
            ' handler without showing anything.
            Assert.Single(driver.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksLogoutReturnsToLoginLicenceAndAboutShowTheirDialogs()
        Using driver As New MessageBoxCloser
            ' Passing the gate first means the licence click below visibly turns the screens off
            ' again.
            Dim main = Behind(TestData.LoginAsAdmin())
            Dim about As String = Nothing
            ' Reads the product name and version labels, then presses OK as a user would.
            driver.OnShown(Of Aboutus)(Sub(f)
                                           about = f.lblProductName.Text & " " & f.lblVersion.Text
                                           f.btnOk.PerformClick()
                                       End Sub)
            main.btnAboutus.PerformClick()
            ' Product name and version label joined with a space must read "VAT Filer Version"
            ' followed by the program's version.
            Assert.Equal("VAT Filer Version " & Common.GetSoftwareVersion(), about)
            ' The registration form is closed as soon as it appears.
            driver.OnShown(Of frmRegistration)(Sub(f) f.Close())
            main.btnLicense.PerformClick()
            ' The registration is refused here, so the screens are disabled again.
            Assert.Equal("Licence Agreement", Enabled(main))
            ' With No as the answer, both Exit and Logout ask for confirmation and leave the main
            ' window open.
            driver.Answer = DialogResult.No
            main.btnExit.PerformClick()
            Assert.True(main.Visible)
            main.btnLogout.PerformClick()
            Assert.True(main.Visible)
            ' Answering Yes to logout hides the main window and brings back one visible login
            ' form.
            driver.Answer = DialogResult.Yes
            main.btnLogout.PerformClick()
            Assert.Equal({"Do you want to close the application?", "Do you want to logout the application?", "Do you want to logout the application?"}, driver.Messages)
            Assert.False(main.Visible)
            Assert.Single(Application.OpenForms.OfType(Of frmLogin)().Where(Function(f) f.Visible))
            ' After logout, UIHelper no longer holds this main window instance.
            Assert.NotSame(main, OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT)
        End Using
    End Sub

    <Fact>
    Public Sub CompanyAddIsLicensedThenEditAndDeleteWhenUnused()
        ' The driver answers Yes to every question, which confirms the deletes below.
        Using driver As New MessageBoxCloser(DialogResult.Yes)
            Dim main = Behind(TestData.LoginAsAdmin())
            Dim companies As frmManageCompany = Open(main, "VAT Company")
            ' With a licence for 0 companies, any add is refused, and the message states that
            ' count.
            Common.MaxCompanies = 0
            companies.barbtnAddCompany.PerformClick()
            Assert.Equal("You cannot exceed the number of licenced companies." & vbCrLf & vbCrLf & "You are licenced for 0 companies.", driver.Last)
            ' The licence's company count, as GetRegisteredModules sets it from a registered licence.
            Common.MaxCompanies = 2
            ' Each pass registers a fresh handler that fills and saves the company form for that
            ' pass's name.
            For Each name In {"Acme Ltd", "Beta Ltd"}
                driver.OnShown(Of frmCompanyMaster)(Sub(f)
                                                        FillCompany(f, name)
                                                        f.btnSave.PerformClick()
                                                    End Sub)
                companies.barbtnAddCompany.PerformClick()
            Next
            ' A third add with two companies saved is refused. The last line of the message, split
            ' at the final line feed, gives the licensed count.
            companies.barbtnAddCompany.PerformClick()
            Assert.Equal("You are licenced for 2 companies.", driver.Last.Split(vbLf).Last())
            Assert.Equal(2, companies.gvCompany.RowCount)
            ' Row 0 is Acme Ltd, the first company added.
            companies.gvCompany.FocusedRowHandle = 0
            driver.OnShown(Of frmCompanyMaster)(Sub(f)
                                                    Assert.Equal("Acme Ltd", f.txtCompanyName.Text)
                                                    f.txtCompanyName.Text = "Acme Trading Ltd"
                                                    f.btnSave.PerformClick()
                                                End Sub)
            companies.barbtnEditCompany.PerformClick()
            Assert.Equal("Acme Trading Ltd", companies.gvCompany.GetRowCellValue(0, "cCompanyName"))
            ' A schedule referencing company ID 1 (Acme) makes it in use, so its delete is
            ' refused.
            TestData.Query("insert into MstVatSchedule (cScheduleTitle, FK_CompanyID) values ('Q1', 1)")
            companies.BarBtnDeleteCompany.PerformClick()
            Assert.Equal("Cannot delete record since it is in use.", driver.Last)
            ' Row 1 is Beta Ltd, which nothing references, so it deletes.
            companies.gvCompany.FocusedRowHandle = 1
            companies.BarBtnDeleteCompany.PerformClick()
            Assert.Equal("Record deleted successfully.", driver.Last)
            Assert.Equal(New Object() {"Acme Trading Ltd"}, TestData.Rows("select cCompanyName from MstCompany").Select(Function(r) r(0)))
            ' Three save messages: two adds and one edit.
            Assert.Equal(3, driver.Messages.Where(Function(m) m = "Record saved successfully.").Count())
        End Using
    End Sub

    <Fact>
    Public Sub CompanyNeedsAUniqueNameVatNumberHmrcLoginAndAWholeEcLogin()
        Using driver As New MessageBoxCloser
            TestData.LoginAsAdmin()
            ' Creating Acme through NewCompany produces the first "Record saved successfully." in
            ' the list below.
            NewCompany("Acme Ltd")
            Dim frm As New frmCompanyMaster
            frm.Show()
            ' This name differs from Acme Ltd only in case and is still refused as a duplicate.
            FillCompany(frm, "acme ltd")
            frm.btnSave.PerformClick()
            ' Before each case, FillCompany refills the form and then one required field is
            ' blanked, so each click shows exactly one message.
            FillCompany(frm, "Beta Ltd")
            frm.txtVatRegNo.Text = ""
            frm.btnSave.PerformClick()
            FillCompany(frm, "Beta Ltd")
            frm.txtHRMCUserName.Text = ""
            frm.btnSave.PerformClick()
            FillCompany(frm, "Beta Ltd")
            frm.txtHRMCPassword.Text = ""
            frm.btnSave.PerformClick()
            FillCompany(frm, "Beta Ltd")
            ' An EC user name without an EC password is refused. A postcode without a user name is
            ' refused too, so any part of the EC login requires the rest.
            frm.txtEcUserName.Text = "ec"
            frm.btnSave.PerformClick()
            frm.txtEcUserName.Text = ""
            frm.txtEcPostCode.Text = "AB1 2CD"
            frm.btnSave.PerformClick()
            Assert.Equal({"Record saved successfully.", "Company name already exists.", "Please enter VAT registration number.", "Please enter user name for HMRC VAT login.",
                          "Please enter password for HMRC VAT login.", "Please enter password for HMRC EC Sales login.", "Please enter user name for HMRC EC Sales login."}, driver.Messages)
            ' With the EC user name, password and submitter filled in, the save succeeds.
            frm.txtEcUserName.Text = "ec"
            frm.txtEcPassword.Text = "ecpw"
            frm.txtSubmitterName.Text = "Ann"
            frm.btnSave.PerformClick()
            Assert.Equal("Record saved successfully.", driver.Last)
        End Using
        ' SQLite's || joins the three stored values with spaces for a single comparison.
        Assert.Equal("ec AB1 2CD Ann", TestData.Query("select cECUserName || ' ' || cPostCode || ' ' || cSubmitterName from MstCompany where cCompanyName = 'Beta Ltd'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub CompanyAuditLogListsChangesExportsAndPreviews()
        Using driver As New MessageBoxCloser
            Dim main = Behind(TestData.LoginAsAdmin())
            NewCompany("Acme Ltd")
            Dim companies As frmManageCompany = Open(main, "VAT Company")
            ' The export file goes under the test root.
            Dim file As String = Path.Combine(TestData.Root, "audit.xls")
            Dim rows As Integer, preview As String = Nothing
            ' The save-file dialog gets the export path typed into its location box.
            driver.OnShown(Of frmSaveFileDialog)(Sub(f) Find(f, "txtLocation").Text = file, "btnOK")
            ' A plain Form handler records the caption of the window that opens on preview, then
            ' closes it.
            driver.OnShown(Of Form)(Sub(f)
                                        preview = f.Text
                                        f.Close()
                                    End Sub)
            ' Everything happens inside the audit form's handler: count the rows, export, preview,
            ' then exit.
            driver.OnShown(Of frmCompanyAudit)(Sub(f)
                                                   rows = f.gvCompany.RowCount
                                                   f.BarExportExcel.PerformClick()
                                                   f.BarPrintPreview.PerformClick()
                                                   f.BarbtnExit.PerformClick()
                                               End Sub)
            companies.BarbtnAuditLog.PerformClick()
            ' One audit row for the one company added.
            Assert.Equal(1, rows)
            Assert.Equal("Data successfully saved.", driver.Last)
            ' The exported file contains the company name.
            Assert.Contains("Acme Ltd", IO.File.ReadAllText(file))
            Assert.NotNull(preview)
        End Using
    End Sub

    <Fact>
    Public Sub UsersAddEditAndDeleteButNotTheAdministratorOrAUserInUse()
        Using driver As New MessageBoxCloser(DialogResult.Yes)
            Dim main = Behind(TestData.LoginAsAdmin())
            Dim users As frmManageAgents = Open(main, "Users")
            driver.OnShown(Of frmAgentMaster)(Sub(f)
                                                  ' A new user is offered ID 2, the next after the
                                                  ' administrator.
                                                  Assert.Equal("2", f.txtAgentID.Text)
                                                  f.txtAgentName.Text = "Ann Clerk"
                                                  f.txtUserName.Text = "ann"
                                                  f.txtPassword.Text = "pw"
                                                  f.txtConfirmPassword.Text = "pw"
                                                  f.btnSave.PerformClick()
                                              End Sub)
            users.barbtnAdd.PerformClick()
            Assert.Equal("New User successfully added.", driver.Last)
            Assert.Equal(2, users.gvManageAgent.RowCount)
            ' Row 1 is the new user.
            users.gvManageAgent.FocusedRowHandle = 1
            driver.OnShown(Of frmAgentMaster)(Sub(f)
                                                  f.txtAgentName.Text = "Ann Smith"
                                                  f.btnSave.PerformClick()
                                              End Sub)
            users.barbtnEdit.PerformClick()
            Assert.Equal("User information successfully updated.", driver.Last)
            ' Editing only the name leaves the stored password working.
            Assert.True(New clsManageAgent().Authenticate("ann", "pw"))
            ' Linking user 2 to a company makes that user in use, so the delete is refused.
            TestData.Query("insert into TrnAgentCompany (FK_AgentID, FK_CompanyID) values (2, 1)")
            users.gvManageAgent.FocusedRowHandle = 1
            users.barbtnDelete.PerformClick()
            Assert.Equal("Record cannot deleted since it is used.", driver.Last)
            ' With the link removed, the same user deletes.
            TestData.Query("delete from TrnAgentCompany")
            users.barbtnDelete.PerformClick()
            Assert.Equal("Record deleted successfully.", driver.Last)
            ' Row 0 is the administrator, which can never be deleted.
            users.gvManageAgent.FocusedRowHandle = 0
            users.barbtnDelete.PerformClick()
            Assert.Equal("You cannot delete system administrator.", driver.Last)
            ' Only the administrator's row remains.
            Assert.Equal(New Object() {"admin"}, TestData.Rows("select cUserName from MstAgent").Select(Function(r) r(0)))
        End Using
    End Sub

    <Fact>
    Public Sub UserNeedsItsFieldsAConfirmedPasswordAndAUniqueIdAndUserName()
        Using driver As New MessageBoxCloser
            TestData.LoginAsAdmin()
            ' IsNewAgent is set so the form validates and saves as a new user.
            Dim frm As New frmAgentMaster With {.IsNewAgent = True}
            frm.Show()
            ' Each click fills one more field and shows the next message. The order is: user name,
            ' login name, password, confirmation, a duplicate user name, then ID 1, which the
            ' administrator already holds.
            frm.btnSave.PerformClick()
            frm.txtAgentName.Text = "Ann Clerk"
            frm.btnSave.PerformClick()
            frm.txtUserName.Text = "Admin"
            frm.btnSave.PerformClick()
            frm.txtPassword.Text = "pw"
            frm.btnSave.PerformClick()
            frm.txtConfirmPassword.Text = "pw"
            frm.btnSave.PerformClick()
            frm.txtAgentID.Text = "1"
            frm.btnSave.PerformClick()
            Assert.Equal({"Please specify User name.", "User Name should not be blank." & Environment.NewLine & "Please specify user name.",
                          "Password should not be blank." & Environment.NewLine & "Please specify password.", "Password and confirm password do not match.",
                          "User Name is already present.", "User ID is already present." & Environment.NewLine & "Please enter unique User ID."}, driver.Messages)
            ' An empty ID gets its own message, spelled as the program spells it.
            frm.txtAgentID.Text = ""
            frm.btnSave.PerformClick()
            Assert.Equal("Please enter unique USer ID.", driver.Last)
        End Using
        ' None of these attempts saved a row.
        Assert.Equal(1, TestData.Query("select * from MstAgent").Rows.Count)
    End Sub

    <Fact>
    Public Sub AssignUserToCompanyAndRemoveIt()
        Using driver As New MessageBoxCloser(DialogResult.Yes)
            Dim main = Behind(TestData.LoginAsAdmin())
            AddUser("ann", 0)
            NewCompany("Acme Ltd")
            Dim assigned As frmManageAgentsToComapany = Open(main, "Assign User to Company")
            ' Three clicks: nothing chosen, then a user but no company, then both, which saves.
            driver.OnShown(Of frmAssignCompanyToAgentMaster)(Sub(f)
                                                                 f.btnAssign.PerformClick()
                                                                 ' Ann is the second agent, with ID 2; the lookup
                                                                 ' value is Long, as SQLite returns it.
                                                                 f.lkpAgent.EditValue = 2L
                                                                 f.btnAssign.PerformClick()
                                                                 f.chkListCompanies.SetItemChecked(0, True)
                                                                 f.btnAssign.PerformClick()
                                                             End Sub)
            assigned.barbtnAddAgent.PerformClick()
            ' The first message comes from NewCompany, the last from the successful assignment.
            Assert.Equal({"Record saved successfully.", "Please select User.", "Please select company.", "Record saved successfully."}, driver.Messages)
            Assert.Equal("ann Acme Ltd", assigned.gvAgentCompany.GetRowCellValue(0, "cAgentCompanyName") & " " & assigned.gvAgentCompany.GetRowCellValue(0, "cCompanyName"))
            ' Deletes the focused row, the only one.
            assigned.barbtnDeleteAgent.PerformClick()
            Assert.Equal("Record deleted successfully.", driver.Last)
            Assert.Equal(0, assigned.gvAgentCompany.RowCount)
        End Using
        Assert.Equal(0, TestData.Query("select * from TrnAgentCompany").Rows.Count)
    End Sub

    <Fact>
    Public Sub ManagePermissionsAreWhatTheUsersMainWindowEnables()
        Using driver As New MessageBoxCloser
            Dim main = Behind(TestData.LoginAsAdmin())
            AddUser("manager", 1)
            AddUser("clerk", 0)
            Dim permissions As frmAssignAgentScreen = Open(main, "Manage Permissions")
            Dim lookup As DataTable = permissions.lkpAgent.Properties.DataSource
            ' The lookup offers only the clerk. The administrator and the flag-1 manager are not
            ' listed.
            Assert.Equal(New Object() {"clerk"}, lookup.Rows.Cast(Of DataRow).Select(Function(r) r("cUserName")))
            ' Selecting the clerk fills the groups of screen check lists.
            permissions.lkpAgent.EditValue = lookup.Rows(0)("PK_AgentID")
            ' Maps each group's caption to the checked list that is its first child control.
            Dim lists = permissions.flowScreens.Controls.Cast(Of Control).ToDictionary(Function(g) g.Text, Function(g) CType(g.Controls(0), DevExpress.XtraEditors.CheckedListBoxControl))
            Assert.Equal({"Administration", "Manage VAT Submission", "Manage EC Sales List", "Reports"}, lists.Keys)
            ' Checking Administration item 5 and Reports item 1 is what later enables VAT Company
            ' and VAT Returns Overdue Report for the clerk.
            lists("Administration").SetItemChecked(5, True)
            lists("Reports").SetItemChecked(1, True)
            permissions.btnSave.PerformClick()
            Assert.Equal("Permissions saved successfully.", driver.Last)
            ' Logging in as the clerk after saving shows only the granted screens plus Licence
            ' Agreement.
            Assert.Equal("VAT Company,VAT Returns Overdue Report,Licence Agreement", Enabled(Behind(Login("clerk", "pw"))))
        End Using
    End Sub
End Class
