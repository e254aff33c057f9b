Option Compare Text
Option Explicit On

''' <summary>
''' Preview of the add-in's first-run setup form and welcome message, built from the values saved
''' in the INI (frmCstmzBtns, button type Setup). A preview only: nothing here saves a setting.
''' </summary>
Friend Module modStUp

    Private Const modStUp_marker As String = "^*|modStUp.vb,$Revision: 1 $|"

    ''' <summary>
    ''' Shows the saved welcome text (WlcmTxt) on frmStUp. With no welcome text, no form is shown.
    ''' </summary>
    Friend Sub ShwWlcm()
        Dim s As String
        Dim frm As frmStUp

        s = Replace(ParametersINI.g_Parameters.WlcmTxt, "#NewLine#", System.Environment.NewLine)
        If s = "" Then Exit Sub

        frm = New frmStUp
        With frm
            ShwBnr(frm)
            .lblInstrctns.Visible = False
            .lblWlcm.Text = s
            .lblWlcm.Visible = True
            .btnOK.Text = "Next >"
            ' The Cancel button is hidden, so Next takes its place.
            .btnOK.Left = .btnCncl.Left
            .btnCncl.Visible = False
            .ShowDialog()
        End With
        frm.Close()
    End Sub

    ''' <summary>
    ''' Shows the setup form as the add-in builds it: the saved title and instructions, one row per
    ''' labelled parameter (CSPPRMTRLBLn, default CSPPRMTRn) and per labelled list (CSPLSTLBLn,
    ''' default CSPLSTn). The welcome text comes first when DsplyWlcmFrm is True.
    ''' </summary>
    Friend Sub HndlStUpBtn_Click(Optional ByVal DsplyWlcmFrm As Boolean = False)
        Dim frm As frmStUp
        Dim idx As Integer
        Dim lft As Integer
        Dim blnLst As Boolean

        If DsplyWlcmFrm Then ShwWlcm()

        frm = New frmStUp
        With frm
            ShwBnr(frm)
            .lblWlcm.Visible = False
            .Text = ParametersINI.g_Parameters.CSPStUpFrmTtl
            .lblInstrctns.Text = Replace(ParametersINI.g_Parameters.CSPStUpInstrctns, "#NewLine#", System.Environment.NewLine)
            .lblInstrctns.Visible = True

            ' lft is the running Top of the next row.
            lft = .lblInstrctns.Top + .lblInstrctns.Height + 10
            For idx = 0 To 9
                If Not AddStUpRow(frm, "CSPPRMTRLBL" & idx, "CSPPRMTR" & idx, False, lft) Then Exit For
            Next
            For idx = 0 To 1
                If Not AddStUpRow(frm, "CSPLSTLBL" & idx, "CSPLST" & idx, True, lft) Then Exit For
                blnLst = True
            Next
            ' Enter must make new lines in the list boxes, so OK is then no Accept button.
            If blnLst Then .AcceptButton = Nothing

            .btnOK.Text = "OK"
            .Panel1.Height = lft + 15
            .Height = .Panel1.Height + 85
            .btnOK.Top = .Height - .btnOK.Height - 48
            .btnCncl.Top = .btnOK.Top
        End With

        If CSPCstmStUp(frm) Then frm.ShowDialog()
        frm.Close()
    End Sub

    ''' <summary>
    ''' OK of the preview: the entries are only shown, never saved, so the form just hides.
    ''' </summary>
    Friend Sub ON_frmStUp_btnOK_Click(ByVal ths_frmStUp As frmStUp)
        ths_frmStUp.HideForm = True
    End Sub

    ''' <summary>
    ''' The banner the add-in shows on its setup form, when the file is in the images folder.
    ''' </summary>
    Private Sub ShwBnr(ByVal ThsFrm As frmStUp)
        Dim strBnr As String = ParametersINI.g_DataFolder & "\images\ca499x58.bmp"

        If Dir(strBnr) <> "" Then ThsFrm.imgLgo.Image = Image.FromFile(strBnr)
    End Sub

    ''' <summary>
    ''' Adds one label and text box row to the form's panel at lft and moves lft below it. Returns
    ''' False, adding nothing, when the saved label strLblKey is empty.
    ''' </summary>
    Private Function AddStUpRow(ByVal ThsFrm As frmStUp, ByVal strLblKey As String, ByVal strVluKey As String, ByVal blnLst As Boolean, ByRef lft As Integer) As Boolean
        Dim strLbl As Label
        Dim strTxtBx As TextBox
        Dim s As String

        s = ParametersINI.g_Parameters.GetStringParameterByKey(strLblKey)
        If s = "" Then Return False

        strLbl = New Label
        strLbl.Name = strLblKey
        strLbl.Location = New System.Drawing.Point(10, lft)
        strLbl.Width = 200
        strLbl.TextAlign = ContentAlignment.TopRight
        strLbl.Text = s
        ThsFrm.Panel1.Controls.Add(strLbl)

        strTxtBx = New TextBox
        strTxtBx.Name = strVluKey
        strTxtBx.Location = New System.Drawing.Point(212, lft)
        strTxtBx.Width = 280
        strTxtBx.Text = Replace(ParametersINI.g_Parameters.GetStringParameterByKey(strVluKey), "#NewLine#", System.Environment.NewLine)
        If blnLst Then
            strTxtBx.Multiline = True
            strTxtBx.ScrollBars = ScrollBars.Both
            strTxtBx.WordWrap = False
            strTxtBx.Height = 80
        End If
        ThsFrm.Panel1.Controls.Add(strTxtBx)
        lft += strTxtBx.Height + 2

        Return True
    End Function

End Module
