' Loads stored add-in parameters from g_Parameters into the customization forms and saves them
' back when the user confirms. Each load routine copies parameter values into one form's controls
' and decides which controls are enabled or visible, and click handlers keep dependent controls
' consistent while the user edits. Each OK routine runs the same chain: ValidateData on the form's
' name, then ToArray, then UpdateData, with a message box reporting whether the save worked. On
' frmCstmzCB's group grid, home rows switch the two open rows beneath them on or off, and each
' pair of open rows holds opposite values. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text
Option Explicit On

'---------------------------------------------------------------------------------------
' Module    : CustomizationHandlers
' DateTime  : 11/27/2002 18:02
' Purpose   : These functions are used to support the customization Routines
'---------------------------------------------------------------------------------------
Module CustomizationHandlers

Private Const mdlOnCstmz_marker As String = "^*|mdlOnCstmz.bas," _
    & "$Revision: 10 $" _
    & ",$Date: 8/16/15 4:14p $|"


''' <summary>
''' Public flag that onCBForm_Load sets while it fills frmCstmzCB's controls, InitializeGrid
''' included, and clears when it finishes.
''' </summary>
Public IsFormLoading As Boolean

''' <summary>
''' Row numbers of frmCstmzCB's group grid, in the order InitializeGrid adds the rows. InbxHm and
''' ClndrHm switch the two "Open" rows under them (EnableTabRows).
''' </summary>
Friend Enum Tab
    EmlHm = 0
    EmlCstm = 1
    AptmntHm = 2
    AptmntCstm = 3
    InbxHm = 4
    ''' <summary>
    ''' Rows 5 and 6, like rows 8 and 9, are partners. Clicking one writes the opposite value into
    ''' the other.
    ''' </summary>
    InbxOpnEml = 5
    InbxOpnAptmnt = 6
    ClndrHm = 7
    ClndrOpnEml = 8
    ClndrOpnAptmnt = 9
    ExplCstm = 10
End Enum


''' <summary>
''' Returns True only when validation passes and UpdateData succeeds. A failed validation returns
''' False without a message box from this routine.
''' </summary>
Public Function onGlblBtnVlusOK_Click() As Boolean
Dim strFormName As String

    strFormName = "frmCstmzGlblBtnVlus"

    ' ToArray runs only after ValidateData accepts the form, so rejected input is never copied
    ' into the data that UpdateData saves.
    If ValidateData(strFormName) Then

        strFormName = "frmCstmzGlblBtnVlus"

        Call ToArray(strFormName)

        If UpdateData() Then

            MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onGlblBtnVlusOK_Click = True

        Else

            MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onGlblBtnVlusOK_Click = False

        End If

    Else

        onGlblBtnVlusOK_Click = False

    End If

End Function


