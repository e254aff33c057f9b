' Registers the add-in by sending a message to a SOAP web service and returns the service's reply,
' or an empty string when registration does not succeed. The constructor builds the endpoint
' address and binding once, and every client created later reuses them. Register first goes
' through the system default proxy with the logged-on user's credentials. If the proxy answers
' with HTTP 407, it hands off to AuthViaPrxy, which asks for proxy details and retries until
' success or Cancel. Both paths call the service through CallReg, and both replace
' WebRequest.DefaultWebProxy, a process-wide setting that stays changed after they return.
Option Strict On
Option Explicit On

Imports System
Imports System.Net
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.ServiceModel

Public Class RENRAVELRgstr
    Implements IJCSRgstr

    Const Rgstr_marker As String = "^*|Rgstr.vb,$Revision: 1 $,$JustDate:  8/30/14 $|"
    ''' <summary>
    ''' These three are set only in the constructor and are shared by every client built in Register
    ''' and AuthViaPrxy.
    ''' </summary>
    Private MyEndPntAdrs As EndpointAddress
    Private MyUri As Uri
    Private MyBndng As BasicHttpBinding
    ''' <summary>
    ''' prepare to contact webservice
    ''' </summary>
    Public Sub New()
        MyUri = New Uri("http://www.addinservice.example/addinservice.asmx")
        MyEndPntAdrs = New EndpointAddress(MyUri)
        MyBndng = New BasicHttpBinding
        ' This is process-wide: request bodies are sent at once instead of first waiting for a
        ' 100-Continue reply.
        Net.ServicePointManager.Expect100Continue = False
    End Sub
    ''' <summary>
    ''' call webservice to register, return its reply
    ''' </summary>
    Public Function Register(ByVal RgstrMsg As String) As [String] Implements IJCSRgstr.Register
        Dim jcssqlhsvc As jcsnwsvc.JCSOAddinServiceSoapClient
        Dim RtrnMsg As String = ""
        Dim defaultproxy As IWebProxy = WebRequest.DefaultWebProxy
        ' Takes the proxy address the system default proxy picks for the service URI, so default
        ' credentials can be attached to it.
        Dim webserviceproxy As WebProxy = New WebProxy(defaultproxy.GetProxy(MyUri))
        webserviceproxy.UseDefaultCredentials = True
        ' Replaces the default proxy for the whole process, not just for this call.
        WebRequest.DefaultWebProxy = webserviceproxy
        jcssqlhsvc = New jcsnwsvc.JCSOAddinServiceSoapClient(MyBndng, MyEndPntAdrs)
        Try
            RtrnMsg = CallReg(jcssqlhsvc, RgstrMsg)
            jcssqlhsvc.Close()
        Catch PrtclEx As ProtocolException
            ' InStr returns 0 when "(407)" is absent, so only a proxy-authentication failure
            ' reaches the retry path.
            If PrtclEx.InnerException IsNot Nothing AndAlso InStr(PrtclEx.InnerException.Message, "(407)", CompareMethod.Text) <> 0 Then
                ' The first client is closed before retrying, because AuthViaPrxy builds its own
                ' clients.
                jcssqlhsvc.Close()
                RtrnMsg = AuthViaPrxy(RgstrMsg)
            Else
                MsgBox("Protocol Exception on Activation: " + PrtclEx.ToString)
                jcssqlhsvc.Close()
            End If
        Catch WebEx As WebException When InStr(WebEx.Message, "407", CompareMethod.Text) <> 0
            ' Mono's HTTP channel reports the 407 as a WebException, not as a ProtocolException.
            jcssqlhsvc.Close()
            RtrnMsg = AuthViaPrxy(RgstrMsg)
        Catch ex2 As Exception
            MsgBox("Exception on Activation: " + ex2.ToString)
            ' Abort rather than Close, since Close on a faulted channel can throw again. RtrnMsg
            ' stays empty, so the caller gets "".
            jcssqlhsvc.Abort()
        End Try

        Return RtrnMsg
    End Function
    ''' <summary>
    ''' The service call without the calling thread's SynchronizationContext: Mono's HTTP channel
    ''' can post its completion to the WinForms context of the thread that this synchronous call
    ''' blocks, which then waits until the call times out.
    ''' </summary>
    Private Function CallReg(ByVal jcssqlhsvc As jcsnwsvc.JCSOAddinServiceSoapClient, ByVal RgstrMsg As String) As String
        ' The saved context is restored in Finally, so it is back in place even when the call
        ' throws into Register's handlers.
        Dim objCtx As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
        System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            Return jcssqlhsvc.JCSOAddinReg(RgstrMsg)
        Finally
            System.Threading.SynchronizationContext.SetSynchronizationContext(objCtx)
        End Try
    End Function
    ''' <summary>
    ''' Authenticate with Proxy. Display Forms to collect information.
    ''' </summary>
    Friend Function AuthViaPrxy(ByVal RgstrMsg As String) As String

        Dim DoLoop As Boolean = True
        Dim RtrnMsg As String = ""
        ' One form is reused across retries, so its fields keep what the user typed last time.
        Dim PrxyFrm As New frmLgIn
        While DoLoop
            PrxyFrm.ShowDialog()
            If PrxyFrm.bOK Then
                Dim ProxyAddress As String = PrxyFrm.txtAddress.Text
                Dim ProxyDomain As String = PrxyFrm.txtDmn.Text
                Dim ProxyPort As Int32
                ' With DoLoop still True, Continue While shows the dialog again, e.g. for port
                ' text "80a".
                If Not Int32.TryParse(PrxyFrm.txtPrt.Text, ProxyPort) Then
                    MsgBox("Proxy Error: port must be a number")
                    Continue While
                End If
                Dim Proxyusername As String = PrxyFrm.UsernameTextBox.Text
                Dim Proxypassword As String = PrxyFrm.PasswordTextBox.Text
                Dim MyWebProxy As New System.Net.WebProxy(ProxyAddress, ProxyPort)
                MyWebProxy.Credentials = New System.Net.NetworkCredential(Proxyusername, Proxypassword, ProxyDomain)
                ' The entered proxy and credentials become the process default for later requests
                ' too.
                WebRequest.DefaultWebProxy = MyWebProxy
                Dim jcssqlhsvc As jcsnwsvc.JCSOAddinServiceSoapClient
                jcssqlhsvc = New jcsnwsvc.JCSOAddinServiceSoapClient(MyBndng, MyEndPntAdrs)
                Try
                    RtrnMsg = CallReg(jcssqlhsvc, RgstrMsg)
                    jcssqlhsvc.Close()
                    DoLoop = False
                Catch ex3 As Exception
                    ' Unwraps at most two levels of inner exception, so the message shown is
                    ' closer to the real network error.
                    Dim PrxyErr As Exception = ex3
                    If PrxyErr.InnerException IsNot Nothing Then PrxyErr = PrxyErr.InnerException
                    If PrxyErr.InnerException IsNot Nothing Then PrxyErr = PrxyErr.InnerException
                    MsgBox("Proxy Error: " + PrxyErr.Message)
                    ' After a failure the loop runs again and shows the form for new details.
                    jcssqlhsvc.Abort()
                End Try
            Else
                ' Cancel ends the loop. RtrnMsg is set only on success, so Cancel returns "".
                DoLoop = False
            End If
        End While

        ' OK and Cancel only hide the form, so it is closed and disposed here.
        PrxyFrm.Close()
        PrxyFrm.Dispose()
        Return RtrnMsg
    End Function

End Class
