' Message dialog form. OK sets an OK result, hides both icon pictures and hides the form. Loading
' sets the window icon only when the icon file exists. A button copies the message text to the
' clipboard.
Option Compare Text
Option Explicit On
Option Strict On

Friend Class frmMsg
    Inherits System.Windows.Forms.Form

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        ' Both pictures are hidden first, so a reused instance starts with neither icon shown.
        NotVisible()
        Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub frmMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Dir$ returns an empty string for a missing file, so the default icon stays instead of
        ' the Icon constructor failing.
        If Dir$(g_DataFolder & "\images\ca32x32x256.ico") <> "" Then
            Me.Icon = New Icon(g_DataFolder & "\images\ca32x32x256.ico")
        End If
    End Sub
    Private Sub NotVisible()
        pctrCrtcl.Visible = False
        pctrInfrmtn.Visible = False
    End Sub

    Private Const frmMsg_marker As String = "^*|frmMsg.frm,$Revision: 4 $,$Date: 3/25/15 11:32p $|"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' True keeps the copied text on the clipboard after the application exits.
        Clipboard.SetDataObject(lblMsg.Text, True)
    End Sub
End Class