''' <summary>
''' Same validate, copy and save chain as onGlblBtnVlusOK_Click, keyed by "frmCstmzCB".
''' </summary>
Public Function onCBOK_Click() As Boolean
Dim strFormName As String

    strFormName = "frmCstmzCB"

    If ValidateData(strFormName) Then

        strFormName = "frmCstmzCB"

        Call ToArray(strFormName)

        If UpdateData() Then

            MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onCBOK_Click = True

        Else

            MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onCBOK_Click = False

        End If

    Else

        onCBOK_Click = False

    End If

End Function


Public Sub onCBForm_Load(ByVal ofrmCstmzCB As frmCstmzCB)
Dim strSW As String

    With ofrmCstmzCB

        ' The stored switch is read as text: "0" selects optnBtns(0), and any other value,
        ' including an empty one, selects optnBtns(1).
        strSW = g_Parameters.CntrlBtn

        IsFormLoading = True

        'OE Cmd Bar Nm
        .cmbOELctn.Text = g_Parameters.OECmdBrNm

        'Txt Cmd Bar Nm
        .cmbWELctn.Text = g_Parameters.WECmdBrNm

        ' Equal stored names mean both bars share one location, so the "same as above" box starts
        ' checked. DoEvents lets queued window messages from that change run before loading
        ' continues.
        If g_Parameters.OECmdBrNm = g_Parameters.WECmdBrNm Then

            .chkSmAbv.CheckState = System.Windows.Forms.CheckState.Checked

            System.Windows.Forms.Application.DoEvents()

        End If


        'Control Button Caption
        .txtCntrlBtnCptn.Text = g_Parameters.CntrlBtnCptn

        'Control Button Tooltip
        .txtCntrlBtnTltp.Text = g_Parameters.CntrlBtnTltp

        'Set Control Button Options radio button behavior..
        Select Case strSW
            Case "0"
                .optnBtns(0).Checked = True
            Case Else
                .optnBtns(1).Checked = True
        End Select
        '(Off || On)

        System.Windows.Forms.Application.DoEvents()

        '0-None | 1-Icon | 2-Text
        .chkCBExplr.CheckState = NumericOnly(g_Parameters.CBExplr) '(0 || 1 || 2)

        .txtCstmTbLbl.Text = g_Parameters.CstmTbLbl

        .txtGrp1Lbl.Text = g_Parameters.Group1Label

        .txtGrp2Lbl.Text = g_Parameters.Group2Label

        .txtGrp3Lbl.Text = g_Parameters.Group3Label

        ' Called before IsFormLoading is cleared, so the grid is built while the flag is still
        ' True.
        InitializeGrid()

    End With

    IsFormLoading = False

End Sub


Public Sub onGlblBtnVlus_Load()

    With ofrmCstmzGlblBtnVlus

        ' The stored integer is cast directly to CheckState, so 1 checks the box and 0 clears it.
        .chkEdtAcs.CheckState = CType(g_Parameters.GetIntParameterByKey("EditAccess"), System.Windows.Forms.CheckState)

        ' Values outside 0 to 2 match no case, so the radio buttons keep their designer state.
        Select Case g_Parameters.GetIntParameterByKey("PrflBtnRadio")
            Case 0
                .radStandard.Checked = True
            Case 1
                .radProfile.Checked = True
            Case 2
                .radUserChoice.Checked = True
                ' ShwPrflBtn is read only in user-choice mode, and any nonzero value checks the
                ' box.
                .chkShowProfileButton.Checked = g_Parameters.GetIntParameterByKey("ShwPrflBtn") <> 0
        End Select

        .txtOptnLbl.Text = g_Parameters.PrflOptnChkBxLbl

        Dim strInsrt As String: strInsrt = g_Parameters.Insert
        ' Because of Option Compare Text, "\endofdoc" also matches the first case. An unrecognised
        ' value leaves both insert radios as they are.
        Select Case strInsrt 'End Of Body || Above Outlook E-Mail Signature
            Case "\EndOfDoc"      'End Of Body
                .rdoInsrtEOB.Checked = True
            Case "_MailAutoSig"     'Above Outlook E-Mail Signature
                .rdoInsrtAbvSgntr.Checked = True
        End Select

    End With

End Sub


''' <summary>
''' Index 0 matches the optnBtns(0) choice made for a stored "0" in onCBForm_Load and locks the
''' caption and tooltip fields. Any other index unlocks them.
''' </summary>
Public Sub onCBoptn_Click(ByRef Index As Short)

    With ofrmCstmzCB

        If Index = 0 Then

            .txtCntrlBtnCptn.Enabled = False

            .txtCntrlBtnTltp.Enabled = False

            .lblCptn.Enabled = False

            .lblTltp.Enabled = False

        Else

            .txtCntrlBtnCptn.Enabled = True

            .txtCntrlBtnTltp.Enabled = True

            .lblCptn.Enabled = True

            .lblTltp.Enabled = True

        End If

    End With

End Sub


Public Sub onLogoForm_Load()
Dim strLLF As String
Dim strCSP As String

    strLLF = g_Parameters.UseDsplyLogo
    strCSP = g_Parameters.CSPName
    With ofrmCstmzLogo

        .txtLogoFlNm.Text = g_Parameters.Logo

        .TxtLogoHprlnk.Text = g_Parameters.CSPWebSite

        .txtLogoTxt.Text = g_Parameters.AltLogoTxt
        .lblUsrDrctry.Text = g_DataFolder

        ' Only the exact text "1" turns on the display-logo fields. In the other branch the
        ' display text boxes are disabled and left unfilled.
        If strLLF = "1" Then

            .chkUseLogoFl.CheckState = System.Windows.Forms.CheckState.Checked

            System.Windows.Forms.Application.DoEvents()

            .lblLogoFlNm.Enabled = True
            .txtDsplyLogoFlNm.Enabled = True

            .txtDsplyLogoFlNm.Text = g_Parameters.DsplyLogo

            .lblHprlnk.Enabled = True
            .txtDsplyLogoHprlnk.Enabled = True

            .txtDsplyLogoHprlnk.Text = g_Parameters.DsplyLnk

            .lblLogoTxt.Enabled = True
            .txtDsplyLogoTxt.Enabled = True

            .txtDsplyLogoTxt.Text = g_Parameters.DsplyTxt

        Else

            .chkUseLogoFl.CheckState = System.Windows.Forms.CheckState.Unchecked

            System.Windows.Forms.Application.DoEvents()

            .lblLogoFlNm.Enabled = False
            .txtDsplyLogoFlNm.Enabled = False

            .lblHprlnk.Enabled = False
            .txtDsplyLogoHprlnk.Enabled = False

            .lblLogoTxt.Enabled = False
            .txtDsplyLogoTxt.Enabled = False

        End If

        ' For one fixed provider name, fraDLF is moved up to fraLLF's position and takes its
        ' place, and fraLLF is hidden.
        If strCSP = "Example Software LLC" Then

            .fraDLF.Top = .fraLLF.Top

            .fraDLF.Text = "Your Logo"

            .fraLLF.Visible = False

            .lblUsrLogo.Visible = True

        Else

            .fraLLF.Visible = True

            .lblUsrLogo.Visible = False

        End If

    End With

End Sub


''' <summary>
''' Mirrors the enable rules of onLogoForm_Load. Unchecking also empties the three display fields,
''' so a later save stores them blank.
''' </summary>
Public Sub onLogochkUseLogoFl_Click()

    With ofrmCstmzLogo

        If .chkUseLogoFl.CheckState = System.Windows.Forms.CheckState.Checked Then

            .lblLogoFlNm.Enabled = True
            .txtDsplyLogoFlNm.Enabled = True

            .lblHprlnk.Enabled = True
            .txtDsplyLogoHprlnk.Enabled = True

            .lblLogoTxt.Enabled = True
            .txtDsplyLogoTxt.Enabled = True

        Else

            .txtDsplyLogoFlNm.Text = ""
            .txtDsplyLogoHprlnk.Text = ""
            .txtDsplyLogoTxt.Text = ""

            .lblLogoFlNm.Enabled = False
            .txtDsplyLogoFlNm.Enabled = False

            .lblHprlnk.Enabled = False
            .txtDsplyLogoHprlnk.Enabled = False

            .lblLogoTxt.Enabled = False
            .txtDsplyLogoTxt.Enabled = False

        End If

    End With

End Sub


''' <summary>
''' Same validate, copy and save chain, keyed by "frmCstmzLogo".
''' </summary>
Public Function onLogocmdOK_Click() As Boolean
Dim strFormName As String

    strFormName = "frmCstmzLogo"

    If ValidateData(strFormName) Then

        strFormName = "frmCstmzLogo"

        Call ToArray(strFormName)

        If UpdateData() Then

            MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onLogocmdOK_Click = True

        Else

            MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onLogocmdOK_Click = False

        End If

    Else

        onLogocmdOK_Click = False

    End If

