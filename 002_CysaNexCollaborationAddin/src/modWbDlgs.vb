Option Compare Text
Option Explicit On
Imports System.Windows.Forms

''' <summary>
''' Dialog logic for the web conference button. Only one button instance at a time can own the
''' shared g_objWD. Every server call sends its XML as the xml query value of a GET to HstNm.
''' </summary>
Module modWbDlgs

#Region "Public Const"
    Private Const modWbDlgs_marker As String = "^*|modWbDlgs.bas,$Revision: 5 $,$Date: 9/05/13 10:21p $|"

    'standard responses from the Web Conference Server
    Private Const WbWrngRspns As _
        String = "Invalid response from the Web Conference Server." & vbCrLf & "Server Response = "
#End Region 'Public Const
#Region "DoWD:Event procedure for click action on Web Conference icon"
    ''' <summary>
    ''' Opens the web conference dialog for the active inspector's item. On close it writes the
    ''' chosen code to the item's PC property or deletes that property. While g_objWD belongs to
    ''' another button instance, this item gets message 8005 instead.
    ''' </summary>
    Public Sub DoWD(ByVal BtnInstncId As Integer,
                             ByVal ThsHndl As Long,
                             ByVal UsingWordMail As Boolean,
                             ByVal BtnIndx As Integer)
        Dim strPrtcpntCd As String = ""
        Dim strOTPrtcpntCd As String = ""
        Dim ThsMlItm As Microsoft.Office.Interop.Outlook.MailItem = Nothing
        Dim ThsApntmntItm As Microsoft.Office.Interop.Outlook.AppointmentItem = Nothing
        Dim bCntnu As Boolean = True
        Dim bIsAppInspctr As Boolean = False
        If TypeOf GlobalDeclarations.m_oApp.ActiveInspector().CurrentItem Is  _
                    Microsoft.Office.Interop.Outlook.AppointmentItem Then
            ThsApntmntItm = GlobalDeclarations.m_oApp.ActiveInspector().CurrentItem
            bIsAppInspctr = True
        ElseIf TypeOf GlobalDeclarations.m_oApp.ActiveInspector().CurrentItem Is  _
                    Microsoft.Office.Interop.Outlook.MailItem Then
            ThsMlItm = GlobalDeclarations.m_oApp.ActiveInspector().CurrentItem
        Else
            ' Items other than mail and appointments are ignored, and g_objWD is left untouched.
            Exit Sub
        End If

        If Not g_objWD Is Nothing Then
            ' If the same button instance reopens its dialog, its earlier g_objWD state is kept.
            ' Any other instance is refused.
            If g_objWD.BtnInstncId <> BtnInstncId Then
                bCntnu = False
            End If
        Else
            g_objWD = New clsWD
            ' The permanent code always comes from row 18 of this button's column in
            ' CBButtonArray.
            g_objWD.PrmntPrtcpntCd = ParametersINI.CBButtonArray(CBBIndxPrtcpntCd, BtnIndx)
            g_objWD.PrtcpntCdindx = 0 'presets to permanent participant code
            g_objWD.BtnInstncId = BtnInstncId
            g_objWD.FrmNw = True 'assume new until proven otherwise
            If bIsAppInspctr Then
                If ThsApntmntItm.UserProperties("PC") IsNot Nothing Then
                    'what is in the propertybag for this meeting
                    'Is the same as the permanent
                    'Assume all is good
                    If ThsApntmntItm.UserProperties("PC").Value.ToString <> g_objWD.PrmntPrtcpntCd Then
                        g_objWD.OTPrtcpntCd = ThsApntmntItm.UserProperties("PC").Value.ToString
                        g_objWD.PrtcpntCdindx = 1
                    End If
                    g_objWD.FrmNw = False
                Else
                    ' A missing PC property is created empty here so that the Item("PC") writes
                    ' and deletes after the dialog find it.
                    ThsApntmntItm.UserProperties.Add("PC",
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText, False)
                End If
            Else
                If ThsMlItm.UserProperties("PC") IsNot Nothing Then
                    'what is in the propertybag for this meeting
                    ' Is the same as the permanent
                    'Assume all is good
                    If ThsMlItm.UserProperties("PC").Value.ToString <> g_objWD.PrmntPrtcpntCd Then
                        g_objWD.OTPrtcpntCd = ThsMlItm.UserProperties("PC").Value.ToString
                        g_objWD.PrtcpntCdindx = 1
                    End If
                    g_objWD.FrmNw = False
                Else
                    ThsMlItm.UserProperties.Add("PC",
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText, False)
                End If
            End If
        End If
        If bCntnu Then
            Dim m_frmWD As New frmWD
            If g_objWD.FrmNw Then
                'This Is a new call that has come from an unsaved meeting w/o current settings
                m_frmWD.btnCncl.Tag = "CANCEL" 'Keep from being called from CMDBR till form closes
                m_frmWD.btnOK.Tag = "NEW"
                m_frmWD.btnRmv.Enabled = False
                ' Cleared now so the next click on this item opens in replace mode with Remove
                ' enabled.
                g_objWD.FrmNw = False
            Else
                m_frmWD.btnOK.Tag = "REPLACE"
                m_frmWD.btnCncl.Tag = "IGNORE"
                m_frmWD.btnRmv.Enabled = True
            End If
            m_frmWD.ShowDialog()
            m_frmWD.Close()
            ' Both conditions are evaluated. The property is deleted only on an unload with
            ' g_LineChanges equal to 3.
            If g_objWD.Unld And g_LineChanges = 3 Then
                If bIsAppInspctr Then
                    ThsApntmntItm.UserProperties.Item("PC").Delete()
                Else
                    ThsMlItm.UserProperties.Item("PC").Delete()
                End If
            End If
            ' Dropping g_objWD frees the function for other items. Otherwise it stays held by this
            ' button instance.
            If g_objWD.Unld Then
                'User Selected remove the Web Conference Info and also the globe
                g_objWD = Nothing
            Else
                Dim strPrtcpntCdVl As String 'this is to get the value
                'of the active setting (personal or one time) 
                'and set the property bag to that value!
                If g_objWD.PrtcpntCdindx = 0 Then
                    strPrtcpntCdVl = g_objWD.PrmntPrtcpntCd
                Else
                    strPrtcpntCdVl = g_objWD.OTPrtcpntCd
                End If
                'Set the userproperty as being the current setting
                If bIsAppInspctr Then
                    ThsApntmntItm.UserProperties.Item("PC").Value = strPrtcpntCdVl
                Else
                    ThsMlItm.UserProperties.Item("PC").Value = strPrtcpntCdVl
                End If
            End If
        Else
            'Since Web Conference data is in use in another email do not proceed
            If bIsAppInspctr Then
                Call MsgBoxMsg("Message ID 8005 - Another Item is using the Web Conference Function." & Environment.NewLine &
                "Or you have already added the Web Conference Information to the Item." & Environment.NewLine &
                "Send or Close the other Item or remove the current" & Environment.NewLine &
                "Web Conference Information and try again.",
                             MsgBoxStyle.Information)
            Else
                Call MsgBoxMsg("Message ID 8005 - Another Item is using the Web Conference Function." & Environment.NewLine &
                "Send or Close the other Item and try again.",
                             MsgBoxStyle.Information)
            End If
            g_LineChanges = 0
        End If
    End Sub
#End Region
#Region "onWDbtnOKClick:Action for OK button on WebConference form"
    ''' <summary>
    ''' Copies the dialog choice and both text boxes into g_objWD. It records 1 (new) or 2 (replace)
    ''' in g_LineChanges. It always returns True: a failed server update shows message 8001 inside
    ''' the call, but the OK still goes through.
    ''' </summary>
    Public Function onWDbtnOKClick(ByVal m_frmWD As frmWD) As Boolean
        Dim tmpWDObj As clsWD = g_objWD
        'Always call this since it can Not call itself cause OTPrtcpntCd must be set
        If m_frmWD.optPrmntPrtcpntCd.Checked Then
            tmpWDObj.PrtcpntCdindx = 0
        Else
            tmpWDObj.PrtcpntCdindx = 1
        End If
        tmpWDObj.PrmntPrtcpntCd = m_frmWD.txtPrmntPrtcpntCd.Text
        ' With the permanent option chosen the one-time box has been cleared, so this stores an
        ' empty one-time code.
        tmpWDObj.OTPrtcpntCd = m_frmWD.txtOneTmPrtcpntCd.Text
        ' Only drops the local alias; the values stay on g_objWD.
        tmpWDObj = Nothing
        If m_frmWD.btnOK.Tag.ToString = "NEW" Then
            g_LineChanges = 1
        Else
            g_LineChanges = 2
        End If
        If g_objWD.PrtcpntCdindx = 1 Then
            Call DoUpdateAllocatedConference()
        End If
        onWDbtnOKClick = True
    End Function
