' A form that records whether the user cancelled in the shared flag basOutlook.g_Cancel and hands
' OK and list-button work to ON_frmStUp_btnOK_Click and ON_btnTo_Click. Its OK handler reads
' HideForm after that call to decide whether to hide or stay open.
Option Compare Text


'*|frmStUp.frm,$Revision: 13 $,$Date: 11/28/15 11:39p $|
Partial Class frmStUp
    Private Const frmStUp_marker As String = "^*|frmStUp.frm,$Revision: 13 $,$Date: 11/28/15 11:39p $|"

    Friend Property HideForm As Boolean
    Private Sub btnCncl_Click(sender As System.Object, e As System.EventArgs) Handles btnCncl.Click
        basOutlook.g_Cancel = True
        Me.Hide()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        basOutlook.g_Cancel = False
        ' While the welcome label shows, OK only hides the form and skips the handler.
        If lblWlcm.Visible = True Then
            Me.Hide()
        Else
            ' The form is TopMost, so it steps back while the handler runs and returns to the
            ' front if it stays open.
            Me.SendToBack()
            ON_frmStUp_btnOK_Click(Me)
            If Me.HideForm Then
                Me.Hide()
            Else
                Me.BringToFront()
                Me.Panel1.Focus()
            End If
        End If
    End Sub

    Private Sub frmStUp_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.Panel1.Focus()
    End Sub

    Private Sub frmStUp_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close counts as cancelling; other close reasons leave g_Cancel unchanged.
        If e.CloseReason = CloseReason.UserClosing Then
            basOutlook.g_Cancel = True
        End If
    End Sub

    Private Sub txtLst_GotFocus(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtPrmtr_GotFocus(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub frmStUp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        ' Dir returns an empty string when the icon file is missing, so the default icon is kept.
        If Dir(ParametersINI.g_DataFolder & "\images\ca32x32x256.ico") <> "" Then
            Me.Icon = New Icon(ParametersINI.g_DataFolder & "\images\ca32x32x256.ico")
        End If
    End Sub

    Private Sub LnkQckStrt_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkQckStrt.LinkClicked
        OpnAdrs("www.vendor.example/documents/QuickStart.pdf")
    End Sub

    Private Sub btnTo_Click(sender As System.Object, e As System.EventArgs) Handles btnToList.Click
        ' The handler's return value replaces the whole recipient list text.
        Me.RecipientList.Text = ON_btnTo_Click(Me)
    End Sub
End Class