End Function


Public Sub onMsgForm_Load()

    With ofrmCstmzMsg

        .txtMsgURL.Text = g_Parameters.Message

        .txtMsgHprlnk.Text = g_Parameters.MessageLink

        .txtMsgTxt.Text = g_Parameters.AltMsgTxt

    End With

End Sub


''' <summary>
''' Same validate, copy and save chain, keyed by "frmCstmzMsg".
''' </summary>
Public Function onMsgOK_Click() As Boolean

Dim strFormName As String

    strFormName = "frmCstmzMsg"

    If ValidateData(strFormName) Then

        strFormName = "frmCstmzMsg"

        Call ToArray(strFormName)

        If UpdateData() Then

            MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onMsgOK_Click = True

        Else

            MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onMsgOK_Click = False

        End If

    Else

        onMsgOK_Click = False

    End If

End Function


Public Sub onLcnsForm_Load(ByVal ofrmCstmzLcns As CustomizeLicenseForm)

    With ofrmCstmzLcns

        .txtCrprtnNm.Text = g_Parameters.CSPName
        .txtPrdctKy.Text = g_Parameters.Key

    End With

End Sub


''' <summary>
''' Declared without a return type, so the True or False result is returned as an Object. The chain
''' itself matches the other OK routines, keyed by "frmCstmzLcns".
''' </summary>
Public Function onLcnsOK_Click()

    Dim strFormName As String

    strFormName = "frmCstmzLcns"

    If ValidateData(strFormName) Then

        strFormName = "frmCstmzLcns"

        Call ToArray(strFormName)

        If UpdateData() Then

            MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onLcnsOK_Click = True

        Else

            MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onLcnsOK_Click = False

        End If

    Else

        onLcnsOK_Click = False

    End If

End Function


Public Sub onCkUrlForm_Load()

    With ofrmCstmzUrl

        ' As with EditAccess, the stored integer becomes the CheckState directly.
        .chkCookie.CheckState = CType(g_Parameters.GetIntParameterByKey("UseCookies"), System.Windows.Forms.CheckState)
        .txtCkURL.Text = g_Parameters.CstmztnFlNm


    End With

End Sub


''' <summary>
''' Same validate, copy and save chain, keyed by "frmCstmzUrl".
''' </summary>
Public Function onCkUrlOk_Click() As Boolean
Dim strFormName As String

    strFormName = "frmCstmzUrl"

    If ValidateData(strFormName) Then

        strFormName = "frmCstmzUrl"

        Call ToArray(strFormName)

        If UpdateData() Then

            MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onCkUrlOk_Click = True

        Else

            MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onCkUrlOk_Click = False

        End If

    Else

        onCkUrlOk_Click = False

    End If