#End Region
#Region "onWDFormLoad:Form Load Event for WebConference"
    Public Sub onWDFormLoad(ByVal m_frmWD As frmWD)
        'we must have a current participant cd to proceed so disable OK Button
        If g_objWD.PrtcpntCdindx = -1 Then
            m_frmWD.btnOK.Enabled = False
        ElseIf g_objWD.PrtcpntCdindx = 0 Then
            m_frmWD.optPrmntPrtcpntCd.Checked = True
        Else
            m_frmWD.optOneTmPrtcpntCd.Checked = True
        End If
        ' .NET fills the checked option's box through its Click when it takes the focus as the
        ' form opens; Mono raises no such Click, so the box is filled here.
        If g_objWD.PrtcpntCdindx <> -1 Then onOptPrtcpntCd_Click(g_objWD.PrtcpntCdindx, m_frmWD)
    End Sub
#End Region
#Region "DoAllocateConference: Allocate Conference and Initial Participant Code"
    ''' <summary>
    ''' Requests a new one-time conference and returns its id. It returns "" when the reply lacks
    ''' result='OK'. Network errors from DownloadString propagate as exceptions.
    ''' </summary>
    Public Function DoAllocateConference() As String
        Dim DoAlloc_status As String = ""
        Dim intStr, Strt As Integer
        Dim RspnsStr, strUrl As String
        Dim WbBrwsr As System.Net.WebClient
        Dim localFilename As String

        'Use WebBrowser to send data to server and then receive it back again.
        localFilename = _
            "<WDAPI type='call' name='allocateConference'><PARAMETERS><SUBSCRIBER svc-prov='" _
            & g_objWD.SrvcPrvdr _
            & "' sec-svc-prov='' subscriber-id='' check='' passcode='' info1='' info2='' /><CONFERENCE conference-id=''/><BRAND name='" _
            & g_objWD.BrndNm _
            & "'/></PARAMETERS></WDAPI>"

        strUrl = g_objWD.HstNm & "/register/api/main.asp?xml="
        WbBrwsr = New System.Net.WebClient
        RspnsStr = WbBrwsr.DownloadString(strUrl & localFilename)
        ' InStr returns 0 when the text is absent, which converts to False. CompareMethod.Text
        ' makes the match case-insensitive.
        If InStr(RspnsStr, "result='OK'", CompareMethod.Text) Then

            ' Len("conference-id'") is 14, so adding 1 lands just past the opening quote. For
            ' example, a match at 10 gives Strt 25, the first character of the value.
            Strt = InStr(RspnsStr, "conference-id='", CompareMethod.Text) + Len("conference-id'") + 1
            intStr = InStr(Strt, RspnsStr, "'", CompareMethod.Text)
            ' there was a value so extract it
            DoAlloc_status = Mid(RspnsStr, Strt, intStr - Strt)
        Else
            'Invalid response from server
            Call MsgBoxMsg("Message ID 8000 - Invalid response from the Web Conference Server." & vbNewLine &
                "Server Response = " & RspnsStr,
                           MsgBoxStyle.Critical) '8000
        End If
        DoAllocateConference = DoAlloc_status
        WbBrwsr.Dispose()
    End Function
