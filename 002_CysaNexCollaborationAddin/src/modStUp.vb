Option Compare Text
Option Explicit On
'*******************************************************************************************************************************
'* File:    modStUp.vb
'* Module:  modStUp
'*
'* Contains variables and subroutines to handle plug-in first time setup
'*
'*******************************************************************************************************************************

Friend Module modStUp

    Private Const modStUp_marker As String = "^*|modStUp.vb,$Revision: 69 $,$Date: 12/28/15 7:14p $|"
    '*******************************************************************************************************************************
    '* Sub:  ShwWlcm
    '*
    '* Show the Welcome Message
    '*******************************************************************************************************************************
    Friend Sub ShwWlcm()
        Dim s As String = ""
        Dim frm As frmStUp

        ' Construct the welcome message
        s = g_colUITextValues.getTextString("strWlcmTxt")
        ' For this configured CSP name the welcome form is never shown.
        If ParametersINI.g_Parameters.CSPName = "SylaBex Ltd" Then
            Exit Sub
        End If
        ' With no welcome text, no form is created.
        If s = "" Then
            Exit Sub
        End If

        frm = New frmStUp
        s = Replace(s, "#NewLine#", System.Environment.NewLine)
        With frm
            If Not Dir(ParametersINI.g_DataFolder & "\images\ca499x58.bmp") = "" Then
                .imgLgo.Image = Image.FromFile(ParametersINI.g_DataFolder & "\images\ca499x58.bmp")
            End If
            .lblInstrctns.Visible = False
            .lblWlcm.Text = s
            .lblWlcm.Visible = True
            .btnOK.Text = "Next >"
            ' The Cancel button is hidden, so Next takes its place.
            .btnOK.Left = .btnCncl.Left
            .btnCncl.Visible = False
            .Text = g_colUITextValues.getTextString("strMsgTxt")
            .chkDAA.Visible = False
        End With
        ShwMsgMdl(frm)
        frm.Close()
    End Sub
    '*******************************************************************************************************************************
    '* Sub:  HndlStUpBtn_Click
    '*******************************************************************************************************************************
    Public Sub HndlStUpBtn_Click(Optional ByVal DsplyWlcmFrm As Boolean = False)
        Dim s As String = ""
        Dim idx As Integer
        Dim xIdx As Integer
        Dim strVrblFldNm As String = ""
        Dim blnSbstnVrbls As Boolean

        '---------------------------------------------------------------------------------------------------
        ' Convert the string value for Substitution variables to a boolean
        '
        If ParametersINI.g_Parameters.EditAccess = "1" Then blnSbstnVrbls = True Else blnSbstnVrbls = False

        ' Show the welcome message.  The variable is used to signify this is the first time this routine is called
        If DsplyWlcmFrm Then
            ShwWlcm()
        End If

        Dim frm = New frmStUp

        With frm
            ' Set the form title and the setup instructions
            .lblWlcm.Visible = False
            .Text = g_colUITextValues.getTextString("strfrmStUpTtl")
            s = g_colUITextValues.getTextString("CSPStUpInstrctns")
            s = Replace(s, "#NewLine#", System.Environment.NewLine)
            .lblInstrctns.Text = s
            .lblInstrctns.Visible = True

            ' Now add the custom user controls like textboxes, checkboxes, comboboxes, etc..
            Dim cntrls As Control.ControlCollection = .Panel1.Controls
            ' Despite its name, lft is the running vertical position (Top) of the next row. Each
            ' single-line row adds 22.
            Dim lft As Integer = .lblInstrctns.Top + .lblInstrctns.Height + 10
            Dim w1 As Integer = 200
            Dim w2 As Integer
            Dim w4 As Integer = 80
            Dim lftSpce As Integer = 10
            Dim l2 As Integer
            Dim l3 As Integer
            Dim strLbl As Label
            Dim strTxtBx As TextBox

            ' Column layout: l2 = 10 + 200 + 2 = 212. With substitution variables, l3 = 212 + 210
            ' + 2 = 424. Without them the wider 280 box ends at 492.
            l2 = lftSpce + w1 + 2
            l3 = 0

            '------------------------------------------------------------------------------------------------------------------
            ' Adjust size of text fields if Substitution variables are not being used.
            If blnSbstnVrbls = True Then
                w2 = 210
                l3 = l2 + w2 + 2
            Else
                w2 = 280
            End If

            ' Show substitution variable labels if they are enabled for this installation
            .LblSbstnVrbls.Visible = blnSbstnVrbls

            ' Add the Profile Name field label
            strLbl = New Label
            strLbl.Name = "lblName"
            strLbl.Location = New System.Drawing.Point(lftSpce, lft)
            strLbl.Width = w1
            strLbl.TextAlign = ContentAlignment.TopRight
            strLbl.Text = g_colUITextValues.getTextString("PrflNmLbl")
            cntrls.Add(strLbl)
            ' Dropping the local reference leaves the label owned by the panel's Controls.
            strLbl = Nothing

            ' Add the Profile Name Textbox
            strTxtBx = New TextBox
            strTxtBx.Name = "OLUserName"
            strTxtBx.Location = New System.Drawing.Point(l2, lft)
            strTxtBx.Width = w2
            strTxtBx.TabIndex = xIdx + 1
            strTxtBx.Text = g_objCurrentProfile.ProfilePrmtrName
            cntrls.Add(strTxtBx)
            lft += 22
            strTxtBx = Nothing

            xIdx = 0
            Do
                s = g_colUITextValues.getTextString("CSPPRMTRLBL" & xIdx)
                If s = "" Then
                    Exit Do
                End If

                strLbl = New Label
                strLbl.Name = "CSPPRMTRLBL" & xIdx
                strLbl.Location = New System.Drawing.Point(lftSpce, lft)
                strLbl.Width = w1
                strLbl.TextAlign = ContentAlignment.TopRight
                strLbl.Text = s
                cntrls.Add(strLbl)

                strTxtBx = New TextBox
                strTxtBx.Name = "CSPPRMTR" & CType(xIdx, String)
                strTxtBx.Location = New System.Drawing.Point(l2, lft)
                strTxtBx.Width = w2
                strTxtBx.TabIndex = xIdx + 1
                strTxtBx.Text = g_objCurrentProfile.getPropertyByName(strTxtBx.Name)
                cntrls.Add(strTxtBx)

                ' Build the Field Name for the substitution variable and the substitution variable label
                ' Only show and add substitution variables if enabled
                If blnSbstnVrbls = True Then
                    Dim prmtrLbl = New Label
                    prmtrLbl.Name = "lblVrbl" & xIdx
                    prmtrLbl.Location = New System.Drawing.Point(l3, lft)
                    ' The label shows the token for this field, for example "#CSPPRMTR3#", built
                    ' from the same name as the text box.
                    prmtrLbl.Text = "#" & "CSPPRMTR" & CType(xIdx, String) & "#"
                    cntrls.Add(prmtrLbl)
                End If

                lft += 22
                xIdx += 1
            Loop Until xIdx > 9

            idx = 0
            Do
                s = g_colUITextValues.getTextString("CSPLSTLBL" & idx)
                If s = "" Then
                    Exit Do
                End If

                strLbl = New Label
                strLbl.Name = "CSPLSTLBL" & idx
                strLbl.Location = New System.Drawing.Point(lftSpce, lft)
                strLbl.Width = w1
                strLbl.TextAlign = ContentAlignment.TopRight
                strLbl.Text = s
                cntrls.Add(strLbl)

                strTxtBx = New TextBox
                strTxtBx.Name = "CSPLST" & CType(idx, String)
                strTxtBx.Location = New System.Drawing.Point(l2, lft)
                strTxtBx.Size = New Size(w2, w4)
                strTxtBx.Multiline = True
                strTxtBx.ScrollBars = ScrollBars.Both
                strTxtBx.WordWrap = False
                ' After the parameter loop, xIdx holds the number of parameter fields (up to 10),
                ' so the list boxes follow them in tab order.
                strTxtBx.TabIndex = idx + xIdx

                ' This is tricky -- if we move this setting (new line substitution) to the OK button click handler
                ' then the newline substitution variable is lost when the user goes back to Configuration
                s = g_objCurrentProfile.getPropertyByName(strTxtBx.Name)
                s = Replace(s, "#NewLine#", System.Environment.NewLine)
                strTxtBx.Text = s
                cntrls.Add(strTxtBx)

                ' Build the Field Name for the substitution variable and the substitution variable label
                If blnSbstnVrbls = True Then
                    Dim lstLbl = New Label
                    lstLbl.Name = "lblVrblLst" & idx
                    ' Centres the token label against the 80-pixel list box: lft + 40.
                    lstLbl.Location = New System.Drawing.Point(l3, lft + w4 / 2)
                    lstLbl.Text = "#" & "CSPLST" & CType(idx, String) & "#"
                    cntrls.Add(lstLbl)
                End If

                ' A list row takes its box height plus 2, so 82 pixels.
                lft += w4 + 2
                idx += 1
            Loop Until idx > 1
            '------------------------------------------------------------------------------------------------------------------------------------
            ' Show or hide Profile Option check box
            If g_OLVrsn >= 12 AndAlso ParametersINI.g_Parameters.ShwPrflOptnChkBx = "1" AndAlso Not g_ShowProfileBtn Then
                Dim chkBx As CheckBox
                chkBx = New CheckBox
                chkBx.Name = "chkProfileOption"
                chkBx.AutoSize = True
                chkBx.CheckAlign = ContentAlignment.TopRight
                chkBx.Text = g_colUITextValues.getTextString("PrflOptnChkBxLbl")
                chkBx.Checked = ParametersINI.g_Parameters.GetIntParameterByKey("ShwPrflBtn") = 1
                cntrls.Add(chkBx)
                ' The position is computed from the width the box has once its text is set. With
                ' the check drawn on the right, the right edge ends 16 pixels past l2.
                chkBx.Location = New System.Drawing.Point(l2 - (chkBx.Width - 16), lft)
                chkBx.Visible = True
                lft += chkBx.Height + 2
            End If

            ' If any multiline list fields were added, clear the Accept button so the Enter key can be used in them
            If idx > 0 Then
                .AcceptButton = Nothing
            End If

            ' Make the Quick Start link visible
            .LnkQckStrt.Visible = True
            .btnToList.Visible = True
            .RecipientList.Visible = True
            .lblRcpntTxt.Visible = True

            ' Populate the Recipient List field from the Current profile
            .RecipientList.Text = g_objCurrentProfile.RecipientList

            ' Position the Recipient List, the button and the recipient list instruction text field
            .btnToList.Top = lft + 2
            .RecipientList.Top = .btnToList.Top
            lft += .RecipientList.Height + 2
            .lblRcpntTxt.Top = lft
            lft += .lblRcpntTxt.Height

            ' Resize the Panel and position the final form elements and OK/Cancel buttons, resize the form if necessary
            .btnOK.Text = "OK"
            ' Sizes grow from the final lft. For example, lft = 400 gives a 415 panel and a 500
            ' form, and a 23-pixel OK button then sits at 429.
            .Panel1.Height = lft + 15
            .Height = .Panel1.Height + 85
            .btnOK.Top = .Height - (.btnOK.Height) - 48
            .btnCncl.Top = .btnOK.Top
            .LnkQckStrt.Location = New System.Drawing.Point(.LnkQckStrt.Location.X, .btnOK.Top)
        End With

        ' If CSPCstmStUp returns False, the form is never shown and g_Cancel is set instead.
        If CSPCstmStUp(frm) Then
            ShwMsgMdl(frm)
        Else
            g_Cancel = True
        End If
        ' We are done.  close the form
        frm.Close()
    End Sub
    '*******************************************************************************************************************************
    '* Sub:  CstmImg
    '*
    '* Custom setup helper function to show a custom image in the startup form if necessary
    '* Admin only has to replace the file in the data folder
    '*******************************************************************************************************************************
    Public Sub CstmImg(ByVal ThsFrm As frmStUp)
        Dim s As String = ""
        Dim cspImgFl As String

        '*********************************************************************************************
        'Show custom image if it exists
        '*********************************************************************************************
        With ThsFrm
            cspImgFl = ParametersINI.g_DataFolder & "\images\ca499x58.bmp"
            ' Dir returns an empty string when the file is absent. In that case the image is left
            ' as it was.
            If Not Dir(cspImgFl) = "" Then
                .imgLgo.Image = Image.FromFile(cspImgFl)
                .imgLgo.Visible = True
            End If
        End With
    End Sub
    '*******************************************************************************************************************************
    '* Sub:  ON_frmStUp_btnOK_Click
    '*
    '* Handles processing of the OK button click event for the Start Up form
    '*******************************************************************************************************************************
    Public Sub ON_frmStUp_btnOK_Click(ByVal ths_frmStUp As frmStUp)
        Dim Rslt As Boolean
        Dim Snippet As String = ""
        Dim cChctBx As CheckBox = Nothing
        Dim PrflNm As String = String.Empty
        Dim TmpPrflNm As String = String.Empty
        Dim AllCntrls As Control.ControlCollection
        Dim Cntrl() As Control
        Dim chCtrl As Control

        With ths_frmStUp
            AllCntrls = .Panel1.Controls
            ' Searches only the direct children of Panel1. The message below is shown when the
            ' control is missing or its text is empty.
            Cntrl = AllCntrls.Find("OLUserName", False)
            If Cntrl.Length = 1 AndAlso Cntrl(0).Text <> "" Then
                PrflNm = Cntrl(0).Text
                Rslt = CSPCstmStUpRslt(ths_frmStUp)
                If Rslt Then
                    ' Set properties first then set profile name.  We do not want to overwrite the properties when we
                    ' change the name of the profile
                    For Each chCtrl In AllCntrls
                        ' Only names of exactly "CSPPRMTR" plus one digit (length 9) or "CSPLST"
                        ' plus one digit (length 7) are saved. This skips the label controls such
                        ' as "CSPPRMTRLBL0" and "CSPLSTLBL0", and skips the "lblVrbl" labels. With
                        ' Option Compare Text the prefix test ignores case.
                        If (Left(chCtrl.Name, 8) = "CSPPRMTR" And chCtrl.Name.Length = 9) OrElse (Left(chCtrl.Name, 6) = "CSPLST" And chCtrl.Name.Length = 7) Then
                            ' Line breaks are stored as a text token. The form build turns
                            ' "#NewLine#" back into real breaks when the list boxes are filled.
                            Snippet = Replace(chCtrl.Text, System.Environment.NewLine, "#Newline#")
                            g_objCurrentProfile.setPropertyByName(chCtrl.Name, Snippet)
                        ElseIf chCtrl.Name = "RecipientList" Then
                            Snippet = chCtrl.Text
                            g_objCurrentProfile.RecipientList = Trim(Snippet)
                        ElseIf chCtrl.Name = "chkProfileOption" Then
                            cChctBx = CType(chCtrl, CheckBox)
                            If cChctBx.CheckState = CheckState.Checked Then
                                g_ShowProfileBtn = True
                                ParametersINI.g_Parameters.ShwPrflBtn = "1"
                            Else
                                g_ShowProfileBtn = False
                                ParametersINI.g_Parameters.ShwPrflBtn = "0"
                            End If
                            RbnHndlr.ResetGroups()
                        End If
                    Next
                    ' Keep the old name so updateProfile can find the stored profile before it is
                    ' renamed to PrflNm.
                    TmpPrflNm = g_objCurrentProfile.ProfilePrmtrName
                    g_objCurrentProfile.ProfilePrmtrName = PrflNm
                    ' A new profile is added once. After that its Action becomes Update, so later
                    ' saves go through updateProfile. If the add fails, Rslt is False, so RanOnce
                    ' is not written and HideForm stays False.
                    If g_objCurrentProfile.Action = ProfileAction.Add Then
                        If Not g_colProfiles.addProfile(g_objCurrentProfile, True) Then
                            Rslt = False
                        Else
                            g_objCurrentProfile.Action = ProfileAction.Update
                        End If
                    Else
                        g_colProfiles.updateProfile(TmpPrflNm, g_objCurrentProfile)
                    End If
                    If Rslt Then
                        ' RanOnce is recorded only after the profile was saved successfully.
                        ParametersINI.g_Parameters.RanOnce = "1"
                        ParametersINI.g_Parameters.Write()
                    End If
                Else
                    Rslt = False
                End If
            Else
                MsgBox("You must enter a Profile Name.")
                Rslt = False
            End If

            ' Set the value to return from this function - allows calling class to show and hide form correctly
            .HideForm = Rslt
        End With
        AllCntrls = Nothing
        Cntrl = Nothing
        cChctBx = Nothing
    End Sub
    '*******************************************************************************************************************************
    '* Sub:  ON_btnQuickStart_Click
    '*
    '* Responds to which link button the user clicks
    '*******************************************************************************************************************************
    Public Sub ON_btnQuickStart_Click()
        Exit Sub
    End Sub
    '*******************************************************************************************************************************
    '* Function:  ON_btnTo_Click
    '*
    '* Shows the Outlook select names dialog and returns the selected email addresses
    '*******************************************************************************************************************************
    Public Function ON_btnTo_Click(ByRef ThsFrm As frmStUp) As String
        Dim RcpntTxt As String = String.Empty

        Dim Rcpnts As Microsoft.Office.Interop.Outlook.Recipients
        Dim Rslts As Microsoft.Office.Interop.Outlook.SelectNamesDialog
        Dim Rcpnt As String
        Dim RcpntAry() As String

        Rslts = m_oApp.Session.GetSelectNamesDialog
        ' The button stays disabled while the dialog is open.
        ThsFrm.btnToList.Enabled = False
        Rcpnt = ThsFrm.RecipientList.Text
        ' Entries are split on ";" and trimmed, and blank entries are skipped. "a; ;b" adds two
        ' recipients.
        RcpntAry = Rcpnt.Split(";")
        For Each Rcpnt In RcpntAry
            Rcpnt = Trim(Rcpnt)
            If Not Rcpnt = String.Empty Then
                Rslts.Recipients.Add(Rcpnt)
            End If
        Next
        ' The return of Display is not checked. The list is rebuilt from the dialog's Recipients,
        ' which include the prefilled entries.
        Rslts.Display()
        Rcpnts = Rslts.Recipients
        RcpntTxt = RetrieveRecipientSMTPAddresses(Rcpnts)
        ThsFrm.btnToList.Enabled = True
        Return RcpntTxt
    End Function
    '*******************************************************************************************************************************
    '* Function:  RetrieveRecipientSMTPAddresses
    '*
    '* Takes MAPI Recipients collection and returns the recipients' email addresses bundled in a string.
    '* @param  Outlook.Recipients  Recipients  any valid outlook recipients collection
    '* @return String  contains one or more email addresses separated by ';'
    '*****************************************************************************************************************************
    Public Function RetrieveRecipientSMTPAddresses(ByVal Rcpnts As Microsoft.Office.Interop.Outlook.Recipients) As String

        Dim sb As New System.Text.StringBuilder
        Dim pa As Microsoft.Office.Interop.Outlook.PropertyAccessor
        Dim rcpnt As Microsoft.Office.Interop.Outlook.Recipient

        ' Outlook collections are indexed from 1. The separator goes before every entry except the
        ' first, and the final Trim removes the trailing space. An empty collection returns an
        ' empty string.
        For idx As Integer = 1 To Rcpnts.Count
            rcpnt = Rcpnts.Item(idx)
            pa = rcpnt.PropertyAccessor
            If rcpnt.Resolved = False Then rcpnt.Resolve()
            If idx <> 1 Then
                sb.Append("; ")
            End If
            Try
                sb.Append(pa.GetProperty("http://schemas.microsoft.com/mapi/proptag/0x39FE001E"))
            Catch ex As System.Runtime.InteropServices.COMException
                sb.Append(rcpnt.Name)
            End Try
            ' Each COM object is released inside the loop so no recipient references stay held.
            ReleaseComObject(pa) : pa = Nothing
            ReleaseComObject(rcpnt) : rcpnt = Nothing
        Next
        ' This releases the collection the caller passed in, so the caller must not use it
        ' afterwards.
        ReleaseComObject(Rcpnts)
        Rcpnts = Nothing

        Return sb.ToString.Trim
    End Function
End Module