End Function


Public Sub onCBchkSmAbv_Click()

    With ofrmCstmzCB

        ' Checking copies the OE location into the WE box and locks it. Unchecking only unlocks
        ' the box and keeps the copied text.
        If .chkSmAbv.CheckState = System.Windows.Forms.CheckState.Checked Then

            .cmbWELctn.Text = .cmbOELctn.Text

            .cmbWELctn.Enabled = False

        Else

            .cmbWELctn.Enabled = True

        End If

    End With

End Sub


Public Sub onSprtrTxtForm_Load()

    With ofrmCstmzST

        ' The stored language text becomes the list index. Text that is not numeric makes CShort
        ' throw, and a number outside the item range is rejected by SelectedIndex.
        .cmbLngge.SelectedIndex = CShort(g_Parameters.Lngge)
        .txtSprtrTxt.Text = g_Parameters.SeparatorTxt
        .txtOptnCptn.Text = g_Parameters.OptnCptn
        .fraLngge.Visible = False

    End With

End Sub


''' <summary>
''' Returns an Object for the same reason as onLcnsOK_Click, and follows the same chain keyed by
''' "frmCstmzST".
''' </summary>
Public Function onSprtrTxtOK_Click()

Dim strFormName As String

    strFormName = "frmCstmzST"

    If ValidateData(strFormName) Then

        strFormName = "frmCstmzST"

        Call ToArray(strFormName)

        If UpdateData() Then

            MsgBox("Data has been updated.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onSprtrTxtOK_Click = True

        Else

            MsgBox("Message ID 7005 - Unable to save Collaboration Addin parameters.", MsgBoxStyle.OkOnly, "Collaboration Addin for Outlook")

            onSprtrTxtOK_Click = False

        End If

    Else

        onSprtrTxtOK_Click = False

    End If

End Function


Friend Sub ON_grdGroupLocations_CellContentClick( _
        ByVal RowIndex As Integer, _
        ByVal ColumnIndex As Integer)

    With ofrmCstmzCB

        ' EditedFormattedValue holds the checkbox state the click is producing, before it is
        ' committed to Value.
        Select Case RowIndex
            ' For example, clicking row 5 so that it becomes True writes "0" into row 6. Cells
            ' painted LightGray are skipped, so a disabled pair is never changed.
            Case 5, 8
                If .grdGroupLocations.Rows(RowIndex).Cells(ColumnIndex).Style.BackColor _
                        <> System.Drawing.Color.LightGray Then
                    .grdGroupLocations.Rows(RowIndex + 1).Cells(ColumnIndex).Value = _
                    If(CBool(.grdGroupLocations.Rows(RowIndex). _
                    Cells(ColumnIndex).EditedFormattedValue), "0", "1")
                End If
            Case 6, 9
                If .grdGroupLocations.Rows(RowIndex).Cells(ColumnIndex).Style.BackColor _
                        <> System.Drawing.Color.LightGray Then
                    .grdGroupLocations.Rows(RowIndex - 1).Cells(ColumnIndex).Value = _
                    If(CBool(.grdGroupLocations.Rows(RowIndex). _
                    Cells(ColumnIndex).EditedFormattedValue), "0", "1")
                End If
            ' Home rows pass their row number on so that the two open rows below them follow the
            ' home cell's new state.
            Case 4, 7
                EnableTabRows(RowIndex)
        End Select

    End With

End Sub


''' <summary>
''' Expects a home row index (4 or 7 from the grid click handler), so rows RowIndex+1 and RowIndex+2
''' must exist. For example, 4 updates rows 5 and 6.
''' </summary>
Friend Sub EnableTabRows(ByVal RowIndex As Integer)
Dim i As Integer
Dim NextRowIndex As Integer
Dim NextNextRowIndex As Integer
Dim OOCell As DataGridViewCell
Dim OLNRCell As DataGridViewCell
Dim OLNNRCell As DataGridViewCell

    NextRowIndex = RowIndex + 1 'OLNR
    NextNextRowIndex = RowIndex + 2 'OLNNR

    With ofrmCstmzCB

        ' Only columns 1 to 3 are touched. Each column's open cells are enabled or disabled
        ' separately, following that column's home cell.
        For i = 1 To 3

            OOCell = .grdGroupLocations.Rows(RowIndex).Cells(i)
            OLNRCell = .grdGroupLocations.Rows(NextRowIndex).Cells(i)
            OLNNRCell = .grdGroupLocations.Rows(NextNextRowIndex).Cells(i)
            Call EnableCell(OLNRCell, CBool(OOCell.EditedFormattedValue))
            Call EnableCell(OLNNRCell, CBool(OOCell.EditedFormattedValue))

        Next

    End With

End Sub


Friend Sub onfrmPrpty_Load()


End Sub

End Module