#End Region
#Region "DoUpdateAllocatedConference"
    ''' <summary>
    ''' Sends the report settings for the one-time conference. OTPrtcpntCd goes in as both
    ''' conference-id and access-code. Returns True only when the reply contains result='OK'.
    ''' </summary>
    Public Function DoUpdateAllocatedConference() As Boolean
        Dim RspnsStr, strEmlCBVl, strUrl As String
        ' Only Checked maps to "true"; Unchecked and Indeterminate both send "false".
        ' DoGetAllocatedConference reads this back case-insensitively.
        If g_objWD.EmlChkVlu = CheckState.Checked Then
            strEmlCBVl = "true"
        Else
            strEmlCBVl = "false"
        End If

        Dim localFilename As String = "<WDAPI type='call' name='updateAllocatedConference'><PARAMETERS><SUBSCRIBER svc-prov='" _
                & g_objWD.SrvcPrvdr _
                & "' sec-svc-prov='' subscriber-id='' check='' passcode='' info1='' info2='' /><CONFERENCE conference-id='" _
                & g_objWD.OTPrtcpntCd _
                & "'/><SESSION sendreport='" _
                & strEmlCBVl _
                & "' reportemail='" _
                & System.Security.SecurityElement.Escape(g_objWD.EmlAdrs) _
                & "' reportmemo1='" _
                & System.Security.SecurityElement.Escape(g_objWD.Mm1) _
                & "' reportmemo2='" _
                & System.Security.SecurityElement.Escape(g_objWD.Mm2) _
                & "' access-code='" _
                & g_objWD.OTPrtcpntCd _
                & "'/><BRAND name='" _
                & g_objWD.BrndNm _
                & "'/></PARAMETERS></WDAPI>"

        strUrl = g_objWD.HstNm & "/register/api/main.asp?xml="
        'Use WebBrowser to send data to server and then receive it back again.
        Dim WbBrwsr As System.Net.WebClient = New System.Net.WebClient
        RspnsStr = WbBrwsr.DownloadString(strUrl & Uri.EscapeDataString(localFilename))
        If InStr(RspnsStr, "result='OK'", CompareMethod.Text) Then
            DoUpdateAllocatedConference = True
        Else
            'Invalid response from server
            Call MsgBoxMsg("Message ID 8001 - Invalid response from the Web Conference Server." & vbNewLine &
                "Server Response = " & RspnsStr,
                           MsgBoxStyle.Critical) '8001
            DoUpdateAllocatedConference = False
        End If
        WbBrwsr.Dispose()
    End Function

