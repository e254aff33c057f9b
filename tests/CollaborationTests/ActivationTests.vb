Imports System.Net
Imports System.Windows.Forms
Imports CysaNex.CollabAddin
Imports CysaNex.CollaborationAddin

''' <summary>
''' The activation library (003): RENRAVELRgstr.Register against the activation stand-in, which
''' always refuses, reached through the proxy setting.
''' </summary>
Public Class ActivationTests

    ''' <summary>
    ''' Builds the registration token the tests send: a semicolon-separated request encrypted with
    ''' cls_Crypto.Crypt. Crypt gives a different token on each call, so each test gets its own.
    ''' </summary>
    Private Function Request() As String
        Return New cls_Crypto().Crypt("TESTKEY;Test CSP;user1;ABC123;1;;;", 10)
    End Function

    <Fact>
    Public Sub RegisterReturnsTheRefusalThroughTheProxySetting()
        Dim objServer As New ActivationServer.ActivationServer
        ' intPort is whatever Start returns, and both the proxy setting and the login form are
        ' pointed at it.
        Dim intPort As Integer = objServer.Start(0)
        Try
            ' Register is meant to reach the server only through the process-wide default proxy,
            ' so the port goes here and not into a URL.
            WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", intPort)
            Dim strReply As String = New RENRAVELRgstr().Register(Request())
            ' The reply decrypts to semicolon-separated fields. The first echoes the request's
            ' first field, and the fifth carries the refusal text.
            Dim strFields() As String = Split(New cls_Crypto().Decrypt(strReply), ";")
            Assert.Equal("TESTKEY", strFields(0))
            Assert.Equal("Invalid Product Key", strFields(4))
        Finally
            ' Stopped in Finally so that a failed assert does not leave the listener running.
            objServer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ProxyLoginOn407RetriesThroughTheProxyTheFormNames()
        Dim objServer As New ActivationServer.ActivationServer
        ' The overload with a user and password makes the server demand proxy credentials.
        ' ProxyRefusals counts the requests it turns away.
        Dim intPort As Integer = objServer.Start(0, "proxyuser", "secret")
        ' FormAnswerer fills the form Register shows (frmLgIn) with the proxy address, port,
        ' domain and the same credentials, then presses OK so that Register can retry.
        Dim objAnswerer As New FormAnswerer(Sub(objForm)
                                                Dim objLgIn As frmLgIn = CType(objForm, frmLgIn)
                                                objLgIn.txtAddress.Text = "127.0.0.1"
                                                objLgIn.txtPrt.Text = intPort.ToString
                                                objLgIn.txtDmn.Text = "WORKGROUP"
                                                objLgIn.UsernameTextBox.Text = "proxyuser"
                                                objLgIn.PasswordTextBox.Text = "secret"
                                                objLgIn.OK.PerformClick()
                                            End Sub)
        Try
            WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", intPort)
            Dim strReply As String = New RENRAVELRgstr().Register(Request())
            ' Exactly one login form is shown, so the retry with those credentials must go through
            ' without a second prompt.
            Assert.Equal(1, objAnswerer.Shown.Count)
            Assert.True(objServer.ProxyRefusals >= 1)
            Assert.Equal("Invalid Product Key", Split(New cls_Crypto().Decrypt(strReply), ";")(4))
        Finally
            objAnswerer.Dispose()
            objServer.Stop()
        End Try
    End Sub

End Class
