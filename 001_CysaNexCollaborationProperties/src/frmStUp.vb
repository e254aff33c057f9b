' Startup dialog whose outcome the caller reads from the shared g_Cancel flag once the form is
' hidden. Cancel and user closing set the flag. OK clears it, then either just dismisses the
' welcome view or passes the form to modStUp.ON_frmStUp_btnOK_Click. HideForm is read after that
' call and decides whether the dialog hides or stays open.
Option Compare Text


Friend Class frmStUp

    Const frmStUp_marker As String = "^*|frmStUp.frm,$Revision: 12 $,$Date: 8/16/15 12:26p $|"

    Private _HideForm As Boolean
    Friend Property HideForm() As Boolean
        Get
            Return _HideForm
        End Get
        Set(ByVal value As Boolean)
            _HideForm = value
        End Set
    End Property

    Private Sub btnCncl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCncl.Click

        ' Hiding instead of closing keeps the form instance and its controls available to the
        ' caller.
        g_Cancel = True
        Me.Hide()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        g_Cancel = False
        ' When the welcome label is showing, OK only dismisses the form and skips the setup
        ' handler.
        If lblWlcm.Visible Then
            Me.Hide()
            Exit Sub
        End If

        ' Load makes the form TopMost, so it is pushed back while the handler runs.
        Me.SendToBack()
        Call modStUp.ON_frmStUp_btnOK_Click(Me)

        ' This is checked only after the handler returns, so any value set during that call takes
        ' effect.
        If HideForm Then
            Me.Hide()
        Else
            Me.BringToFront()
            Panel1.Focus()
        End If

    End Sub

    Private Sub frmStUp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Panel1.Focus()
    End Sub

    Private Sub frmStUp_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Only a user close counts as cancel. Closes started from code or by Windows leave
        ' g_Cancel unchanged.
        If e.CloseReason = CloseReason.UserClosing Then g_Cancel = True

    End Sub

    Private Sub txtLst_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtPrmtr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmStUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TopMost = True
        ' Dir returns an empty string when the file is missing, so the default icon stays.
        If Dir(g_DataFolder & "\images\ca32x32x256.ico") <> String.Empty Then Me.Icon = New Icon(g_DataFolder & "\images\ca32x32x256.ico")
        LnkQckStrt.Visible = False

    End Sub

    Private Sub LnkQckStrt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkQckStrt.LinkClicked

        Call OpnAdrs("www.cysanex.com/documents/QuickStart.pdf")

    End Sub

End Class