#End Region
#Region "DoGetAllocatedConference:Get Alloc and populate structure info"
    ''' <summary>
    ''' Loads the report settings of the one-time conference into g_objWD. On a failed reply the
    ''' fields keep their previous values.
    ''' </summary>
    Public Sub DoGetAllocatedConference()
        Dim RspnsStr, strTrOFf, strUrl As String
        strUrl = g_objWD.HstNm & "/register/api/main.asp?xml="
        Dim localFilename As String = "<WDAPI type='call' name='getAllocatedConference'><PARAMETERS><SUBSCRIBER svc-prov='" _
                & g_objWD.SrvcPrvdr _
                & "' sec-svc-prov='' subscriber-id='' check='' passcode='' info1='' info2='' /><CONFERENCE conference-id='" _
                & g_objWD.OTPrtcpntCd _
                & "'/><BRAND name='" _
                & g_objWD.BrndNm _
                & "'/></PARAMETERS></WDAPI>"

        'Use WebBrowser to send data to server and then receive it back again.
        Dim WbBrwsr As System.Net.WebClient = New System.Net.WebClient
        RspnsStr = WbBrwsr.DownloadString(strUrl & localFilename)
        If InStr(RspnsStr, "result='OK'", CompareMethod.Text) Then
            strTrOFf = FndInStr("sendreport", RspnsStr)
            ' The comparison is case-insensitive under Option Compare Text. A missing attribute
            ' returns "" and unchecks the box.
            If strTrOFf = "true" Then
                g_objWD.EmlChkVlu = CheckState.Checked
            Else
                g_objWD.EmlChkVlu = CheckState.Unchecked
            End If
            g_objWD.EmlAdrs = FndInStr("reportemail", RspnsStr)
            g_objWD.Mm1 = FndInStr("reportmemo1", RspnsStr)
            g_objWD.Mm2 = FndInStr("reportmemo2", RspnsStr)
        Else
            'Invalid response from server
            Call MsgBoxMsg("Message ID 8002 - Invalid response from the Web Conference Server." & vbNewLine &
                "Server Response = " & RspnsStr,
                           MsgBoxStyle.Critical) '8002
        End If
        WbBrwsr.Dispose()
    End Sub
