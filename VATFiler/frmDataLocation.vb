' Lets the user pick the folder that holds the SQLite database file and the folder for XML files,
' then saves both. On load, the text boxes are filled from the application config file and then
' overwritten from registry values, or from fixed defaults when a key is missing. Saving checks
' both folders, creating them if needed, and writes them into appSettings. It then moves the files
' from the old database folder into the new one, records the paths and connection string under
' HKEY_LOCAL_MACHINE, and reloads config and registry so the shared settings in Common match what
' was saved. The old and new database folders are form-level state shared by load, Browse and
' save.
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Net
Imports System.IO
Imports System.Xml
Imports System
Imports DevExpress.XtraEditors
Public Class frmDataLocation
    ''' <summary>
    ''' Folder the database files are moved out of on save. It is set at load from the
    ''' registry-backed text box, or by the first Browse if still empty.
    ''' </summary>
    Dim OldVATDBPath As String = String.Empty
    ''' <summary>
    ''' Filled only at save time from the trimmed text box; it serves as both the move target and
    ''' the stored registry value.
    ''' </summary>
    Dim NewVATDBPath As String = String.Empty

#Region "Set datasource path"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim strPath As String = txtDataSource.Text.Trim
        ' SelectedPath keeps its earlier value on cancel, and this dialog instance is shared
        ' with the XML Browse button, so a cancel leaves everything as it was.
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Return
        ' An OK with an empty SelectedPath restores the typed text and also makes it the move
        ' source, replacing any earlier value.
        If FolderBrowserDialog1.SelectedPath = String.Empty Then
            txtDataSource.Text = strPath
            OldVATDBPath = strPath
        Else
            txtDataSource.Text = FolderBrowserDialog1.SelectedPath
            ' Only the first Browse records the text from before browsing as the source, so
            ' browsing to A and then to B still moves files from the original folder.
            If OldVATDBPath = String.Empty Then OldVATDBPath = strPath
        End If
    End Sub

    Private Sub btnBrowseXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseXML.Click
        'Set XmlPath in textbox
        Dim strXMLPath As String = txtXmlPath.Text.Trim

        ' Only SelectedPath decides the outcome here, and it still holds the last folder chosen in
        ' this shared dialog from either Browse button.
        FolderBrowserDialog1.ShowDialog()
        If FolderBrowserDialog1.SelectedPath = String.Empty Then
            txtXmlPath.Text = strXMLPath
        Else
            txtXmlPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: datasource blank, datasource not creatable, XML blank, XML not
    ''' creatable. Only the first failure is shown. A passing check leaves both folders on disk.
    ''' Config, file move, registry and reload then run in that order, and an exception stops the
    ''' later steps, so the config can already be saved when a registry write fails.
    ''' </summary>
    Private Sub btnSaveSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveSettings.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'Check whether datasource path blank or not and Save datasource path in config file
            If txtDataSource.Text = String.Empty Then
                XtraMessageBox.Show("Please set datasource path.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf CheckalidPath(txtDataSource.Text.Trim) = False Then
                XtraMessageBox.Show("Please enter proper datasource path.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If txtXmlPath.Text = String.Empty Then
                    XtraMessageBox.Show("Please select path to store XML files.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf CheckalidPath(txtXmlPath.Text.Trim) = False Then
                    XtraMessageBox.Show("Please enter proper XML folder path.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    'Set datasource path
                    SetDataSourcePath()
                    ' The text box value wins over the last Browse, so a typed path becomes the move target
                    ' here. OldVATDBPath then comes from the form load or the first Browse.
                    NewVATDBPath = txtDataSource.Text.Trim()
                    'Copy database file from current location to new location
                    CopyDatabaseFileToDetination(OldVATDBPath, NewVATDBPath)
                    'Save datasource and xml path value in window registry
                    SaveVATDBPath_XMLFilePath_And_SQLiteConnectionString_In_WindowsRegistry(NewVATDBPath, txtXmlPath.Text.Trim())
                    'Load Defaults
                    LoadDefaultsettings()
                    'Read values from window registry.
                    ReadValuesFromWindowsRegistry()
                    XtraMessageBox.Show("Settings saved sucessfully.", Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            ' Failures from the config or registry writes end up here and leave the form open.
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the URL body and treats it as valid only if its UTF-8 text contains the lowercase
    ''' substring "xml". A response starting "&lt;?xml" passes, while an HTML page without that text
    ''' fails. Any download or network exception returns False instead of propagating.
    ''' </summary>
    Function CheckWebService(ByVal URL As String) As Boolean
        Dim isValid As Boolean = False
        Dim ws As WebClient = Nothing
        Dim buffer As Byte()
        Dim content As String

        Try
            ws = New WebClient()
            buffer = ws.DownloadData(URL)
            content = System.Text.Encoding.UTF8.GetString(buffer)
            If content.IndexOf("xml") > -1 Then
                isValid = True
            End If
            Return isValid
        Catch ex As Exception
            Return isValid
        Finally
            If ws IsNot Nothing Then ws.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the folder exists or can be created. A creation error is swallowed and the
    ''' result is judged by checking again, so an empty string, bad characters or missing rights all
    ''' return False. With no declared return type, the result is an Object holding a Boolean.
    ''' </summary>
    Public Function CheckalidPath(ByVal strpath As String)
        Try
            If Not IO.Directory.Exists(strpath) Then
                Try
                    IO.Directory.CreateDirectory(strpath)
                Catch
                End Try
                If Not IO.Directory.Exists(strpath) Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Updates three appSettings entries, each matched by its key attribute with the first match
    ''' winning. Keys missing from the file are not added. Every child of appSettings needs a key
    ''' attribute, or the lookup throws and the save handler shows the error. Common is updated in
    ''' memory at once; a folder of D:\Data gives "Data Source = D:\Data\OnlineVATDB.db3".
    ''' </summary>
    Private Function SetDataSourcePath() As Boolean
        Dim xmlDoc As System.Xml.XmlDocument = New XmlDocument
        Dim objCMN As Common = New Common
        Try
            xmlDoc.Load(Application.StartupPath & "\" & Common._applicationConfigFile)
            Dim xmlNode As XmlNode = xmlDoc.SelectSingleNode("configuration/appSettings")
            For Each node As XmlNode In xmlNode
                If node.Attributes("key").Value = "_dataSource" Then
                    ' The config receives the untrimmed text, while Common gets the trimmed value.
                    node.Attributes("value").Value = txtDataSource.Text
                    Common._dataSource = txtDataSource.Text.Trim
                    Exit For
                End If
            Next node
            For Each nodes As XmlNode In xmlNode
                If nodes.Attributes("key").Value = "_sqliteConnectionString" Then
                    nodes.Attributes("value").Value = "Data Source = " & txtDataSource.Text.Trim & "\OnlineVATDB.db3"
                    Common._sqliteConnectionString = "Data Source = " & txtDataSource.Text.Trim & "\OnlineVATDB.db3"
                    Exit For
                End If
            Next nodes

            For Each nodess As XmlNode In xmlNode
                If nodess.Attributes("key").Value = "_XMLPath" Then
                    nodess.Attributes("value").Value = txtXmlPath.Text.Trim
                    Exit For
                End If
            Next nodess

            ' The save path is the executing assembly's location with .config appended, which is
            ' built separately from the startup-folder path loaded above.
            xmlDoc.Save(System.Reflection.Assembly.GetExecutingAssembly().Location & ".config")
        Catch ex As Exception
            Throw ex
        Finally
            xmlDoc = Nothing
            objCMN = Nothing
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The registry is read after the config file, so its values win in the text boxes.
    ''' OldVATDBPath is captured afterwards, so it holds the registry value or the built-in default.
    ''' </summary>
    Private Sub frmDefaultSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            'Load Defaults
            LoadDefaultsettings()
            'Read values from window registry.
            ReadValuesFromWindowsRegistry()
            OldVATDBPath = txtDataSource.Text.Trim()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Common._applicationName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads appSettings into the text boxes and Common. The _sqliteConnectionString key only needs
    ''' to exist, because its stored value is ignored and the string is rebuilt from the datasource
    ''' text box.
    ''' </summary>
    Private Sub LoadDefaultsettings()
        Dim xmlDoc As System.Xml.XmlDocument = New XmlDocument
        Dim dt As New DataTable
        Dim objCMN As Common = New Common
        Dim _hmrcconfig As String = ""
        Dim _hmrcstatusconfig As String = ""
        Dim _isLive As String = ""
        Try
            'Load xml file to xmlDoc object 
            xmlDoc.Load(Application.StartupPath & "\" & Common._applicationConfigFile)
            'get appsettings Node inner xml
            Dim xmlNode As XmlNode = xmlDoc.SelectSingleNode("configuration/appSettings")

            For Each node As XmlNode In xmlNode
                If node.Attributes("key").Value = "_dataSource" Then
                    txtDataSource.Text = node.Attributes("value").Value
                    Exit For
                End If
            Next node

            For Each nodes As XmlNode In xmlNode
                If nodes.Attributes("key").Value = "_sqliteConnectionString" Then
                    Common._sqliteConnectionString = "Data Source = " & txtDataSource.Text.Trim & "\OnlineVATDB.db3"
                    Exit For
                End If
            Next nodes

            For Each nodess As XmlNode In xmlNode
                If nodess.Attributes("key").Value = "_XMLPath" Then
                    Common._XMLPath = nodess.Attributes("value").Value
                    txtXmlPath.Text = nodess.Attributes("value").Value
                    Exit For
                End If
            Next nodess

            For Each nodess As XmlNode In xmlNode
                If nodess.Attributes("key").Value = "_IsLive" Then
                    _isLive = nodess.Attributes("value").Value
                    Exit For
                End If
            Next nodess

            ' "0" selects the test gateway and any other non-empty value selects live. If _IsLive
            ' is absent or blank, the gateway addresses in Common are left as they were.
            If _isLive.Trim <> "" Then
                If _isLive.Trim = "0" Then
                    _hmrcconfig = "_TestHMRCSubmitURL"
                    _hmrcstatusconfig = "_TestHMRCCheckURL"
                    Common._HMRCSubmitPath = "https://test-transaction-engine.tax.service.gov.uk/submission"
                    Common._HMRCCheckPath = "https://test-transaction-engine.tax.service.gov.uk/poll"
                Else
                    _hmrcconfig = "_LiveHMRCSubmitURL"
                    _hmrcstatusconfig = "_LiveHMRCCheckURL"
                    Common._HMRCSubmitPath = "https://transaction-engine.tax.service.gov.uk/submission"
                    Common._HMRCCheckPath = "https://transaction-engine.tax.service.gov.uk/poll"
                End If
                ' A gateway address key present in the config takes the place of the default.
                Common._HMRCSubmitPath = If(xmlNode.SelectSingleNode("add[@key='" & _hmrcconfig & "']/@value")?.Value, Common._HMRCSubmitPath)
                Common._HMRCCheckPath = If(xmlNode.SelectSingleNode("add[@key='" & _hmrcstatusconfig & "']/@value")?.Value, Common._HMRCCheckPath)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            xmlDoc = Nothing
            objCMN = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Moves each top-level file of the source folder into the destination under the same name and
    ''' leaves subfolders alone. A missing source folder moves nothing. The first failing file ends
    ''' the loop, so the files after it stay behind. An "already exists" error is ignored silently
    ''' and any other error is shown, but neither reaches the caller, so the save goes on.
    ''' </summary>
    Private Sub CopyDatabaseFileToDetination(ByVal pSourcePath As String, ByVal pDestinationPath As String)
        Try
            If Not (pDestinationPath = String.Empty) Or Not (pDestinationPath = Nothing) Then
                If IO.Directory.Exists(pSourcePath) Then
                    Dim di As New IO.DirectoryInfo(pSourcePath)
                    Dim diTarget As New IO.DirectoryInfo(pDestinationPath)

                    For Each fi As IO.FileInfo In di.GetFiles()
                        fi.MoveTo(IO.Path.Combine(diTarget.FullName, fi.Name))
                    Next
                End If
            End If
        Catch exception As Exception
            If exception.Message.Contains("already exists.") Then
                'Do nothing
            Else
                XtraMessageBox.Show(exception.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes three string values, each in its own subkey under SOFTWARE, and creates a subkey when
    ''' it is missing. Any failure, such as lacking Windows rights, is rethrown unchanged to the
    ''' save handler.
    ''' </summary>
    Private Sub SaveVATDBPath_XMLFilePath_And_SQLiteConnectionString_In_WindowsRegistry(ByVal pVATDBPath As String, ByVal pXMLPath As String)
        Try
            ' This demand covers code access security only. Writing under HKEY_LOCAL_MACHINE still
            ' needs Windows rights, and a failure is passed on to the caller, which shows it and
            ' stops the save.
            Dim regPermission As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_LOCAL_MACHINE\\SOFTWARE\\")
            regPermission.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_LOCAL_MACHINE\\SOFTWARE\\")
            regPermission.Demand()
            Dim _keyVATDBPath As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\LanviRia\\VATDBPath")
            If Not _keyVATDBPath Is Nothing Then
                _keyVATDBPath.SetValue("VATDBPath", pVATDBPath)
                _keyVATDBPath.Close()
            End If

            Dim _keyXMLPath As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\LanviRia\\XMLPath")
            If Not _keyXMLPath Is Nothing Then
                _keyXMLPath.SetValue("XMLPath", pXMLPath)
                _keyXMLPath.Close()
            End If

            ' Built the same way as in the config, so C:\DB gives "Data Source =
            ' C:\DB\OnlineVATDB.db3".
            Dim _sqliteConnectionString As String = "Data Source = " & pVATDBPath.Trim & "\OnlineVATDB.db3"
            Dim _keySQLiteConnString As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\\LanviRia\\SQLiteConnString")
            If Not _keySQLiteConnString Is Nothing Then
                _keySQLiteConnString.SetValue("SQLiteConnString", _sqliteConnectionString)
                _keySQLiteConnString.Close()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Reads back the three registry values, falling back to fixed folders on C: when a subkey is
    ''' missing. A subkey that exists without its value yields an empty string through
    ''' Convert.ToString. The datasource only updates the text box, while the XML path and
    ''' connection string also update Common. Errors are shown here and not passed on, so the save
    ''' handler still reports success.
    ''' </summary>
    Private Sub ReadValuesFromWindowsRegistry()
        Try
            Dim regPermission As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_LOCAL_MACHINE\\SOFTWARE\\")
            regPermission.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_LOCAL_MACHINE\\SOFTWARE\\")
            regPermission.Demand()

            Dim vRegkeyVATDBPath As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\\LanviRia\\VATDBPath", False)
            If Not vRegkeyVATDBPath Is Nothing Then
                txtDataSource.Text = Convert.ToString(vRegkeyVATDBPath.GetValue("VATDBPath"))
            Else
                txtDataSource.Text = "C:\Lanviria\OnlineVAT\VATDB\"
            End If

            Dim vRegkeyXMLPath As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\\LanviRia\\XMLPath", False)
            If Not vRegkeyXMLPath Is Nothing Then
                txtXmlPath.Text = Convert.ToString(vRegkeyXMLPath.GetValue("XMLPath"))
                Common._XMLPath = txtXmlPath.Text.Trim
            Else
                txtXmlPath.Text = "C:\Lanviria\OnlineVAT\XML\"
                Common._XMLPath = "C:\Lanviria\OnlineVAT\XML\"
            End If

            Dim vRegkeySQLiteConnString As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\\LanviRia\\SQLiteConnString", False)
            If Not vRegkeySQLiteConnString Is Nothing Then
                Common._sqliteConnectionString = Convert.ToString(vRegkeySQLiteConnString.GetValue("SQLiteConnString"))
            Else
                Common._sqliteConnectionString = "Data Source = C:\Lanviria\OnlineVAT\VATDB\\OnlineVATDB.db3"
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
