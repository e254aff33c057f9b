' Activates the add-in against a remote activation server. Register decides whether to show the
' unregistered form so the user can type a key, or to activate a stored key silently; the key is
' then passed to RegisterWithRENRAVEL. That function sends an encrypted, semicolon-delimited
' request, splits the decrypted reply and writes the outcome into the shared g_Parameters and
' g_RegMode globals. A False return leaves the add-in unregistered.
Option Compare Text

Imports CysaNex.CollabAddin

Module modCollabReg
    Private Const modCollabReg_marker As String = "^*|modCollabReg.bas,$Revision: 13 $,$Date: 11/13/15 3:34p $|"

#If Vers <> "CA" Then

    ''' <summary>
    ''' Positions of fields in the split, decrypted reply. Only RsltIndx (4) and AltLogoLcns (5) are
    ''' read here.
    ''' </summary>
    Public Enum Rtn
        KeyIndx
        CspNmIndx
        StmIDIndx
        LogoCRCIndx
        RsltIndx
        AltLogoLcns
    End Enum

    ''' <summary>
    ''' blnRgstrBtn forces the key-entry form even when a key is already stored.
    ''' </summary>
    Public Sub Register(Optional ByVal blnRgstrBtn As Boolean = False)

        Dim objfrmUnrgstrd As New frmUnrgstrd

        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then

            ' And binds tighter than Or, so the form shows when there is no stored key and
            ' strRgstrDAA is "0", or whenever blnRgstrBtn is True.
            If (g_Parameters.Key = String.Empty And g_Parameters.strRgstrDAA = "0" Or blnRgstrBtn = True) Then
              objfrmUnrgstrd.lblMsg.Text = "Enter the Upgrade Key and select Activate to activate this add-in." & Environment.NewLine & Environment.NewLine & _
        " Once activated, you can add your Logo/Link to emails/invitations." & _
        Environment.NewLine & Environment.NewLine & "You can get an Upgrade Key at " & _
        g_Parameters.CSPWebSite & "/" & g_Parameters.RgstrtnPg
              objfrmUnrgstrd.txtKey.Text = g_Parameters.Key
              objfrmUnrgstrd.txtKey.Visible = True
              objfrmUnrgstrd.lblKey.Visible = True
              objfrmUnrgstrd.cmdRgstr.Visible = True
              objfrmUnrgstrd.cmdCntn.Visible = True
              objfrmUnrgstrd.pctrLgo.Visible = True
              objfrmUnrgstrd.chkRgstrDAA.Checked = CBool(g_Parameters.strRgstrDAA)
              objfrmUnrgstrd.chkRgstrDAA.Visible = True
              objfrmUnrgstrd.ShowDialog()
              ' CheckState converts to 1 when checked and 0 when unchecked. This value is read
              ' back by the CBool call above the next time the form opens.
              g_Parameters.strRgstrDAA = CInt(objfrmUnrgstrd.chkRgstrDAA.CheckState)
              objfrmUnrgstrd.Close()
            ElseIf (g_Parameters.Key <> String.Empty) Then
                ' A stored key is activated again without showing any form.
                RegisterWithRENRAVEL(g_Parameters.Key)
            End If

        Else
            MsgBoxMsg("You must be connected to the internet to activate the add-in.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the server answers OK and g_Parameters.Write succeeds. Every other
    ''' outcome shows a message and returns False.
    ''' </summary>
    Public Function RegisterWithRENRAVEL(ByVal strThisKey As String) As Boolean

        Dim strRgstrtn As String
        Dim strRgstrRqst As String
        Dim strRsltAry() As String
        Dim strRslt As String
        Dim strE As String
        Dim strMsg As String = ""
        Dim strCspNm As String = ""
        Dim strThisCsp As String
        Dim strOrCsp As String
        Dim strOSErr As String
        Dim intI As Integer
        Dim strSOAResponse As String
        Dim objCrypto As cls_Crypto


        strCspNm = g_Parameters.CSPName
        strE = "1"
        objCrypto = New cls_Crypto


        ' Request fields are key, provider name, system id, logo CRC, the "1" flag, display-logo
        ' CRC and display logo, each ending in ";". They are encrypted as one string.
        strRgstrtn = strThisKey & ";" & strCspNm & ";" & g_Parameters.SystemId & ";" & _
                     g_Parameters.LogoCRC & ";" & strE & ";" & g_Parameters.DsplyLogoCRC & _
                     ";" & g_Parameters.DsplyLogo & ";"
        With objCrypto
            strRgstrRqst = .Crypt(strRgstrtn, 10)
        End With
        ' intI = 1 allows one extra pass through CallSvc when the result text is
        ' "ConnectToRENRAVEL".
        strE = "ConnectToRENRAVEL"
        intI = 1
CallSvc:
        With New CysaNex.CollabAddin.RENRAVELRgstr
            strSOAResponse = .Register(strRgstrRqst)
        End With
        strRslt = objCrypto.Decrypt(strSOAResponse)

        If (strRslt = "") Then
            strE = "Invalid Response from Activation Server"
        Else
            ' A trailing ";" is added so Split gives a final empty element. For example,
            ' "a;b;c;d;OK" becomes six elements, so UBound is 5 and AltLogoLcns reads "".
            If Right$(strRslt, 1) <> ";" Then strRslt = strRslt & ";"
            objCrypto = Nothing
            'Split the return string on ";" 
            strRsltAry = Split(strRslt, ";")
            strE = strRsltAry(Rtn.RsltIndx)
            If strE = "OK" Then
                g_RegMode = True
                g_Parameters.Key = strThisKey
                g_Parameters.strRegistered = "1"
                ' SystemId is replaced with the current user name only after success, because the
                ' request above already used the old value.
                g_Parameters.SystemId = g_UsrNm
                ' A sixth element carries a licence value. When the provider name equals the
                ' literal below, that value goes to PrvtLbl and the display-logo licence is forced
                ' to "1". Otherwise the value becomes DsplyLogoLcns.
                If UBound(strRsltAry) > 4 Then
                    If strCspNm = "RENRAVEL Technologies, Inc." Then
                        g_Parameters.PrvtLbl = strRsltAry(Rtn.AltLogoLcns)
                        g_Parameters.DsplyLogoLcns = "1"
                        g_LogoImg = g_Parameters.DsplyLogo
                    Else
                        g_Parameters.DsplyLogoLcns = strRsltAry(Rtn.AltLogoLcns)
                    End If
                End If
                ' On a successful Write the jump reaches ShwMsg with strMsg still "", so no
                ' message is shown and the function returns True.
                If g_Parameters.Write Then GoTo ShwMsg
                MsgBoxMsg("Message ID 1002 - Unable to store the Activation information." & _
                Environment.NewLine & "The application is not activated.", vbCritical)
                g_Parameters.SystemId = ""
                g_RegMode = False
                GoTo ShwMsg
            End If
        End If

        g_RegMode = False

        strOSErr = Err.Description

        ' From here on, any runtime error jumps to Fin and returns the current g_RegMode, which
        ' was set to False above.
        On Error GoTo Fin
        ' Only for the provider name in this literal do the messages below insert the server's
        ' brand text. For every other provider the inserts stay empty.
        If strCspNm = "RENRAVEL Technologies, Inc." Then
            strThisCsp = " RENRAVEL"
            strOrCsp = " or RENRAVEL Technologies"
        Else
            strThisCsp = ""
            strOrCsp = ""
        End If
        ' Each server result string maps to a numbered user message. Any unlisted result,
        ' including "OK" after a failed Write, falls to Case Else.
        Select Case strE
            Case "ConnectToRENRAVEL"
                If intI > 0 Then
                    intI = intI - 1
                    GoTo CallSvc
                Else
                    strMsg = "Message ID 1003 - The" & strThisCsp & " Activation Server is not available, please try again later." & _
                Environment.NewLine & "The application is not activated." & Environment.NewLine & _
                 "OS Error Msg: " & Environment.NewLine & strOSErr
                End If
            Case "Invalid Product Key"
                strMsg = "Message ID 1004 - " & strThisKey & " is not a valid Key." & _
                Environment.NewLine & "The application is not activated."
            Case "Invalid System ID"
                strMsg = "Message ID 1005 - This Activation Key is in use for a different user or machine." & _
                Environment.NewLine & "It cannot be re-used."
            Case "Invalid CRC Logo"
                strMsg = "Message ID 1006 - The logo file does not match the registered logo." & _
                Environment.NewLine & "Contact your system administrator to restore the original logo file." & _
                Environment.NewLine & "The application is not activated."
            Case "License has Expired"
                strMsg = "Message ID 1009 - The license for this application has expired." & _
                Environment.NewLine & "Contact your system administrator or Conference Service Provider." & _
                Environment.NewLine & "The application is not activated."
            Case "No valid Product Key", "No valid CSP Name", "No valid CRC Logo"
                strMsg = "Message ID 1011 - The" & strThisCsp & " Activation Server could not find your Activation Key." & _
                Environment.NewLine & "Contact your administrator" & strOrCsp & " for resolution." & _
                Environment.NewLine & "The application is not activated."
            Case "No Product Key Sent", "No CSP Name Sent", "No CRC Logo Sent", "No System ID Sent", "Invalid CSP Name"
                strMsg = "Message ID 1010 - Incorrect data sent to the" & strThisCsp & " Activation Server." & _
                Environment.NewLine & "Contact your administrator" & strOrCsp & " for resolution." & _
                Environment.NewLine & "The application is not activated."
            Case "The following Error has occured: : 9  There is no row at position 0."
                strMsg = "Message ID 1007 - The" & strThisCsp & " Activation Server could not find your information." & _
                Environment.NewLine & "Contact your administrator" & strOrCsp & " for resolution." & _
                Environment.NewLine & "The application is not activated."
            Case Else
                strMsg = "Message ID 1008 - Activation is under development." & Environment.NewLine & _
                  "Go to www.cysanex.com to register for status updates."
        End Select

ShwMsg:
        ' Only the failure branches fill strMsg, so a successful activation shows nothing.
        If strMsg <> "" Then MsgBoxMsg(strMsg, vbCritical)

Fin:
        Return g_RegMode

    End Function

#End If

End Module
