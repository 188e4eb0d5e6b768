
''' <summary>
''' Two xUnit fixtures. The first checks that an LM built with a test name reports a
''' never-registered module as unregistered, returns -1 from MatchKey for a key that does not match,
''' and returns False from Register for malformed input. The second sets frmProxySettings' private
''' text boxes by reflection and calls its OK handler directly. It checks that a bad port or address
''' shows a message and leaves proxy Nothing, while valid input builds an http proxy address.
''' </summary>
Public Class LMTests
    <Fact>
    Public Sub ModuleNeverRegisteredIsRefused()
        Dim lm As New LM("VATFilerTests")
        lm.ProductVersion = "1.2.3.4"
        Assert.False(lm.IsModuleRegistered("NeverRegistered"))
    End Sub

    <Fact>
    Public Sub KeyThatDoesNotMatchIsRefused()
        Dim lm As New LM("VATFilerTests")
        Assert.Equal(-1, lm.MatchKey("0123456789ABCDEF#VATFiler#30"))
        Assert.False(lm.Register("not-a-key"))
    End Sub
End Class

Public Class ProxySettingsTests
    ''' <summary>
    ''' The handler is invoked through reflection instead of a button click, so only btnOk_Click's
    ''' own logic runs.
    ''' </summary>
    Private Function Submit(ip As String, port As String, closer As MessageBoxCloser) As frmProxySettings
        Dim frm As New frmProxySettings
        frm.Show()
        CType(GetPrivate(frm, "txtIPAddress"), TextBox).Text = ip
        CType(GetPrivate(frm, "txtPort"), TextBox).Text = port
        CallPrivate(frm, "btnOk_Click", frm, EventArgs.Empty)
        Return frm
    End Function

    <Fact>
    Public Sub InvalidPortOrAddressShowsErrorAndLeavesNoProxy()
        Using closer As New MessageBoxCloser
            Dim frm = Submit("127.0.0.1", "80a", closer)
            Assert.Equal("Port is not valid", closer.Last)
            Assert.Null(frm.proxy)
            ' 70000 is numeric but above the highest TCP port, 65535, so it is still refused.
            frm = Submit("127.0.0.1", "70000", closer)
            Assert.Equal("Port is not valid", closer.Last)
            Assert.Null(frm.proxy)
            frm = Submit("not-an-address", "8080", closer)
            Assert.Equal("IPAddress is not valid", closer.Last)
            Assert.Null(frm.proxy)
        End Using
    End Sub

    <Fact>
    Public Sub ValidAddressAndPortFillProxy()
        Using closer As New MessageBoxCloser
            Dim frm = Submit("127.0.0.1", "3128", closer)
            Assert.Empty(closer.Messages)
            ' The address and port become an http URI with a trailing slash.
            Assert.Equal(New Uri("http://127.0.0.1:3128/"), frm.proxy.Address)
        End Using
    End Sub
End Class