#End Region
#Region "DoRemoveAllocatedConference"
    ''' <summary>
    ''' Asks the server to remove the one-time conference named by OTPrtcpntCd.
    ''' </summary>
    Public Function DoRemoveAllocatedConference() As Boolean
        Dim RspnsStr, strUrl As String

        strUrl = g_objWD.HstNm & "/register/api/main.asp?xml="
        'Use WebBrowser to send data to server and then receive it back again.
        Dim localFilename As String = "<WDAPI type='call' name='removeAllocatedConference'><PARAMETERS><SUBSCRIBER svc-prov='" _
            & g_objWD.SrvcPrvdr _
            & "' sec-svc-prov='' subscriber-id='' check='' passcode='' info1='' info2='' /><CONFERENCE conference-id='" _
            & g_objWD.OTPrtcpntCd _
            & "'/><BRAND name='" _
            & g_objWD.BrndNm _
            & "'/></PARAMETERS></WDAPI>"

        Dim WbBrwsr As System.Net.WebClient = New System.Net.WebClient
        RspnsStr = WbBrwsr.DownloadString(strUrl & localFilename)
        DoRemoveAllocatedConference = True
        DoRemoveAllocatedConference = False
        WbBrwsr.Dispose()
    End Function
#End Region
#Region "FndInStr:Find data in Response String"
    ''' <summary>
    ''' Returns the quoted value after the first case-insensitive occurrence of ThsTxt anywhere in
    ''' the string. Returns "" when ThsTxt is absent.
    ''' </summary>
    Public Function FndInStr(ByVal ThsTxt As String, ByVal ThsStr As String) As String
        Dim RtrnVl As String = ""
        Dim intStrt As Integer = InStr(ThsStr, ThsTxt, CompareMethod.Text)
        If intStrt Then
            ' Skips the name plus the =' that follows it. For example, "sendreport" found at 1
            ' gives 1 + 10 + 2 = 13, the first character of the value.
            intStrt = intStrt + Len(ThsTxt) + 2
            Dim intEnd As Integer = InStr(intStrt, ThsStr, "'", CompareMethod.Text)
            If intEnd > 0 Then
                RtrnVl = Mid(ThsStr, intStrt, intEnd - intStrt)
            Else
                ' Without a closing quote the rest of the string is returned.
                RtrnVl = Mid(ThsStr, intStrt)
            End If
        End If
        ' The reply is XML, so entities such as &amp; are turned back into their characters.
        FndInStr = System.Net.WebUtility.HtmlDecode(RtrnVl)
    End Function
#End Region
#Region "onOptPrtcpntCd_Click: Click Action for the Participant Code choices"
    ''' <summary>
    ''' Handles the permanent option (0) or the one-time option (any other value). Any choice
    ''' enables OK.
    ''' </summary>
    Public Sub onOptPrtcpntCd_Click(ByVal Indx As Integer, ByVal m_frmWd As frmWD)
        Dim tmpWDObj As clsWD = g_objWD
        m_frmWd.btnOK.Enabled = True
        If Indx = 0 Then
            m_frmWd.frmPrmnt.Enabled = True
            m_frmWd.txtPrmntPrtcpntCd.Text = tmpWDObj.PrmntPrtcpntCd
            ' Only the text box is cleared. The one-time code in g_objWD stays for switching back,
            ' but OK will store the empty box.
            m_frmWd.txtOneTmPrtcpntCd.Text = ""
            m_frmWd.frmOT.Enabled = False
        Else
            ' A code is allocated once per g_objWD. An empty result from a failed allocation
            ' leaves the field blank, so the next click tries again.
            If Trim(tmpWDObj.OTPrtcpntCd) = "" Then
                tmpWDObj.OTPrtcpntCd = DoAllocateConference()
            End If
            'Set the screen up so user can disable the dialog
            'and Not use the web conference
            m_frmWd.frmOT.Enabled = True
            m_frmWd.txtOneTmPrtcpntCd.Text = tmpWDObj.OTPrtcpntCd
            m_frmWd.frmPrmnt.Enabled = False
        End If
        'populate structure for active participant code
        tmpWDObj = Nothing
    End Sub
#End Region
End Module
