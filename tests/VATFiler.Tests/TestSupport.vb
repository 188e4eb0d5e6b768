
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives what the code under test opens modally while it is alive, keeping in Messages what it showed:
''' each message box is closed (or, with Answer set, given that result); the next shown form of a type
''' given to OnShown is handed to its action; any other modal form is closed, frmMessageDisplay kept as
''' "caption: text", others as "type caption". Seen holds every modal form met.
''' </summary>
Public Class MessageBoxCloser
    Implements IDisposable

    Private WithEvents timerClose As New Timer With {.Interval = 50}
    Private ReadOnly acts As New List(Of Tuple(Of Type, Action(Of Form)))
    Private failure As Exception
    Public ReadOnly Seen As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult

    Public Sub New(Optional answer As DialogResult = DialogResult.None)
        Me.Answer = answer
        timerClose.Start()
    End Sub

    ''' <summary>The next shown T is handed to act, then its button of that name (if given) is clicked; a failure closes the form and is thrown by Dispose.</summary>
    Public Sub OnShown(Of T As Form)(act As Action(Of T), Optional button As String = Nothing)
        acts.Add(Tuple.Create(GetType(T), New Action(Of Form)(Sub(f)
                                                                  Try
                                                                      act(f)
                                                                      If button IsNot Nothing Then Find(f, button).PerformClick()
                                                                  Catch ex As Exception
                                                                      failure = ex
                                                                      f.Close()
                                                                  End Try
                                                              End Sub)))
    End Sub

    Private Sub timerClose_Tick(sender As Object, e As EventArgs) Handles timerClose.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Not Seen.Add(f) Then Continue For
            Dim a = acts.Find(Function(x) x.Item1 Is f.GetType())
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(GetPrivate(f, "msgbox_text"))
                If Answer = DialogResult.None Then f.Close() Else f.DialogResult = Answer
            ElseIf a IsNot Nothing Then
                acts.Remove(a)
                f.BeginInvoke(a.Item2, f)
            Else
                Messages.Add(If(TypeOf f Is frmMessageDisplay, f.Text & ": " & CType(f, frmMessageDisplay).txtDetails.Text, f.GetType().Name & " " & f.Text))
                f.Close()
            End If
        Next
    End Sub

    Public ReadOnly Property Last As String
        Get
            Return Messages.LastOrDefault()
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timerClose.Stop()
        ' Finalizes what the test left (fonts among them) while nothing draws: Mono's libgdiplus can
        ' abort when a font is finalized during drawing.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If failure IsNot Nothing Then Throw failure
        Assert.Empty(acts)
    End Sub
End Class

Public Module Reflect
    ''' <summary>Calls a non-public method of the object.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>The form's control of that name (a designer field, whatever its access), late bound.</summary>
    Public Function Find(f As Form, name As String) As Object
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Reads a non-public field of the object.</summary>
    Public Function GetPrivate(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function
End Module

''' <summary>
''' Sets the program up as its start and its Data Location screen leave it: the CM+ host's settings
''' and database, a fresh data folder with the empty database, and the XML folder; and the steps the
''' test classes share.
''' </summary>
Public Module TestData
    Public Root As String

    Public Function NewDataFolder() As String
        Root = Path.Combine(Path.GetTempPath(), "VATFilerTests", Guid.NewGuid().ToString("N"))
        CMPlus.Setup.Main(New String() {Path.Combine(Root, "CM")})
        Dim data As String = Path.Combine(Root, "Data")
        Directory.CreateDirectory(data)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VATDB", "OnlineVATDB.db3"), Path.Combine(data, "OnlineVATDB.db3"))
        Common._dataSource = data
        Common._sqliteConnectionString = "Data Source = " & data & "\OnlineVATDB.db3"
        Common._XMLPath = Path.Combine(Root, "XML")
        Directory.CreateDirectory(Common._XMLPath)
        Return Root
    End Function

    ''' <summary>Runs a query on the program's database and returns the table.</summary>
    Public Function Query(sql As String) As DataTable
        Dim cmd = DataAccessLayer.GetCommand(Common._sqliteProviderName)
        cmd.CommandText = sql
        Dim dt = DataAccessLayer.GetTable(cmd, Common._sqliteProviderName)
        Assert.Equal("", DataAccessLayer.ErrorMessage)
        Return dt
    End Function

    ''' <summary>Logs in through frmLogin; returns the main window it opens.</summary>
    Public Function Login(name As String, password As String) As frmMainOnlineVAT
        Dim frm As New frmLogin
        frm.Show()
        frm.txtUserName.Text = name
        frm.txtPassword.Text = password
        frm.btnLogin.PerformClick()
        Return OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT
    End Function

    ''' <summary>A fresh data folder with the administrator created and logged in through frmLogin.</summary>
    Public Function LoginAsAdmin() As frmMainOnlineVAT
        NewDataFolder()
        Call New clsManageAgent().SaveAdministratorAgent("admin", "admin", "secret")
        Return Login("admin", "secret")
    End Function

    Public Function Rows(sql As String) As DataRow()
        Return Query(sql).Rows.Cast(Of DataRow).ToArray()
    End Function

    Public Function NewestID(table As String, key As String) As Integer
        Return CInt(Query("select max(" & key & ") from " & table).Rows(0)(0))
    End Function

    ''' <summary>Fills what a VAT company needs: the name, VAT number 123456789 and the HMRC login user/secret.</summary>
    Public Sub FillCompany(f As frmCompanyMaster, name As String)
        f.txtCompanyName.Text = name
        f.txtVatRegNo.Text = "123456789"
        f.txtHRMCUserName.Text = "user"
        f.txtHRMCPassword.Text = "secret"
    End Sub

    ''' <summary>Adds a VAT company through frmCompanyMaster (marked to link to a Pastel company if asked); returns its ID.</summary>
    Public Function NewCompany(name As String, Optional linked As Boolean = False) As Integer
        Dim frm As New frmCompanyMaster
        frm.Show()
        FillCompany(frm, name)
        frm.chkLinkingToSage.Checked = linked
        frm.btnSave.PerformClick()
        Return NewestID("MstCompany", "PK_CompanyID")
    End Function

    ''' <summary>Clicks the main window's navigation item; returns the form it shows.</summary>
    Public Function OpenScreen(Of T As Form)(link As String) As T
        AdminSteps.Open(OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT, link)
        Return CType(Find(OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT, "panelMain"), Control).Controls.OfType(Of T).Single()
    End Function

    ''' <summary>The path in the repository (five folders above the test assembly's).</summary>
    Public Function Repo(relative As String) As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../..", relative))
    End Function

    ''' <summary>Runs the repository's shell script with the arguments and waits for it.</summary>
    Public Sub Sh(script As String, args As String)
        Process.Start(New ProcessStartInfo("sh", script & " " & args) With {.WorkingDirectory = Repo(""), .UseShellExecute = False}).WaitForExit()
    End Sub

    ''' <summary>Starts the stand-in server stubs/NAME (built with the solution) on a free port of 127.0.0.1 and waits until it listens.</summary>
    Public Function StandIn(name As String, ByRef port As Integer) As Process
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim exe As String = Repo("stubs/" & name & "/bin/" & New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Parent.Name & "/net48/" & name & ".exe")
        Dim server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine()
        Return server
    End Function

    ''' <summary>
    ''' Has the program read its config from that file: it reads it by name from its own folder, the test
    ''' host's folder is another, so the name climbs from there to the root and down to the file.
    ''' </summary>
    Public Sub UseConfig(file As String)
        Common._applicationConfigFile = String.Concat(Enumerable.Repeat("../", 20)) & file.TrimStart("/"c)
    End Sub
End Module
