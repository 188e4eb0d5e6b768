
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes every message box that the code under test opens while it is alive, and keeps the texts
''' it showed, so a test can drive a form's own handlers under Xvfb.
''' </summary>
Public Class MessageBoxCloser
    Implements IDisposable

    Private WithEvents timerClose As New Timer With {.Interval = 50}
    Public ReadOnly Messages As New List(Of String)

    Public Sub New()
        timerClose.Start()
    End Sub

    Private Sub timerClose_Tick(sender As Object, e As EventArgs) Handles timerClose.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                frm.Close()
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
    End Sub
End Class

Public Module Reflect
    ''' <summary>Calls a non-public method of the object.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Reads a non-public field of the object.</summary>
    Public Function GetPrivate(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function
End Module

''' <summary>
''' Sets the program up as its start and its Data Location screen leave it: the CM+ host's settings
''' and database, a fresh data folder with the empty database, and the XML folder.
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

    ''' <summary>A fresh data folder with the administrator created and logged in through frmLogin.</summary>
    Public Function LoginAsAdmin(closer As MessageBoxCloser) As frmMainOnlineVAT
        NewDataFolder()
        Dim objAgent As New clsManageAgent
        objAgent.SaveAdministratorAgent("admin", "admin", "secret")
        Dim frm As New frmLogin
        frm.Show()
        frm.txtUserName.Text = "admin"
        frm.txtPassword.Text = "secret"
        frm.btnLogin.PerformClick()
        Return OnlineVATReturn.BIZ.UIHelper.frmMainOnlineVAT
    End Function
End Module
