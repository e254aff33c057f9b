Imports System.Net
Imports System.Windows.Forms
Imports CysaNex.CollabAddin
Imports CysaNex.CollaborationAddin

''' <summary>
''' The activation library (003): RENRAVELRgstr.Register against the activation stand-in, which
''' always refuses, reached through the proxy setting.
''' </summary>
Public Class ActivationTests

    Private Function Request() As String
        Return New cls_Crypto().Crypt("TESTKEY;Test CSP;user1;ABC123;1;;;", 10)
    End Function

    <Fact>
    Public Sub RegisterReturnsTheRefusalThroughTheProxySetting()
        Dim objServer As New ActivationServer.ActivationServer
        Dim intPort As Integer = objServer.Start(0)
        Try
            WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", intPort)
            Dim strReply As String = New RENRAVELRgstr().Register(Request())
            Dim strFields() As String = Split(New cls_Crypto().Decrypt(strReply), ";")
            Assert.Equal("TESTKEY", strFields(0))
            Assert.Equal("Invalid Product Key", strFields(4))
        Finally
            objServer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ProxyLoginOn407RetriesThroughTheProxyTheFormNames()
        Dim objServer As New ActivationServer.ActivationServer
        Dim intPort As Integer = objServer.Start(0, "proxyuser", "secret")
        Dim intShown As Integer = 0
        Dim objTimer As New Timer With {.Interval = 200}
        AddHandler objTimer.Tick, Sub()
                                      For Each objForm As Form In Application.OpenForms
                                          Dim objLgIn As frmLgIn = TryCast(objForm, frmLgIn)
                                          If objLgIn IsNot Nothing AndAlso objLgIn.Visible Then
                                              intShown += 1
                                              objLgIn.txtAddress.Text = "127.0.0.1"
                                              objLgIn.txtPrt.Text = intPort.ToString
                                              objLgIn.txtDmn.Text = "WORKGROUP"
                                              objLgIn.UsernameTextBox.Text = "proxyuser"
                                              objLgIn.PasswordTextBox.Text = "secret"
                                              objLgIn.OK.PerformClick()
                                              Exit For
                                          End If
                                      Next
                                  End Sub
        objTimer.Start()
        Try
            WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", intPort)
            Dim strReply As String = New RENRAVELRgstr().Register(Request())
            Assert.Equal(1, intShown)
            Assert.True(objServer.ProxyRefusals >= 1)
            Assert.Equal("Invalid Product Key", Split(New cls_Crypto().Decrypt(strReply), ";")(4))
        Finally
            objTimer.Stop()
            objServer.Stop()
        End Try
    End Sub

End Class
