' A settings form that passes each of its events to shared routines, mostly handing over itself
' (Me) and, for grouped controls, a numeric index. Loading, the checkbox pairs, the six option
' buttons, OK and the Setup and Advanced buttons all call these routines, so the form keeps little
' logic of its own. OK closes the form only when the shared validation returns True, while Cancel
' always closes it. The Welcome preview briefly swaps the global welcome text for the edited text
' and then puts the old value back.
Partial Public Class frmCstmzBtns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are Public WithEvents fields, so Handles clauses can wire them to handlers and code
    ''' outside the form can reach them.
    ''' </summary>
    Public WithEvents _lblSbstnVrbl_7 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_6 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_5 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_4 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_3 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_2 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_1 As System.Windows.Forms.Label
    Public WithEvents _lblSbstnVrbl_0 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_9 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_7 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_2 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_13 As System.Windows.Forms.Label
    Public WithEvents _lblGnrc_15 As System.Windows.Forms.Label
    Public WithEvents cmdStUp As System.Windows.Forms.Button
    Public WithEvents cmdWlcm As System.Windows.Forms.Button
    Public WithEvents chkRnStUp As System.Windows.Forms.CheckBox
    Public WithEvents _lblGnrc_3 As System.Windows.Forms.Label
    Public WithEvents frmCspBtnID As System.Windows.Forms.GroupBox
    Public WithEvents txtCspBtnID As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lblLctn As System.Windows.Forms.Label

    Private Sub frmCstmzBtns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Passing Me lets the shared loader fill this particular form's controls.
        Call onBtnsForm_Load(Me)

    End Sub

    Private Sub txtPrtcpntCd_TextChanged(sender As Object, e As EventArgs) Handles txtPrtcpntCd.TextChanged

    End Sub

    Private Sub chkTHAdUrl0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTHAdUrl0.Click

        ' The index tells the shared routine which of the two paired URL checkboxes was clicked.
        ' This routine takes the form first and the index second.
        Call onChkTHAdURL_Click(Me, 0)

    End Sub

    Private Sub chkTHAdUrl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTHAdUrl1.Click

        Call onChkTHAdURL_Click(Me, 1)

    End Sub

    Private Sub chkFnPrnt0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFnPrnt0.Click

        ' The argument order here is the reverse of onChkTHAdURL_Click: index first, then the
        ' form.
        Call onChkFnPrnt_Click(0, Me)

    End Sub

    Private Sub chkFnPrnt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFnPrnt1.Click

        Call onChkFnPrnt_Click(1, Me)

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' If onBtnsOK_Click returns anything other than True, the form stays open and its current
        ' entries are kept.
        If onBtnsOK_Click(Me) = True Then Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Cancel closes the form directly, without passing through onBtnsOK_Click.
        Me.Close()

    End Sub

    Private Sub rdoTextHyperlink_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTextHyperlink.CheckedChanged

        ' CheckedChanged fires both on the button being cleared and on the one being selected. The
        ' Checked test ensures the shared routine runs once per change, with indices 0 to 5 for
        ' the six options.
        If rdoTextHyperlink.Checked Then Call on_rdo_CheckedChanged(0, Me)

    End Sub

    Private Sub rdoSchedule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSchedule.CheckedChanged

        If rdoSchedule.Checked Then Call on_rdo_CheckedChanged(1, Me)

    End Sub

    Private Sub rdoWebDialogs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoWebDialogs.CheckedChanged

        If rdoWebDialogs.Checked Then Call on_rdo_CheckedChanged(2, Me)

    End Sub

    Private Sub rdoCSPDefined_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCSPDefined.CheckedChanged

        If rdoCSPDefined.Checked Then Call on_rdo_CheckedChanged(3, Me)

    End Sub

    Private Sub rdoSetup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSetup.CheckedChanged

        If rdoSetup.Checked Then Call on_rdo_CheckedChanged(4, Me)

    End Sub

    Private Sub rdoProfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoProfile.CheckedChanged

        If rdoProfile.Checked Then Call on_rdo_CheckedChanged(5, Me)

    End Sub

    Private Sub VScroll1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll

        ' A negative Top moves the inner picture up behind the visible area. For example, a scroll
        ' Value of 120 sets Top to -120, bringing content 120 pixels down into view.
        PctrInr.Top = -VScroll1.Value

    End Sub

    Private Sub cmdStUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStUp.Click

        MsgBox("NOTE: If you made changes to the Setup form you must save them before they will be displayed.", MsgBoxStyle.Exclamation)

        ' The warning is shown before the Setup handler runs, because the Setup form shows only
        ' saved changes.
        Call HndlStUpBtn_Click(False)

    End Sub

    Private Sub cmdWlcm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWlcm.Click

        ' The saved value is kept so the preview can show the unsaved text box contents without
        ' leaving them in g_Parameters.
        Dim previousIm As String = g_Parameters.WlcmTxt

        If Not previousIm = txtWlcm.Text Then g_Parameters.WlcmTxt = txtWlcm.Text

        Call ShwWlcm()

        ' Restoring the saved value means the preview alone never changes the stored welcome text.
        g_Parameters.WlcmTxt = previousIm

    End Sub

    Private Sub cmdAdvncd_Click(sender As Object, e As EventArgs) Handles cmdAdvncd.Click

        Call onCmdAdvncd_Click()

    End Sub
End Class
