' Runs the button customisation dialog and its web settings sub-dialog. It fills the form's
' controls from the column of ParametersINI.CBButtonArray picked by g_Btn, rearranges the visible
' frames whenever a button type is chosen, then checks the input and writes it back before
' ParametersINI saves it. Load runs ReadData and then DeCryptButtons. OK runs ValidateBtnData,
' ToBtnArray and UpdateData, then ReadData and DeCryptButtons again. Multi-line text is stored
' with a #NewLine# token and becomes CR LF only while it is shown in a control. FrameLocations,
' ValidateBtnData, CheckRequiredBtnFields and ToBtnArray use the form held in
' mdlCollabCustom.ofrmCstmzBtns, not a passed form, so that field must point at the open dialog.
Option Compare Text
Option Explicit On

#Region " Imports Statements "

Imports System.Drawing
Imports System.Text

#End Region

#Region " mdlOnCstmzBtns "

Module mdlOnCstmzBtns

    ' ** marker - Do not remove, used to detect file version
    Private Const mdlOnCstmzBtns_marker As String = "^*|mdlOnCstmzBtns.bas,$Revision: 28 $,$Date: 4/12/15 11:11p $|"


#Region " Public Enumerations "

#End Region

#Region " Public Declarations "

    Public L1SelStart As String
    Public L1SelLength As Short
    Public L1SelText As String
    Public L2SelStart As String
    Public L2SelLength As Short
    Public L2SelText As String
    ''' <summary>
    ''' Set to True only while onBtnsForm_Load fills the controls and reset to False at its end;
    ''' onChkTHAdURL_Click returns at once while it is True, so values set in code do not raise the
    ''' hyperlink prompt.
    ''' </summary>
    Public FormLoaded As Boolean
    ''' <summary>
    ''' Column of ParametersINI.CBButtonArray being edited; every read and write in this module uses
    ''' it as the second index, and the dialog title shows it.
    ''' </summary>
    Public g_Btn As Short

#End Region

#Region " Public Interface "

    Sub onChkTHAdURL_Click(ByRef ofrmCstmzBtns As frmCstmzBtns, ByVal Indx As Integer)

        With ofrmCstmzBtns

            ' Skips all checks while the form is being filled, so a stored "checked" state is not
            ' rejected just because no text is selected yet.
            If FormLoaded Then
                Exit Sub
            End If

            Select Case Indx

                Case 0

                    If .chkTHAdUrl0.CheckState = CheckState.Checked Then

                        ' A selection made only of spaces counts as none, since Trim reduces it to
                        ' an empty string.
                        If Trim(.txtTHTxt0.SelectedText) = "" Then

                            ' Stop
                            MsgBox(("Message ID 5005 - You must select text in the Text field for Line " & _
                                    CStr(Indx + 1) & " to create a Hyperlink."),
                                    MsgBoxStyle.Exclamation,
                                    "Collaboration Addin for Outlook")

                            ' Putting the box back to Unchecked keeps the URL box disabled, so a
                            ' checked box always has a selection behind it.
                            .chkTHAdUrl0.CheckState = CheckState.Unchecked

                        Else

                            .txtTHURL0.Enabled = True

                        End If

                    Else

                        .txtTHURL0.Enabled = False

                    End If

                Case 1

                    If .chkTHAdUrl1.CheckState = CheckState.Checked Then

                        If Trim(.txtTHTxt1.SelectedText) = "" Then

                            ' Stop
                            MsgBox(("Message ID 5005 - You must select text in the Text field for Line " & _
                                    CStr(Indx + 1) & " to create a Hyperlink."),
                                    MsgBoxStyle.Exclamation,
                                    "Collaboration Addin for Outlook")

                            .chkTHAdUrl1.CheckState = CheckState.Unchecked

                        Else

                            .txtTHURL1.Enabled = True

                        End If

                    Else

                        .txtTHURL1.Enabled = False

                    End If

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Returns True only when the input passes validation and the save succeeds. It returns False
    ''' if validation fails, in which case nothing is written to the array, or if UpdateData fails
    ''' after the array has already been changed.
    ''' </summary>
    Public Function onBtnsOK_Click(ByRef ofrmCstmzBtns As frmCstmzBtns) As Boolean

        If ValidateBtnData() Then

            ' Copies the form into CBButtonArray and g_Parameters; UpdateData saves only what this
            ' step has placed there.
            ToBtnArray()

            If ParametersINI.UpdateData Then

                MsgBox("Message ID 7004 - Data has been saved. You must restart Outlook before these changes will take effect.",
                        MsgBoxStyle.OkOnly,
                        "Collaboration Addin for Outlook")

                onBtnsOK_Click = True

            Else

                ' Stop - Error saving Properties Information
                MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
                onBtnsOK_Click = False

            End If

            'Read in the fresh copy of collabsettings.ini
            ParametersINI.ReadData()
            ' Reloads and decodes after every validated attempt, saved or not, so the in-memory
            ' arrays match what is on disk again, just as they do after onBtnsForm_Load.
            Parameters.DeCryptButtons()

        Else

            onBtnsOK_Click = False

        End If

    End Function

    ''' <summary>
    ''' Fills the dialog for button g_Btn. It reads and decodes the settings, hides every GroupBox,
    ''' and then sets the type option button whose code the type field holds. Each control value
    ''' comes from one cell of that button's column. If ReadData fails, only a message is shown and
    ''' the controls keep their designer values.
    ''' </summary>
    Public Sub onBtnsForm_Load(ByRef ofrmCstmzBtns As frmCstmzBtns)

        ' Set Form Icon
        Dim sDataFile As String

        ' Set Data File Path
        sDataFile = ParametersINI.g_DataFolder & "\images\ca32x32x256.ico"

        ' Dir returns an empty string when the icon file is missing, so the form keeps its default
        ' icon and no exception is raised.
        If Dir(sDataFile) <> "" Then

            ofrmCstmzBtns.Icon = New Icon(sDataFile)

        End If

        Dim ctl As Control
        If Not ParametersINI.ReadData Then

            ' Stop - Error getting Properties Information
            MsgBox("Message ID 5004 - Unable to read configuration information for Collaboration Addin.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly,
                    "Collaboration Addin for Outlook")

        Else

            ' Button values are decoded here before any of them is read into a control; ToBtnArray
            ' writes plain text back, and onBtnsOK_Click decodes again after its reload.
            Parameters.DeCryptButtons()

            FormLoaded = True

            With ofrmCstmzBtns

                ' Appends the button number to the title, e.g. a title of "Customize Button"
                ' becomes "Customize Button 3" for g_Btn = 3.
                .Text &= " " & CStr(g_Btn)

                ' Starts from all frames hidden; on_rdo_CheckedChanged later shows the ones the
                ' chosen type needs.
                For Each ctl In .Controls

                    If TypeOf ctl Is GroupBox Then

                        ctl.Visible = False

                    End If

                Next ctl

                .frmAprnc.Visible = True

                ' NumericOnly turns the stored text into the number used as a CheckState, so "1"
                ' checks the box and "0" clears it.
                .chkEdtCptnTltp.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn))

                .chkSlctTyp.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBBIndxSlctTyp, g_Btn))

                .cmdAdvncd.Visible = False
                .chkEdtCptnTltp.Visible = False
                .chkSlctTyp.Visible = False
                ' Caption and tooltip can be edited only when the stored flag is exactly "1"; any
                ' other value, including an empty one, disables them.
                .txtCptn.Enabled = ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn) = "1"
                .txtTltp.Enabled = ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn) = "1"
                .frmTyp.Visible = ParametersINI.CBButtonArray(CBBIndxSlctTyp, g_Btn) = "1"

                .grpBtnGrps.Visible = False
                .rdoCSPDefined.Visible = False

                ' Type codes: 0 text hyperlink, 1 schedule, 2 web dialogs, 3 CSP defined, 4 setup,
                ' 5 profile. ToBtnArray writes these same codes back, and on_rdo_CheckedChanged
                ' uses the same numbers for Indx.
                Select Case NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn))

                    Case 3
                        .rdoCSPDefined.Checked = True

                    Case 1
                        .rdoSchedule.Checked = True

                    Case 4
                        .rdoSetup.Checked = True

                    Case 0
                        .rdoTextHyperlink.Checked = True

                    Case 2
                        ' Only the web dialogs type shows the button that opens the web settings
                        ' sub-dialog.
                        .cmdAdvncd.Visible = True
                        .rdoWebDialogs.Checked = True
                    Case 5
                        .rdoProfile.Checked = True
                End Select

                .txtLctn.Text = ParametersINI.CBButtonArray(CBBIndxApntmntLctn, g_Btn)

                .txtSubject.Text = ParametersINI.CBButtonArray(CBB_INDX_SBJCT, g_Btn)

                ' Wide enough for frmTyp placed beside frmAprnc and the text frames below, with the
                ' text frame's left margin on the right (775 at the designer's font; Mono's font
                ' scaling widens the frames).
                ofrmCstmzBtns.Width = ofrmCstmzBtns.Width - ofrmCstmzBtns.ClientSize.Width + .grpTextHyperlink1.Right + .grpTextHyperlink1.Left

                .txtCptn.Text = ParametersINI.CBButtonArray(CBB_INDX_CPTN, g_Btn)
                .txtTltp.Text = ParametersINI.CBButtonArray(CBB_INDX_TLTP, g_Btn)

                Dim ChkBx As Short

                ' The show-button value is a bit mask: 1 for group 1, 2 for group 2, 4 for group
                ' 3. For 5, group 1 gets 5 And 1 = 1, group 2 gets (5 And 2)/2 = 0, and group 3
                ' gets (5 And 4)/4 = 1. ToBtnArray packs the three boxes back the same way.
                ChkBx = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, g_Btn))

                .chkGrp1.CheckState = ChkBx And CheckState.Checked
                .chkGrp2.CheckState = (ChkBx And 2) / 2
                .chkGrp3.CheckState = (ChkBx And 4) / 4

                ' Group labels come from the shared parameters, not from the button column, so
                ' every button shows the same three names.
                .chkGrp1.Text = ParametersINI.g_Parameters.Group1Label
                .chkGrp2.Text = ParametersINI.g_Parameters.Group2Label
                .chkGrp3.Text = ParametersINI.g_Parameters.Group3Label

                .txtPrtcpntCd.Text = ParametersINI.CBButtonArray(CBBIndxPrtcpntCd, g_Btn)

                .txtLctn.Text = ParametersINI.CBButtonArray(CBBIndxApntmntLctn, g_Btn)

            End With

        End If

        ' Clear
        FormLoaded = False

    End Sub

    ''' <summary>
    ''' Lays out the dialog for button type Indx, using the codes listed in onBtnsForm_Load. It
    ''' hides every GroupBox, shows the frames that type uses, fills them from the button column or
    ''' g_Parameters, and then places OK, Cancel and Advanced below the last visible frame. The form
    ''' height is set from that position.
    ''' </summary>
    Public Sub on_rdo_CheckedChanged(ByRef Indx As Short, ByRef ofrmCstmzBtns As frmCstmzBtns)

        Dim ctl As Control
        Dim SchdlLocStr As String, sTrig As String, sDataFolderPath As String

        With ofrmCstmzBtns

            For Each ctl In ofrmCstmzBtns.Controls

                If TypeOf ctl Is GroupBox Then

                    ctl.Visible = False

                End If

            Next ctl

            .chkEdtCptnTltp.Visible = False
            .chkSlctTyp.Visible = False
            .cmdAdvncd.Visible = False

            ' Caption, tooltip and type frame state is read from the stored flags again here,
            ' because switching type hides and resets these controls.
            .txtCptn.Enabled = ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn) = "1"
            .txtTltp.Enabled = ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn) = "1"
            .frmTyp.Visible = ParametersINI.CBButtonArray(CBBIndxSlctTyp, g_Btn) = "1"

            .grpBtnGrps.Visible = True
            .frmAprnc.Visible = True

            Select Case Indx

                Case 0, 2

                    .grpTextHyperlink1.Visible = True
                    .grpTextHyperlink2.Visible = True
                    .grpSubject.Visible = True
                    .chkBlwLg0.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_L1_PSTN, g_Btn))
                    .chkFnPrnt0.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_L1_FNT_SZ, g_Btn))

                    Call ToBtnTxtFld(ofrmCstmzBtns, 0, 2, 5, 6, 4, 3)

                    ' Web dialogs share the two text lines with text hyperlink but hide the
                    ' position and font options and show the web settings frame instead.
                    If Indx = 2 Then

                        .chkBlwLg0.Visible = False
                        .chkFnPrnt0.Visible = False
                        .frmWD.Visible = True
                        .cmdAdvncd.Visible = True

                    Else

                        .chkBlwLg0.Visible = True
                        .chkFnPrnt0.Visible = True
                        .frmWD.Visible = False

                    End If


                    .chkBlwLg1.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_L2_PSTN, g_Btn))

                    .chkFnPrnt1.CheckState = NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_L2_FNT_SZ, g_Btn))

                    Call ToBtnTxtFld(ofrmCstmzBtns, 1, 7, 10, 11, 9, 8)

                    If Indx = 2 Then

                        .chkBlwLg1.Visible = False

                        .chkFnPrnt1.Visible = False

                    Else

                        .chkBlwLg1.Visible = True

                        .chkFnPrnt1.Visible = True

                    End If

                    .chkEdtCptnTltp.Visible = False
                    .chkSlctTyp.Visible = False
                    ' Stacks the now-visible frames top to bottom before the buttons are placed,
                    ' because the placement below reads the second text frame's final Top and
                    ' Height.
                    FrameLocations()

                    .cmdOK.Top = .grpTextHyperlink2.Top + .grpTextHyperlink2.Height + 2
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    ' The extra 54 leaves room for the buttons' height and the title bar below
                    ' cmdOK.Top.
                    .Height = .cmdOK.Top + 54

                Case 1

                    ' Hide Unneeded Options
                    .grpSubject.Visible = False
                    .grpSubject.Left = 2
                    .frmSchdlTxt.Visible = True
                    .frmSchdlTxt.Left = 2
                    .frmCspBtnID.Visible = False

                    .grpBtnGrps.Top = .frmAprnc.Top + .frmAprnc.Height

                    .frmSchdlTxt.Top = .grpBtnGrps.Top + .grpBtnGrps.Height + 2

                    .txtSchdlTxt.Text = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn), "#NewLine#", vbCrLf)

                    .cmdOK.Top = .frmSchdlTxt.Top + .frmSchdlTxt.Height + 2
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    .Height = .cmdOK.Top + 50

                Case 3

                    .grpBtnGrps.Top = .frmAprnc.Top + .frmAprnc.Height + 2
                    .frmCspBtnID.Visible = True
                    .frmCspBtnID.Top = .grpBtnGrps.Top + .grpBtnGrps.Height + 2
                    .frmCspBtnID.Left = 2
                    .txtCspBtnID.Text = ParametersINI.CBButtonArray(CBBIndxCspCstmID, g_Btn)
                    ' Fixed button position for this type instead of one computed from a frame,
                    ' with the form made 64 taller than it.
                    .cmdOK.Top = 600
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    .Height = .cmdOK.Top + 64

                Case 4

                    ' Setup fields come from shared g_Parameters entries, not from the button
                    ' column, so they are the same for any button of this type.
                    .txtFrmTtl.Text = ParametersINI.g_Parameters.CSPStUpFrmTtl

                    .grpBtnGrps.Top = .frmAprnc.Top + .frmAprnc.Height + 2

                    .grpWlcmStUp.Visible = True
                    .grpWlcmStUp.Left = 2
                    .grpWlcmStUp.Top = .grpBtnGrps.Top + .grpBtnGrps.Height + 2

                    .cmdOK.Top = .grpWlcmStUp.Top + .grpWlcmStUp.Height + 2
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    .Height = .cmdOK.Top + 64

                    ' Custom Start Up Options
                    SchdlLocStr = ParametersINI.g_Parameters.CSPStUpInstrctns
                    SchdlLocStr = Replace(SchdlLocStr, "#NewLine#", vbCrLf)
                    .txtInstrctns.Text = SchdlLocStr

                    sTrig = "CSPPrmtrLbl"

                    .txtCSPPrmtrLbl0.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl0")

                    .txtCSPPrmtrLbl1.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl1")

                    .txtCSPPrmtrLbl2.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl2")

                    .txtCSPPrmtrLbl3.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl3")

                    .txtCSPPrmtrLbl4.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl4")

                    .txtCSPPrmtrLbl5.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl5")

                    .txtCSPPrmtrLbl6.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl6")

                    .txtCSPPrmtrLbl7.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl7")

                    .txtCSPPrmtrLbl8.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl8")

                    .txtCSPPrmtrLbl9.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtrLbl9")


                    sTrig = "CSPPrmtr"

                    .txtPrmtr0.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr0")

                    .txtPrmtr1.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr1")

                    .txtPrmtr2.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr2")

                    .txtPrmtr3.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr3")

                    .txtPrmtr4.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr4")

                    .txtPrmtr5.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr5")

                    .txtPrmtr6.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr6")

                    .txtPrmtr7.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr7")

                    .txtPrmtr8.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr8")

                    .txtPrmtr9.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPrmtr9")


                    sTrig = "CSPLstLbl"

                    .txtCSPLstLbl0.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPLstLbl0")

                    .txtCSPLstLbl1.Text = ParametersINI.g_Parameters.GetStringParameterByKey("CSPLstLbl1")

                    sTrig = "CSPLst"

                    SchdlLocStr = ParametersINI.g_Parameters.GetStringParameterByKey("CSPLst0")
                    SchdlLocStr = Replace(SchdlLocStr, "#NewLine#", vbCrLf)
                    .txtLst0.Text = SchdlLocStr

                    SchdlLocStr = ParametersINI.g_Parameters.GetStringParameterByKey("CSPLst1")
                    SchdlLocStr = Replace(SchdlLocStr, "#NewLine#", vbCrLf)
                    .txtLst1.Text = SchdlLocStr

                    SchdlLocStr = ParametersINI.g_Parameters.WlcmTxt
                    SchdlLocStr = Replace(SchdlLocStr, "#NewLine#", vbCrLf)
                    .txtWlcm.Text = SchdlLocStr

                    .chkRnStUp.Visible = False

                    ' The inner panel is sized to end 24 below the last list box, so everything
                    ' fits inside the scrolled area.
                    .PctrInr.Height = .txtLst1.Top + .txtLst1.Height + 24

                    ' A scroll bar's Value can reach only Maximum - LargeChange + 1, so this puts
                    ' the furthest scroll at inner minus outer height. For example, inner 800,
                    ' outer 300 and LargeChange 50 give Maximum 549 and a top Value of 500.
                    .VScroll1.Maximum = .PctrInr.Height - .PctrOutr.Height + .VScroll1.LargeChange - 1

                    sDataFolderPath = ParametersINI.g_DataFolder & "\images"

                    ' Adds the images folder path to the end of the label's existing text.
                    .lblGrphcDrctry.Text &= sDataFolderPath

                Case 5

                    .grpBtnGrps.Top = .frmAprnc.Top + .frmAprnc.Height + 2
                    .cmdOK.Top = 600
                    .cmdCancel.Top = .cmdOK.Top
                    .cmdAdvncd.Top = .cmdOK.Top
                    .Height = .cmdOK.Top + 64

            End Select

        End With

    End Sub

    Private Sub FrameLocations()

        With mdlCollabCustom.ofrmCstmzBtns

            ' Appearance and type frames both start at (2, 2); the type frame is moved beside
            ' appearance further down, after the web frame's Top has been computed from it.
            .frmAprnc.Left = 2
            .frmAprnc.Top = 2
            .frmTyp.Left = 2
            .frmTyp.Top = 2

            If .frmAprnc.Visible Then

                .grpSubject.Top = .frmAprnc.Top + .frmAprnc.Height + 2

            Else

                .grpSubject.Top = .frmAprnc.Top

            End If

            .grpSubject.Left = 2

            If .frmTyp.Visible Then

                .frmWD.Top = .frmTyp.Top + .frmTyp.Height + 2

            Else

                .frmWD.Top = .frmTyp.Top

            End If

            .frmTyp.Left = .frmAprnc.Left + .frmAprnc.Width + 2

            If .grpSubject.Visible Then

                .grpBtnGrps.Top = .grpSubject.Top + .grpSubject.Height + 2

            Else

                .grpBtnGrps.Top = .grpSubject.Top

            End If

            .grpBtnGrps.Left = 2

            If .grpBtnGrps.Visible Then

                .frmCspBtnID.Top = .grpBtnGrps.Top + .grpBtnGrps.Height + 2

            Else

                .frmCspBtnID.Top = .grpBtnGrps.Top

            End If

            .frmCspBtnID.Left = 2

            If .frmCspBtnID.Visible Then

                .grpTextHyperlink1.Top = .frmCspBtnID.Top + .frmCspBtnID.Height + 2

            Else

                .grpTextHyperlink1.Top = .frmCspBtnID.Top

            End If

            .grpTextHyperlink1.Left = 2

            If .grpTextHyperlink1.Visible Then

                .grpTextHyperlink2.Top = .grpTextHyperlink1.Top + .grpTextHyperlink1.Height + 2

            Else

                .grpTextHyperlink2.Top = .grpTextHyperlink1.Top

            End If

        End With

    End Sub

    ''' <summary>
    ''' Returns True only when CheckRequiredBtnFields passes and each checked hyperlink line has a
    ''' non-blank selection. A required-field failure shows its message and returns False at once.
    ''' Both hyperlink lines are always checked, so up to two messages can appear.
    ''' </summary>
    Public Function ValidateBtnData() As Boolean

        Dim sMsg As String = String.Empty, ValidData As Short
        Dim bRtn As Boolean = False

        If Not CheckRequiredBtnFields(sMsg) Then

            ' Stop
            MsgBox(sMsg, MsgBoxStyle.Exclamation, "Collaboration Addin for Outlook")
            ' Exit Function leaves the function's return value at its default, False, so the
            ' caller does not save.
            Exit Function

        Else

            ValidData = 1

            With mdlCollabCustom.ofrmCstmzBtns

                If .chkTHAdUrl0.CheckState = CheckState.Checked Then

                    If Trim(.txtTHTxt0.SelectedText) = "" Then

                        ' Stop
                        MsgBox("Message ID 6012 - You must select text in the Text field for Line 1 to create a Hyperlink.",
                               MsgBoxStyle.Exclamation,
                               "Collaboration Addin for Outlook")

                        ' Any value other than 1 marks the input as invalid.
                        ValidData = 2

                    End If

                End If

                If .chkTHAdUrl1.CheckState = CheckState.Checked Then

                    If Trim(.txtTHTxt1.SelectedText) = "" Then

                        ' Stop
                        MsgBox("Message ID 6012 - You must select text in the Text field for Line 2 to create a Hyperlink.",
                               MsgBoxStyle.Exclamation,
                               "Collaboration Addin for Outlook")

                        ValidData = 2

                    End If

                End If

            End With

            If ValidData = 1 Then bRtn = True

        End If

        Return bRtn

    End Function

    ''' <summary>
    ''' Puts the first failing rule's message into FldMsg and returns False; on success FldMsg is
    ''' left empty. A caption is needed only when group 1 or group 2 is checked, so a button shown
    ''' only in group 3 may have a blank caption.
    ''' </summary>
    Public Function CheckRequiredBtnFields(ByRef FldMsg As String) As Boolean

        FldMsg = ""

        With mdlCollabCustom.ofrmCstmzBtns

            If .chkGrp2.CheckState = CheckState.Checked _
             OrElse .chkGrp1.CheckState = CheckState.Checked Then

                If Trim(.txtCptn.Text) = "" Then

                    FldMsg = "Message ID 6009 Caption is a required field"

                End If

            End If

            ' Checks the participant code only if the caption passed, so only one message is ever
            ' returned.
            If FldMsg = "" Then

                ' A blank participant code is allowed; a non-blank one must pass IsNumeric, so
                ' "12" passes and "12a" fails.
                If Trim(.txtPrtcpntCd.Text) <> "" Then

                    If Not IsNumeric(.txtPrtcpntCd.Text) Then

                        FldMsg = "Message ID 6010 The Participant Code must be numeric."

                    End If

                End If

            End If

        End With

        If FldMsg <> "" Then

            CheckRequiredBtnFields = False

        Else

            CheckRequiredBtnFields = True

        End If

    End Function

    ''' <summary>
    ''' Copies the dialog back into column g_Btn of CBButtonArray, or into g_Parameters for the
    ''' setup type, ready for UpdateData. The common fields are written first. Then the branch for
    ''' the saved type code fills the text-line cells. Last, line breaks in the text-line cells are
    ''' turned into #NewLine# tokens so each value stays on one line.
    ''' </summary>
    Public Sub ToBtnArray()

        Dim sTrig As String
        Dim ChBx As Short, SchdlLocStr As String

        With mdlCollabCustom.ofrmCstmzBtns

            ' If no type option button is checked, the stored type code is left as it was.
            If .rdoCSPDefined.Checked Then

                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = "3"

            ElseIf .rdoSchedule.Checked Then

                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = "1"

            ElseIf .rdoSetup.Checked Then

                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = "4"

            ElseIf .rdoTextHyperlink.Checked Then

                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = "0"

            ElseIf .rdoWebDialogs.Checked Then

                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = "2"

            ElseIf .rdoProfile.Checked Then

                ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn) = "5"

            End If

            ParametersINI.CBButtonArray(CBBIndxApntmntLctn, g_Btn) = Trim(.txtLctn.Text)

            ParametersINI.CBButtonArray(CBB_INDX_SBJCT, g_Btn) = Trim(.txtSubject.Text)

            ParametersINI.CBButtonArray(CBB_INDX_CPTN, g_Btn) = Trim(.txtCptn.Text)
            ParametersINI.CBButtonArray(CBB_INDX_TLTP, g_Btn) = Trim(.txtTltp.Text)

            ChBx = 0

            ' Packs the three group boxes into the mask that onBtnsForm_Load unpacks. Group 1 and
            ' group 3 checked give 1 Or 0 Or 4 = 5.
            ChBx = (.chkGrp1.CheckState * CheckState.Checked Or
                .chkGrp2.CheckState * 2 Or
                .chkGrp3.CheckState * 4)

            ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, g_Btn) = CStr(ChBx)

            ParametersINI.CBButtonArray(CBBIndxPrtcpntCd, g_Btn) = Trim(.txtPrtcpntCd.Text)

            ParametersINI.CBButtonArray(CBBIndxEdtCptnTltp, g_Btn) = CStr(.chkEdtCptnTltp.CheckState)
            ParametersINI.CBButtonArray(CBBIndxSlctTyp, g_Btn) = CStr(.chkSlctTyp.CheckState)

            ' The style cell is always reset to "0" on save.
            ParametersINI.CBButtonArray(CBB_INDX_STYLE, g_Btn) = "0"

            ' The branches below use the type code just written, so the cells saved match the
            ' option button chosen.
            sTrig = ParametersINI.CBButtonArray(CBB_INDX_TYP, g_Btn)

            Select Case sTrig

                Case 0, 2

                    ParametersINI.CBButtonArray(CBB_INDX_L1_PSTN, g_Btn) = CStr(.chkBlwLg0.CheckState)
                    ParametersINI.CBButtonArray(CBB_INDX_L1_FNT_SZ, g_Btn) = CStr(.chkFnPrnt0.CheckState)

                    ' A line is saved as a hyperlink only when its box is checked and text is
                    ' selected. The text is then split into before, selected and after parts
                    ' around the selection. With "Join here now", start 5 and length 4, the parts
                    ' are "Join", "here" and "now", which ToBtnTxtFld joins again with single
                    ' spaces.
                    If Not .txtTHTxt0.SelectionLength = 0 And .chkTHAdUrl0.CheckState = CheckState.Checked Then
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn) = Trim(Left(.txtTHTxt0.Text, .txtTHTxt0.SelectionStart))
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn) = Trim(Mid(.txtTHTxt0.Text, .txtTHTxt0.SelectionStart + 1, .txtTHTxt0.SelectionLength))
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn) = Trim(Mid(.txtTHTxt0.Text, .txtTHTxt0.SelectionStart + .txtTHTxt0.SelectionLength + 1, Len(.txtTHTxt0.Text)))
                        ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn) = .txtTHURL0.Text
                        ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn) = "1"
                    Else
                        ' Without a hyperlink, the whole trimmed line goes into the before cell
                        ' and the display, after and URL cells are cleared, so no old hyperlink
                        ' part is left behind.
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn) = Trim(.txtTHTxt0.Text)
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn) = "0"
                    End If

                    ParametersINI.CBButtonArray(CBB_INDX_L2_PSTN, g_Btn) = CStr(.chkBlwLg1.CheckState)

                    ParametersINI.CBButtonArray(CBB_INDX_L2_FNT_SZ, g_Btn) = CStr(.chkFnPrnt1.CheckState)

                    If Not .txtTHTxt1.SelectionLength = 0 And .chkTHAdUrl1.CheckState = CheckState.Checked Then
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn) = Trim(Left(.txtTHTxt1.Text, .txtTHTxt1.SelectionStart))
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn) = Trim(Mid(.txtTHTxt1.Text, .txtTHTxt1.SelectionStart + 1, .txtTHTxt1.SelectionLength))
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn) = Trim(Mid(.txtTHTxt1.Text, .txtTHTxt1.SelectionStart + .txtTHTxt1.SelectionLength + 1, Len(.txtTHTxt1.Text)))
                        ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn) = .txtTHURL1.Text
                        ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn) = "1"
                    Else
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn) = Trim(.txtTHTxt1.Text)
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn) = ""
                        ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn) = "0"
                    End If

                    ' Text-line types clear the CSP custom ID, so a button moved away from type 3
                    ' does not keep an old ID.
                    ParametersINI.CBButtonArray(CBBIndxCspCstmID, g_Btn) = ""

                Case 1

                    SchdlLocStr = Trim(.txtSchdlTxt.Text)

                    ' The loop repeats because each pass removes only one space before each line
                    ' break. Text ending "Hi" with three spaces before CR LF needs three passes to
                    ' become "Hi" followed directly by CR LF.
                    Do While InStr(SchdlLocStr, " " & vbCrLf) <> 0

                        SchdlLocStr = Replace(SchdlLocStr, " " & vbCrLf, vbCrLf)

                    Loop

                    ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn) = SchdlLocStr
                    ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn) = "0"
                    ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn) = ""
                    ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn) = "0"
                    ParametersINI.CBButtonArray(CBBIndxCspCstmID, g_Btn) = ""

                Case 3

                    ParametersINI.CBButtonArray(CBBIndxCspCstmID, g_Btn) = Trim(.txtCspBtnID.Text)

                Case 4

                    ' The setup type writes to shared g_Parameters entries instead of the button
                    ' column; multi-line boxes are encoded with #NewLine# here, because the
                    ' encoding below covers only the text-line cells.
                    ParametersINI.g_Parameters.CSPPRMTRLBL0 = .txtCSPPrmtrLbl0.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL1 = .txtCSPPrmtrLbl1.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL2 = .txtCSPPrmtrLbl2.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL3 = .txtCSPPrmtrLbl3.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL4 = .txtCSPPrmtrLbl4.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL5 = .txtCSPPrmtrLbl5.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL6 = .txtCSPPrmtrLbl6.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL7 = .txtCSPPrmtrLbl7.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL8 = .txtCSPPrmtrLbl8.Text
                    ParametersINI.g_Parameters.CSPPRMTRLBL9 = .txtCSPPrmtrLbl9.Text

                    ParametersINI.g_Parameters.CSPPRMTR0 = .txtPrmtr0.Text
                    ParametersINI.g_Parameters.CSPPRMTR1 = .txtPrmtr1.Text
                    ParametersINI.g_Parameters.CSPPRMTR2 = .txtPrmtr2.Text
                    ParametersINI.g_Parameters.CSPPRMTR3 = .txtPrmtr3.Text
                    ParametersINI.g_Parameters.CSPPRMTR4 = .txtPrmtr4.Text
                    ParametersINI.g_Parameters.CSPPRMTR5 = .txtPrmtr5.Text
                    ParametersINI.g_Parameters.CSPPRMTR6 = .txtPrmtr6.Text
                    ParametersINI.g_Parameters.CSPPRMTR7 = .txtPrmtr7.Text
                    ParametersINI.g_Parameters.CSPPRMTR8 = .txtPrmtr8.Text
                    ParametersINI.g_Parameters.CSPPRMTR9 = .txtPrmtr9.Text


                    ParametersINI.g_Parameters.CSPLSTLBL0 = .txtCSPLstLbl0.Text
                    ParametersINI.g_Parameters.CSPLSTLBL1 = .txtCSPLstLbl1.Text

                    SchdlLocStr = Replace(.txtLst0.Text, vbCrLf, "#NewLine#")
                    ParametersINI.g_Parameters.CSPLST0 = SchdlLocStr

                    SchdlLocStr = Replace(.txtLst1.Text, vbCrLf, "#NewLine#")
                    ParametersINI.g_Parameters.CSPLST1 = SchdlLocStr

                    ParametersINI.g_Parameters.CSPStUpFrmTtl = .txtFrmTtl.Text

                    SchdlLocStr = .txtInstrctns.Text
                    SchdlLocStr = Replace(SchdlLocStr, vbCrLf, "#NewLine#")
                    ParametersINI.g_Parameters.CSPStUpInstrctns = SchdlLocStr

                    ' Icon and banner file names are always set to these fixed names on save.
                    ParametersINI.g_Parameters.FrmIcn = "ca32x32x256.ico"
                    ParametersINI.g_Parameters.Bnr = "ca499x58.bmp"
                    SchdlLocStr = .txtWlcm.Text
                    SchdlLocStr = Replace(SchdlLocStr, vbCrLf, "#NewLine#")
                    ParametersINI.g_Parameters.WlcmTxt = SchdlLocStr
                    ParametersINI.g_Parameters.RnStUp = CStr(.chkRnStUp.CheckState)

                Case 5

            End Select

        End With

        ' Runs for every type. Cells not rewritten above were read from storage already encoded,
        ' so for them this changes nothing.
        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, g_Btn), vbCrLf, "#NewLine#")

        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, g_Btn), vbCrLf, "#NewLine#")
        ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn) = Replace(ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, g_Btn), vbCrLf, "#NewLine#")

    End Sub

    Private Sub ToBtnTxtFld(ByRef ofrmCstmzBtns As frmCstmzBtns, ByVal FldIndx As Integer, ByVal IndxTxtBfr As Integer, ByVal IndxTxtTDsply As Integer, ByVal IndxTxtAftr As Integer, ByVal IndxURLAdrs As Integer, ByRef IndxDoUrl As Integer)

        Dim tb As TextBox, tbUrl As TextBox, chk As CheckBox, lbl As Label
        Dim BfrHrpLnkStr As Object, L1StrLgth As Integer
        Dim sTextBoxLineString As New StringBuilder
        Dim sTextBoxLine As String = String.Empty

        With ofrmCstmzBtns

            ' Build the Text Line String.
            sTextBoxLineString.Append(ParametersINI.CBButtonArray(IndxTxtBfr, g_Btn))
            ' Each part is joined with a leading space even when it is empty, so a line with only
            ' before text ends in two spaces.
            sTextBoxLineString.Append(" " & ParametersINI.CBButtonArray(IndxTxtTDsply, g_Btn))
            sTextBoxLineString.Append(" " & ParametersINI.CBButtonArray(IndxTxtAftr, g_Btn))

            ' Get the Text Line String.
            sTextBoxLine = sTextBoxLineString.ToString

            ' Clean up sTextBoxLineString.
            sTextBoxLineString = Nothing

            If FldIndx = 0 Then

                tb = .txtTHTxt0
                tbUrl = .txtTHURL0
                chk = .chkTHAdUrl0
                lbl = .lblTHUrl0

            Else

                tb = .txtTHTxt1
                tbUrl = .txtTHURL1
                chk = .chkTHAdUrl1

            End If

            ' Remove leftover NextLine tokens.
            sTextBoxLine = Replace(sTextBoxLine, "#NextLine# ", "#NewLine#")

            ' Convert NewLine Token to an ASCII 13 Ascii 10 Line Feed.
            sTextBoxLine = Replace(sTextBoxLine, "#Newline#", vbCrLf)

            ' Fill in Text Field and URL Field
            tb.Text = sTextBoxLine
            tbUrl.Text = ParametersINI.CBButtonArray(IndxURLAdrs, g_Btn)

            ' Is there a Text Line for Hyperlinking?
            If ParametersINI.CBButtonArray(IndxTxtTDsply, g_Btn).Trim() <> "" Then

                ' Get the length of the first part of the Text Line, minus any trailing spaces.
                sTextBoxLine = Trim(Replace(ParametersINI.CBButtonArray(IndxTxtBfr, g_Btn), "#NewLine#", vbCrLf))

                ' Get the Text Lne Before Start and Add 1 to adjust for the Space.
                BfrHrpLnkStr = sTextBoxLine.Length + 1

                ' Get the Length of the Text Line To Be Displayed
                L1StrLgth = Len(Replace(ParametersINI.CBButtonArray(IndxTxtTDsply, g_Btn), "#NewLine#", vbCrLf))

                ' Set Selection
                tb.SelectionStart = BfrHrpLnkStr
                tb.SelectionLength = L1StrLgth

            End If

            ' The hyperlink box is set from the stored flag; DoEvents lets pending messages run
            ' before the box state is read below to enable or disable the URL box.
            chk.CheckState = NumericOnly(ParametersINI.CBButtonArray(IndxDoUrl, g_Btn))
            System.Windows.Forms.Application.DoEvents()

            If chk.CheckState = CheckState.Checked Then

                tbUrl.Enabled = True

            Else

                tbUrl.Enabled = False

            End If

        End With

    End Sub

    Public Sub onChkFnPrnt_Click(ByRef Indx As Short, ofrmCstmzBtns As frmCstmzBtns)

        With ofrmCstmzBtns

            ' Pending messages run first, so the check state read below is the one after the
            ' click.
            System.Windows.Forms.Application.DoEvents()

            If Indx = 0 Then

                If .chkFnPrnt0.CheckState = CheckState.Unchecked Then

                    .txtTHTxt0.Font = New Font("MS Sans Serif", 8)

                Else

                    .txtTHTxt0.Font = New Font("MS Sans Serif", 6)

                End If

            Else

                If .chkFnPrnt1.CheckState = CheckState.Unchecked Then

                    .txtTHTxt1.Font = New Font("MS Sans Serif", 8)

                Else

                    .txtTHTxt1.Font = New Font("MS Sans Serif", 6)

                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Creates a new web settings dialog on each click and stores it in mdlCollabCustom.ofrmCstmzWD
    ''' before showing it modally; onWDForm_Load and onWDCmdOk_Click read that same field.
    ''' </summary>
    Public Sub onCmdAdvncd_Click()

        mdlCollabCustom.ofrmCstmzWD = New frmCstmzWD
        mdlCollabCustom.ofrmCstmzWD.ShowDialog()

    End Sub

    ''' <summary>
    ''' Copies brand name, service provider and host name into g_Parameters and calls UpdateData at
    ''' once, without waiting for the main dialog's OK. Returns True only if that save succeeds.
    ''' </summary>
    Public Function onWDCmdOk_Click() As Boolean


        With mdlCollabCustom.ofrmCstmzWD

            Dim BrndNm As String, SrvcPrvdr As String, HstNm As String

            BrndNm = .txtBrndNm.Text
            SrvcPrvdr = .txtSrvcPrvdr.Text
            HstNm = .txtHstNm.Text

            ParametersINI.g_Parameters.BrndNm = BrndNm

            ParametersINI.g_Parameters.SrvcPrvdr = SrvcPrvdr

            ParametersINI.g_Parameters.HstNm = HstNm

        End With

        'Update Data File
        If ParametersINI.UpdateData Then

            MsgBox("Message ID 7004 - Data has been saved. You must restart Outlook before these changes will take effect.",
                    MsgBoxStyle.OkOnly,
                    "Collaboration Addin for Outlook")

            onWDCmdOk_Click = True

        Else

            ' Stop - Error saving Properties Information
            MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")
            onWDCmdOk_Click = False

        End If

    End Function

    ''' <summary>
    ''' Fills the web settings dialog: shows the caution labels, hides the note labels, sets the
    ''' example hints, and loads the three text boxes from g_Parameters so an unchanged OK writes
    ''' back the same values.
    ''' </summary>
    Public Sub onWDForm_Load()

        With mdlCollabCustom.ofrmCstmzWD

            .lblCtn.Visible = True
            .lblCtnTxt.Visible = True
            .lblNt.Visible = False
            .lblNtTxt.Visible = False
            .lblBrndNm.Text = "(e.g. WebDialogsExecutive)"
            .lblSrvcPrvdr.Text = "(e.g. WD1)"
            .lblHstNm.Text = "(e.g. http://www.conferenceservers.com)"
            .txtBrndNm.Text = ParametersINI.g_Parameters.BrndNm
            .txtHstNm.Text = ParametersINI.g_Parameters.HstNm
            .txtSrvcPrvdr.Text = ParametersINI.g_Parameters.SrvcPrvdr

        End With

    End Sub

    Sub CSPCstmImg(ByRef ThsFrm As Windows.Forms.Form)

    End Sub

#End Region

End Module

#End Region
