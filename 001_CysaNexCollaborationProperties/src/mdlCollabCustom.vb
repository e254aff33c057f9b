' Checks, fills in defaults for, and saves the settings edited on a set of customization forms
' into the shared ParametersINI.g_Parameters object, reaching each form through the module-level
' references below; it also builds and edits the ribbon-group grid and provides file-version and
' error-log helpers. A caller names the form by string: ValidateData first runs
' CheckRequiredFields, then writes default captions into blank controls, and for the logo form
' hashes the logo files with CRC32 and compares them with the stored checksums. ToArray then
' copies the controls into g_Parameters, including the CRC labels that ValidateData filled.
' ToArray packs the grid's three tick columns into one integer per tab as bits 1, 2 and 4, and
' GetGridValues unpacks them when InitializeGrid builds the rows, so the row order in both must
' match. Option Compare Text makes the Select Case tests on form names and the CRC string
' comparisons case-insensitive.
Option Compare Text
Option Explicit On

Imports System.IO

''' <summary>
'''  Module for Custom Configuration Application
''' </summary>
Friend Module mdlCollabCustom
    '   ***************************************************************************
    '*    Version Control marker - included in program for version Identification  *
    '   **************************************************************************
    Private Const mdlCollabCustom_marker As String = "^*|mdlCollabCustom.bas,$Revision: 10 $,$Date: 8/16/15 4:14p $|"

    '   Custom Config Variables
    Friend RENRAVELFiles As String
    Friend g_AdminBtnIndx As Integer
    Friend g_ShowAdmin As Boolean = False

    '   Assign form variables
    Friend ofrmCstmzBtns As frmCstmzBtns
    ''' <summary>
    ''' The validating and saving methods read controls through these references without checking
    ''' for Nothing, so the matching form must already be assigned before any of them is called with
    ''' its name.
    ''' </summary>
    Friend ofrmCstmzGlblBtnVlus As frmCstmzGlblBtnVlus
    Friend ofrmCstmzCB As frmCstmzCB
    Friend ofrmCstmzLcns As CustomizeLicenseForm
    Friend ofrmCstmzLogo As frmCstmzLogo
    Friend ofrmCstmzMsg As frmCstmzMsg
    Friend ofrmCstmzUrl As frmCstmzUrl
    Friend ofrmCstmzST As frmCstmzST
    Friend ofrmCstmzWD As frmCstmzWD
    Friend ofrmPrpty As frmPrpty
    '   Enums Profile btn edit access
    Friend Enum Tab
        ''' <summary>
        ''' Each member is a distinct power of two, so several tabs can be combined in one integer
        ''' and tested by masking.
        ''' </summary>
        EmlHm = 64
        EmlCstm = 32
        AptmntHm = 16
        AptmntCstm = 8
        InbxHm = 4
        ClndrHm = 2
        ExplCstm = 1
    End Enum
    Friend Enum PrflBtnRadio
        ''' <summary>
        ''' These values 0, 1 and 2 are written by ToArray into PrflBtnRadio, ShwPrflBtn and
        ''' ShwPrflOptnChkBx; in the last two, Standard and Profile serve as off and on.
        ''' </summary>
        Standard
        Profile
        UserChoice
    End Enum

    Friend Enum ProfileAction
        Add
        Delete
        Update
    End Enum
    ''' <summary>
    ''' Bit of each ribbon group in a tab's stored value (EmailHome, InboxHome...). Each is a single
    ''' bit, so GetGridValues can test a group by masking and dividing.
    ''' </summary>
    Friend Enum ProfileGroupValues
        Group1 = 1
        Group2 = 2
        Group3 = 4
    End Enum
    ''' <summary>
    ''' Indices of frmCstmzCB's optnBtns: 0 puts each button on the command bar itself (CntrlBtn
    ''' "0"), 1 puts them in one drop-down with its own caption and tool tip (CntrlBtn "1").
    ''' </summary>
    Friend Enum CommandBarStyle As Short
        UseAdminValue = 0
        Collab = 1
    End Enum
    ''' <summary>
    '''  Does data validation on Collaboration Addin customization form
    ''' </summary>
    Public Function ValidateData(ByRef Frm As String) As Boolean

        ' The function returns True only when intFldinError ends at 1. If CheckRequiredFields
        ' fails, the function exits before any assignment, so it returns False, the default for
        ' Boolean.
        Dim objCRC32 As New CRC32
        Dim strCRC As String
        Dim strFileCRC As String
        Dim lngCRC As Long
        Dim intFldinError As Short
        Dim strFileNm As String
        Dim strDsplyLogo As String
        Dim fs As FileStream
        Dim fs1 As FileStream
        Dim fs2 As FileStream
        Dim strFldmsg As String
        Dim blnValidate As Boolean = False

        ' 1 means passing and 2 means failed, which matches the OK (1) and Cancel (2) results of
        ' MsgBox, so a user's OK/Cancel answer can be stored here directly.
        intFldinError = 1
        strFldmsg = ""
        ' Required fields are checked before any defaults are filled in, so a blank field that is
        ' required is reported rather than silently defaulted.
        If CheckRequiredFields(Frm, strFldmsg) = False Then
            MsgBox(strFldmsg, vbOKOnly, "Collaboration Addin Customization")
            Exit Function
        End If

        Select Case Frm
            Case "frmCstmzGlblBtnVlus"
                With ofrmCstmzGlblBtnVlus
                    ' Blank values are replaced in the control itself, so ToArray later saves the
                    ' default text.
                    If .txtOptnLbl.Text.Trim() = "" Then
                        .txtOptnLbl.Text = "Show Profile DropDown"
                    End If
                End With
            Case "frmCstmzCB"
                With ofrmCstmzCB
                    ' CheckRequiredFields tests the caption without trimming it, so a caption of
                    ' only spaces passes that check and is then replaced with "Collaboration"
                    ' here.
                    If Trim(.txtCntrlBtnCptn.Text) = "" Then
                        .txtCntrlBtnCptn.Text = "Collaboration"
                    End If
                    If Trim(.txtCntrlBtnTltp.Text) = "" Then
                        .txtCntrlBtnTltp.Text = "Collaboration Options"
                    End If
                    If Trim(.txtGrp1Lbl.Text) = "" Then
                        .txtGrp1Lbl.Text = "Collaboration"
                    End If
                    If Trim(.txtGrp2Lbl.Text) = "" Then
                        .txtGrp2Lbl.Text = "Collaboration"
                    End If
                    If Trim(.txtGrp3Lbl.Text) = "" Then
                        .txtGrp3Lbl.Text = "Collaboration"
                    End If
                End With
            ' Forms with no checks of their own leave intFldinError at 1 and therefore always
            ' pass.
            Case "frmCstmzLcns"
            Case "frmCstmzLogo"

                With ofrmCstmzLogo
                    ' Logo names are resolved relative to g_DataFolder; the path is built before
                    ' the blank test but used only when the name is present.
                    strFileNm = ParametersINI.g_DataFolder & "\" & Trim(.txtLogoFlNm.Text)
                    If Trim(.txtLogoFlNm.Text) = "" Then
                        MsgBox("Message ID 6000 - You must specify a Licensed Logo File Name.", vbOKOnly + vbExclamation, "Collaboration Addin for Outlook")
                        intFldinError = 2
                    Else
                        If My.Computer.FileSystem.FileExists(strFileNm) = False Then
                            MsgBox("Message ID 6001 - The Licensed Logo File cannot be found." & vbNewLine & "Check to be sure the name is spelled correctly and that it is in the User Directory.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
                            intFldinError = 2
                            MsgBox(strFileNm, vbOKOnly + vbCritical, "Collaboration Addin for Outlook")
                        Else
                            'Open and validate Logo file
                            fs = New FileStream(strFileNm, FileMode.Open, FileAccess.Read)
                            lngCRC = objCRC32.GetCrc32(fs)
                            ' Hex adds no leading zeros, so a small CRC gives fewer than 8 digits,
                            ' while Right only trims longer results, such as the 16 digits of a
                            ' negative Long. For example, 305419896 gives "12345678". The stored
                            ' LogoCRC must use the same format to match at the next comparison.
                            strFileCRC = Right(Hex(lngCRC), 8)
                            ' ToArray saves this label as LogoCRC, so after the user accepts a
                            ' changed logo with OK, its new checksum becomes the stored one.
                            .lblLogoCRC.Text = strFileCRC

                            strCRC = ParametersINI.g_Parameters.LogoCRC
                            If strFileCRC = strCRC Then
                                intFldinError = 1
                            Else
                                ' An OK answer returns 1 and lets validation go on to the next
                                ' stage; Cancel returns 2 and fails it.
                                intFldinError = MsgBox("Message ID 6003 - Caution must be exercised when changing your logo file." & vbNewLine & "If this file is registered with RENRAVEL Technologies," & vbNewLine & "the file must be re-registered before this setup is distributed to your customers." & vbNewLine & "Press OK to continue, CANCEL to return without saving the changes", vbOKCancel + vbCritical, "Collaboration Addin for Outlook")
                            End If
                            fs.Close()
                        End If
                    End If
                    If intFldinError = 1 Then
                        ' Converting the CheckState to a string gives "1" when the box is checked,
                        ' which is what CStr(CheckState.Checked) produces for the comparison
                        ' below.
                        strDsplyLogo = ofrmCstmzLogo.chkUseLogoFl.CheckState
                        strFileNm = ParametersINI.g_DataFolder & "\" & Trim(.txtDsplyLogoFlNm.Text)
                        If strDsplyLogo = CStr(CheckState.Checked) Then
                            If Trim(ofrmCstmzLogo.txtDsplyLogoFlNm.Text) = "" Then
                                MsgBox("Message ID 6004 - You must specify a Alternate Logo File Name.", vbOKOnly + vbExclamation, "Collaboration Addin for Outlook")
                                intFldinError = 2
                            Else
                                ' Dir returns "" when no file matches, which is the not-found test
                                ' used here.
                                If Dir(strFileNm, FileAttribute.Normal) = "" Then
                                    MsgBox("Message ID 6005 - The Alternate Logo File cannot be found." & vbNewLine & "Check to be sure the name is spelled correctly and that it is in the User Directory.", vbOKOnly + vbExclamation, "Collaboration Addin for Outlook")
                                    intFldinError = 2
                                Else
                                    'Open and validate Alternate Logo file
                                    fs1 = New FileStream(strFileNm, FileMode.Open, FileAccess.Read)
                                    lngCRC = objCRC32.GetCrc32(fs1)
                                    strFileCRC = Right(Hex(lngCRC), 8)
                                    ' The alternate logo's CRC is only shown, not compared with
                                    ' anything; ToArray stores it as DsplyLogoCRC.
                                    .lblDsplyLogoCRC.Text = strFileCRC
                                    fs1.Close()
                                End If
                            End If
                        End If
                    End If

                    If intFldinError = 1 Then
                        ' This stage runs whenever the earlier stages passed: the fixed logo named
                        ' in g_Parameters must exist in g_DataFolder and match its stored CRC, or
                        ' the save is refused.
                        strFileNm = ParametersINI.g_Parameters.RENRAVELLogo
                        strFileNm = ParametersINI.g_DataFolder & "\" & strFileNm
                        If Dir(strFileNm, FileAttribute.Normal) = "" Then
                            ' The OK/Cancel answer is not used, so either button leaves this
                            ' validation failed.
                            MsgBox("Message ID 6007 - The RENRAVEL Logo File cannot be found." & vbNewLine & "To continue you must restore the RENRAVEL Logo File." & vbNewLine & "Data has not been saved.", vbOKCancel + vbCritical, "Collaboration Addin Customization")
                            intFldinError = 2
                        Else
                            'Open and validate RENRAVEL logo file
                            fs2 = New FileStream(strFileNm, FileMode.Open, FileAccess.Read)
                            lngCRC = objCRC32.GetCrc32(fs2)
                            ' The stream is closed before the checksum is formatted and compared,
                            ' so the file is released on both outcomes.
                            fs2.Close()
                            strFileCRC = Right(Hex(lngCRC), 8)

                            strCRC = ParametersINI.g_Parameters.RENRAVELLogoCRC
                            If strFileCRC = strCRC Then
                                intFldinError = 1
                            Else
                                MsgBox("Message ID 6008 - You cannot change the RENRAVEL Logo File." & vbNewLine & "To continue you must restore the RENRAVEL Logo File." & vbNewLine & "Data has not been saved.", vbOKCancel + vbCritical, "Collaboration Addin Customization")
                                intFldinError = 2
                            End If
                        End If
                    End If

                End With
            Case "frmCstmzMsg"
            Case "frmCstmzUrl"
            Case Else
                ' Form names not listed above pass validation.
                intFldinError = 1
        End Select

        objCRC32 = Nothing
        If intFldinError = 1 Then
            blnValidate = True
        End If

        ValidateData = blnValidate

    End Function

    '   ********************************************
    '*    Function to check if required fields have *
    '*    been entered - return message if not      *
    '*************************************************

    Public Function CheckRequiredFields(ByRef Frm As String, ByRef FldMsg As String) As Boolean


        ' Each failed check overwrites FldMsg, so only the last missing field is reported; for
        ' example, with both logo names blank the message is "Message ID 6009 Alternate Logo File
        ' Name is a required field".
        FldMsg = ""

        Select Case Frm
            Case "frmCstmzBtns"
            Case "frmCstmzCB"
                With ofrmCstmzCB
                    ' A caption is required only when the drop-down style (index 1) is selected,
                    ' because only that style shows it.
                    If .optnBtns(CommandBarStyle.Collab).Checked Then
                        If .txtCntrlBtnCptn.Text = "" Then
                            FldMsg = "Command Bar Style Caption"
                        End If
                    End If
                End With
            Case "frmCstmzLcns"
            Case "frmCstmzLogo"
                With ofrmCstmzLogo
                    If Trim(.txtLogoFlNm.Text) = "" Then
                        FldMsg = "Licensed Logo File Name"
                    End If

                    If .chkUseLogoFl.CheckState = CheckState.Checked Then
                        If Trim(.txtDsplyLogoFlNm.Text) = "" Then
                            FldMsg = "Alternate Logo File Name"
                        End If
                    End If
                End With
            Case "frmCstmzMsg"
            Case "frmCstmzUrl"
        End Select

        ' An empty FldMsg means every required field for the named form is present.
        If FldMsg <> "" Then
            FldMsg = "Message ID 6009 " & FldMsg & " is a required field"
            CheckRequiredFields = False
        Else
            CheckRequiredFields = True
        End If

    End Function

    '   ***************************************************************************
    '*    Function to store data from form into the various arrays and            *
    '*    parameter.ini                        *
    '*************************************************************************** 

    Public Sub ToArray(ByRef Frm As String)

        Dim strTextField As String
        Dim DGProfilesRows As DataGridViewRowCollection


        ' ToArray only copies values and does no checking; the defaulted captions and the CRC
        ' labels it stores are the ones written into the controls by ValidateData.
        Select Case Frm
            Case "frmCstmzCB"

                With ofrmCstmzCB
                    strTextField = Trim(.cmbOELctn.Text)
                    ParametersINI.g_Parameters.OECmdBrNm = strTextField

                    ' When the box is checked, strTextField still holds the first location, so
                    ' both command-bar names are saved as the same value.
                    If .chkSmAbv.CheckState = CheckState.Unchecked Then

                        strTextField = Trim(.cmbWELctn.Text)
                    End If
                    ParametersINI.g_Parameters.WECmdBrNm = strTextField

                    ' Option index 0 saves "0" and index 1 saves "1"; strTextField is kept until
                    ' CntrlBtn is assigned after CBExplr.
                    If .optnBtns(CommandBarStyle.UseAdminValue).Checked Then
                        strTextField = "0"
                    Else
                        strTextField = "1"
                    End If

                    If .chkCBExplr.CheckState = CheckState.Checked Then
                        ParametersINI.g_Parameters.CBExplr = "1"
                    Else
                        ParametersINI.g_Parameters.CBExplr = "0"
                    End If
                    ParametersINI.g_Parameters.CntrlBtn = strTextField

                    ParametersINI.g_Parameters.CntrlBtnCptn = Trim(.txtCntrlBtnCptn.Text)
                    ParametersINI.g_Parameters.CntrlBtnTltp = Trim(.txtCntrlBtnTltp.Text)
                    ParametersINI.g_Parameters.CstmTbLbl = Trim(.txtCstmTbLbl.Text)
                    ParametersINI.g_Parameters.Group1Label = Trim(.txtGrp1Lbl.Text)
                    ParametersINI.g_Parameters.Group2Label = Trim(.txtGrp2Lbl.Text)
                    ParametersINI.g_Parameters.Group3Label = Trim(.txtGrp3Lbl.Text)

                    ' Row indices follow InitializeGrid's order: 0 Email Home, 1 Email Custom, 2
                    ' Appointment Home, 3 Appointment Custom, 4 Inbox Home, 5 and 6 its Open Email
                    ' and Open Appointment rows, 7 Calendar Home, 8 and 9 its sub-rows, and 10
                    ' Explorer Custom. Rows 6 and 9 are not read, because InitializeGrid derives
                    ' them from the row above.
                    DGProfilesRows = .grdGroupLocations.Rows

                    ' Each row is packed as column1 + 2*column2 + 4*column3; for example, ticks 1,
                    ' 0, 1 give 1 + 0 + 4 = 5, which GetGridValues later splits back into 1, 0, 1.
                    ParametersINI.g_Parameters.EmailHome() = CInt(DGProfilesRows.Item(0).Cells(1).Value) _
                     + (CInt(DGProfilesRows.Item(0).Cells(2).Value) * 2) _
                    + (CInt(DGProfilesRows.Item(0).Cells(3).Value) * 4)

                    ParametersINI.g_Parameters.EmailCustom() = CInt(DGProfilesRows.Item(1).Cells(1).Value) _
                   + (CInt(DGProfilesRows.Item(1).Cells(2).Value) * 2) _
                    + (CInt(DGProfilesRows.Item(1).Cells(3).Value) * 4)

                    ParametersINI.g_Parameters.AppointmentHome() = CInt(DGProfilesRows.Item(2).Cells(1).Value) _
                   + (CInt(DGProfilesRows.Item(2).Cells(2).Value) * 2) _
                   + (CInt(DGProfilesRows.Item(2).Cells(3).Value) * 4)

                    ParametersINI.g_Parameters.AppointmentCustom() = CInt(DGProfilesRows.Item(3).Cells(1).Value) _
                   + (CInt(DGProfilesRows.Item(3).Cells(2).Value) * 2) _
                    + (CInt(DGProfilesRows.Item(3).Cells(3).Value) * 4)

                    ParametersINI.g_Parameters.InboxHome() = CInt(DGProfilesRows.Item(4).Cells(1).Value) _
                    + (CInt(DGProfilesRows.Item(4).Cells(2).Value) * 2) _
                    + (CInt(DGProfilesRows.Item(4).Cells(3).Value) * 4)

                    ParametersINI.g_Parameters.InboxOpenEmail() = CInt(DGProfilesRows.Item(5).Cells(1).Value) _
                    + (CInt(DGProfilesRows.Item(5).Cells(2).Value) * 2) _
                    + (CInt(DGProfilesRows.Item(5).Cells(3).Value) * 4)

                    ParametersINI.g_Parameters.CalendarHome() = CInt(DGProfilesRows.Item(7).Cells(1).Value) _
                   + (CInt(DGProfilesRows.Item(7).Cells(2).Value) * 2) _
                   + (CInt(DGProfilesRows.Item(7).Cells(3).Value) * 4)

                    ParametersINI.g_Parameters.CalendarOpenEmail() = CInt(DGProfilesRows.Item(8).Cells(1).Value) _
                   + (CInt(DGProfilesRows.Item(8).Cells(2).Value) * 2) _
                   + (CInt(DGProfilesRows.Item(8).Cells(3).Value) * 4)

                    ParametersINI.g_Parameters.ExplorerCustom() = CInt(DGProfilesRows.Item(10).Cells(1).Value) _
                    + (CInt(DGProfilesRows.Item(10).Cells(2).Value) * 2) _
                    + (CInt(DGProfilesRows.Item(10).Cells(3).Value) * 4)

                    ' RbnExplr is set to "1" when any group is ticked in the Inbox Home, Calendar
                    ' Home or Explorer Custom rows, and to "0" otherwise.
                    If (CInt(DGProfilesRows.Item(4).Cells(1).Value) _
                       + CInt(DGProfilesRows.Item(4).Cells(2).Value) _
                       + CInt(DGProfilesRows.Item(4).Cells(3).Value)) _
                       + (CInt(DGProfilesRows.Item(7).Cells(1).Value) _
                       + CInt(DGProfilesRows.Item(7).Cells(2).Value) _
                       + CInt(DGProfilesRows.Item(7).Cells(3).Value)) _
                       + (CInt(DGProfilesRows.Item(10).Cells(1).Value) _
                       + CInt(DGProfilesRows.Item(10).Cells(2).Value) _
                       + CInt(DGProfilesRows.Item(10).Cells(3).Value)) > 0 Then
                        ParametersINI.g_Parameters.RbnExplr() = "1"
                    Else
                        ParametersINI.g_Parameters.RbnExplr() = "0"
                    End If


                End With

            Case "frmCstmzGlblBtnVlus"
                With ofrmCstmzGlblBtnVlus

                    ' The numeric CheckState is stored here: 0 when unchecked and 1 when checked.
                    ParametersINI.g_Parameters.EditAccess() = .chkEdtAcs.CheckState

                    ' With Standard, both flags are off. With Profile, the button is shown and the
                    ' option checkbox is hidden. With UserChoice, the button follows
                    ' chkShowProfileButton and the option checkbox is shown.
                    If .radStandard.Checked Then
                        ParametersINI.g_Parameters.PrflBtnRadio() = PrflBtnRadio.Standard
                        ParametersINI.g_Parameters.ShwPrflBtn() = PrflBtnRadio.Standard
                        ParametersINI.g_Parameters.ShwPrflOptnChkBx() = PrflBtnRadio.Standard
                    ElseIf .radProfile.Checked Then
                        ParametersINI.g_Parameters.PrflBtnRadio() = PrflBtnRadio.Profile
                        ParametersINI.g_Parameters.ShwPrflBtn() = PrflBtnRadio.Profile
                        ParametersINI.g_Parameters.ShwPrflOptnChkBx() = PrflBtnRadio.Standard
                    ElseIf .radUserChoice.Checked Then
                        ParametersINI.g_Parameters.PrflBtnRadio() = PrflBtnRadio.UserChoice
                        If .chkShowProfileButton.Checked Then
                            ParametersINI.g_Parameters.ShwPrflBtn() = PrflBtnRadio.Profile
                        Else
                            ParametersINI.g_Parameters.ShwPrflBtn() = PrflBtnRadio.Standard
                        End If
                        ParametersINI.g_Parameters.ShwPrflOptnChkBx() = PrflBtnRadio.Profile
                    End If

                    ' The text is saved untrimmed; when it was blank, ValidateData already
                    ' replaced it with "Show Profile DropDown".
                    ParametersINI.g_Parameters.PrflOptnChkBxLbl() = .txtOptnLbl.Text
                    ' The radio button picks where inserted text goes: the "_MailAutoSig" value
                    ' when inserting above the signature, and "\EndOfDoc" otherwise.
                    If .rdoInsrtAbvSgntr.Checked Then
                        ParametersINI.g_Parameters.Insert() = "_MailAutoSig"
                    Else
                        ParametersINI.g_Parameters.Insert() = "\EndOfDoc"
                    End If
                End With
            Case "frmCstmzLcns"
            Case "frmCstmzLogo"
                With ofrmCstmzLogo
                    ParametersINI.g_Parameters.Logo() = Trim(.txtLogoFlNm.Text)
                    ParametersINI.g_Parameters.AltLogoTxt() = Trim(.txtLogoTxt.Text)
                    ParametersINI.g_Parameters.CSPWebSite() = Trim(.TxtLogoHprlnk.Text)


                    ' This is the CRC that ValidateData wrote into the label; if validation
                    ' stopped before hashing, the label keeps whatever it held before.
                    ParametersINI.g_Parameters.LogoCRC() = Trim(.lblLogoCRC.Text)

                    ' The alternate-logo fields are saved whether or not the box is checked;
                    ' UseDsplyLogo records the CheckState.
                    ParametersINI.g_Parameters.UseDsplyLogo() = .chkUseLogoFl.CheckState
                    ParametersINI.g_Parameters.DsplyLogo() = Trim(.txtDsplyLogoFlNm.Text)
                    ParametersINI.g_Parameters.DsplyTxt() = Trim(.txtDsplyLogoTxt.Text)
                    ParametersINI.g_Parameters.DsplyLnk() = Trim(.txtDsplyLogoHprlnk.Text)
                    ParametersINI.g_Parameters.DsplyLogoCRC() = Trim(.lblDsplyLogoCRC.Text)

                End With
            Case "frmCstmzMsg"
            Case "frmCstmzUrl"
            Case "frmCstmzST"
                With ofrmCstmzST
                    ParametersINI.g_Parameters.SeparatorTxt() = Trim(.txtSprtrTxt.Text)
                    ParametersINI.g_Parameters.OptnCptn() = Trim(.txtOptnCptn.Text)
                    ' SelectedIndex is -1 when no language is selected, and that value is stored
                    ' as is.
                    ParametersINI.g_Parameters.Lngge() = .cmbLngge.SelectedIndex
                End With
        End Select
    End Sub

    '   ***************************************************************************
    '*    Function that performers any client specific functions                 *
    '*    Called from ofrmStUp function                                          *
    '*    Use this function to perform any functions needed before SUI is called *
    '*    Does not normally contain any actions.                                 *
    '*    RENRAVEL will customized this as needed                                     *
    '*    Returns boolean value. Set value to false to stop execution            *
    '*    of any remaining action in the ofrmStUp function                       *
    '*************************************************************************** 
    '   Custom Startup Validation
    Public Function CSPCstmStUp(ByVal thsfrm As frmStUp) As Boolean

        ' No custom actions run here, so the startup sequence always continues.
        CSPCstmStUp = True   ' Set True to continue / False to stop execution of any remaining actions

    End Function


    '   *************************************************************
    '*    Subroutine to populate groups lacations on Button        *
    '*    Profile tab of the Management utility                    *
    '   *************************************************************
    Friend Sub InitializeGrid()

        Dim intGrp1 As Integer
        Dim intGrp2 As Integer
        Dim intGrp3 As Integer
        Dim DGRows As DataGridViewRowCollection

        ' Rows are appended without clearing the grid first, so this should run once per form; a
        ' second call would add 11 more rows after the first 11 that ToArray reads by index.
        With ofrmCstmzCB
            ' GetGridValues overwrites all three group variables on each call, so each row gets
            ' only its own tab's values.
            GetGridValues("EmailHome", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("Email Home", intGrp1, intGrp2, intGrp3)
            GetGridValues("EmailCustom", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("Email Custom", intGrp1, intGrp2, intGrp3)

            GetGridValues("AppointmentHome", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("Appointment Home", intGrp1, intGrp2, intGrp3)
            GetGridValues("AppointmentCustom", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("Appointment Custom", intGrp1, intGrp2, intGrp3)

            GetGridValues("InboxHome", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("Explorer Inbox Home", intGrp1, intGrp2, intGrp3)
            GetGridValues("InboxOpenEmail", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("     - Open Email", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            ' Xor 1 flips each 0 or 1, so the Open Appointment row is always the complement of the
            ' Open Email row above it; for example, 1, 0, 0 becomes 0, 1, 1. This row is not
            ' stored separately.
            DGRows.Add("     - Open Appointment", intGrp1 Xor 1, intGrp2 Xor 1, intGrp3 Xor 1)

            GetGridValues("CalendarHome", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("Explorer Calendar Home", intGrp1, intGrp2, intGrp3)
            GetGridValues("CalendarOpenEmail", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("     - Open Email", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("     - Open Appointment", intGrp1 Xor 1, intGrp2 Xor 1, intGrp3 Xor 1)

            GetGridValues("ExplorerCustom", intGrp1, intGrp2, intGrp3)
            DGRows = .grdGroupLocations.Rows
            DGRows.Add("Explorer Custom", intGrp1, intGrp2, intGrp3)

            ' This runs only after all rows exist and uses the Tab values from
            ' CustomizationHandlers rather than this module's Tab enum.
            CustomizationHandlers.EnableTabRows(CustomizationHandlers.Tab.InbxHm)
            CustomizationHandlers.EnableTabRows(CustomizationHandlers.Tab.ClndrHm)
        End With

    End Sub

    ''' <summary>
    ''' Read values stored in Parameters.ini for each profile tab
    ''' </summary>
    ''' <param name="strTab">name of tab (key)</param>
    ''' <param name="intGrp1">contains data for group 1</param>
    ''' <param name="intGrp2">contains data for group 2</param>
    ''' <param name="intGrp3">contains data for group 3</param>
    Public Sub GetGridValues(ByVal strTab As String, ByRef intGrp1 As Integer, ByRef intGrp2 As Integer, ByRef intGrp3 As Integer)

        Dim intValue As Integer = 0

        ' strTab must be the same key that ToArray writes, such as "EmailHome" or
        ' "InboxOpenEmail", so that the stored integer is read back.
        intValue = ParametersINI.g_Parameters.GetIntParameterByKey(strTab)

        ' Each group is isolated by masking and dividing by its bit: for a value of 5, 5 And 1 = 1
        ' gives 1, 5 And 2 = 0 gives 0, and 5 And 4 = 4 gives 4/4 = 1. Bits above 4 are ignored,
        ' and "/" returns a Double that CInt converts exactly.
        intGrp1 = CInt((intValue And ProfileGroupValues.Group1) / ProfileGroupValues.Group1)
        intGrp2 = CInt((intValue And ProfileGroupValues.Group2) / ProfileGroupValues.Group2)
        intGrp3 = CInt((intValue And ProfileGroupValues.Group3) / ProfileGroupValues.Group3)

    End Sub

    '   *************************************************************
    '*    Procedure to enable / disable a cell in a grid           *
    '   *************************************************************
    Public Sub EnableCell(ByRef dgCell As DataGridViewCell, ByVal blnEnable As Boolean)

        ' Disabling a cell also unchecks it, so a disabled cell adds 0 when ToArray packs its row.
        ' Enabling a cell restores the column's default colours but leaves its value unchecked.
        dgCell.ReadOnly = Not (blnEnable)
        If blnEnable Then
            dgCell.Style.BackColor = dgCell.OwningColumn.DefaultCellStyle.BackColor
            dgCell.Style.ForeColor = dgCell.OwningColumn.DefaultCellStyle.ForeColor
        Else
            dgCell.Style.BackColor = System.Drawing.Color.LightGray
            dgCell.Value = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' File version of strFlNm in the program's own folder, with its product version in
    ''' strPrdctVrsn. Both are "" when the file is absent or holds no version.
    ''' </summary>
    Public Function GetFileVersion(ByVal strFlNm As String, ByRef strPrdctVrsn As String) As String
        Dim objVrsn As FileVersionInfo

        ' The product version is cleared first, so any failure below leaves it as "".
        strPrdctVrsn = ""
        Try
            ' The file is looked up in the application's own directory, not in g_DataFolder. A
            ' missing file makes GetVersionInfo throw, and the Catch returns "".
            objVrsn = FileVersionInfo.GetVersionInfo(Path.Combine(My.Application.Info.DirectoryPath, strFlNm))
            ' If(x, "") turns a missing version string into "", so callers never receive Nothing.
            strPrdctVrsn = If(objVrsn.ProductVersion, "")
            Return If(objVrsn.FileVersion, "")
        Catch ex As Exception
            Return ""
        End Try

    End Function

    '   *************************************************************
    '*    Procedure to write error messages to the error log       *
    '*    and optionally to a message box based on the flag        *
    '*    passed from calling procedure                            *
    '   *************************************************************

    Public Sub LogException(ByVal excptn As System.Exception, ByVal strErrMsg As String, ByVal blnDsplyMsg As Boolean)
        ' The message box is modal, so the log entry is written only after the user dismisses it.
        If blnDsplyMsg Then
            MsgBox(strErrMsg, vbExclamation)
        End If
        ' Each entry is appended: a blank line, a dashed separator, a timestamp in year-month-day
        ' 24-hour form with the message, and then the full exception text including its stack
        ' trace.
        My.Computer.FileSystem.WriteAllText(g_strLogFile, _
                        vbNewLine & _
                         "--------------------------------------------------------" & vbNewLine & _
                         DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": " & strErrMsg _
                          & vbNewLine & excptn.ToString(), True)
    End Sub

End Module
