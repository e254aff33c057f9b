' Prompts for an add-in registration key, strips it to digits and passes it to
' RegisterWithRENRAVEL, hiding the form only when that returns True, while the continue button
' hides it without registering. Another button opens the registration page built from
' g_Parameters.
Option Compare Text

Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Friend Class frmUnrgstrd

Private Const frmUnrgstrd_marker As String = _
        "^*|" & _
        "frmUnrgstrd.frm," & _
        "$Revision: 9 $," & _
        "$Date: 8/16/15 5:43p $" & "|"

    Private Sub cmdRgstr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRgstr.Click

        Dim csh As Windows.Forms.Cursor

        ' The empty check runs before non-digits are stripped, so input such as "ab-" passes here
        ' and reaches RegisterWithRENRAVEL as an empty string.
        If Me.txtKey.Text = String.Empty Then

            MsgBox("You must enter a Key to Register the Add-in")

        Else

            csh = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            Dim strKey As String = Me.txtKey.Text
            ' do not let anything but numbers through to the key
            strKey = Regex.Replace(strKey, "[^\d]", "")

            ' On failure the form stays open, so the user can retry.
            If RegisterWithRENRAVEL(strKey) Then Me.Hide()

            Cursor.Current = csh

        End If

    End Sub

    Private Sub cmdCntn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCntn.Click

        Me.Hide()

    End Sub

    Private Sub frmUnrgstrd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If e.CloseReason = CloseReason.UserClosing Then
        End If

    End Sub

    Private Sub frmUnrgstrd_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Dir returns an empty string when the file is missing, so the default icon is kept.
        If Dir(g_DataFolder & "\images\ca32x32x256.ico") <> "" Then Me.Icon = New Icon(g_DataFolder & "\images\ca32x32x256.ico")
    End Sub

    Private Sub btnPurchaseKey_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPurchaseKey.Click
        Dim strWebLoc As String = g_Parameters.CSPWebSite & "/" & g_Parameters.RgstrtnPg
        ' OpnAdrs hands the URL to the shell's default handler.
        OpnAdrs(strWebLoc)

    End Sub

End Class
