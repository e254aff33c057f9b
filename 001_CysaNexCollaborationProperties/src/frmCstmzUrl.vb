' A text-entry dialog whose load and OK checks are handled by onCkUrlForm_Load and
' onCkUrlOk_Click, while each keystroke in txtCkURL is screened by validChar.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmCstmzUrl
    Inherits System.Windows.Forms.Form

    Const frmCstmzUrl_marker As String = "^*|frmCstmzUrl.frm,$Revision: 1 $,$Date: 6/21/11 7:15a $|"

    Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click

        Me.Close()

    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        ' The dialog closes only when the check returns True; otherwise it stays open so the entry
        ' can be corrected.
        If onCkUrlOk_Click() Then Me.Close()

    End Sub

	Private Sub frmCstmzUrl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		onCkUrlForm_Load()

	End Sub

	Private Sub txtCkURL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCkURL.Enter

        With txtCkURL
            ' Selecting the whole text on focus lets the next keystroke replace the existing
            ' value.
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With

    End Sub

    Private Sub txtCkURL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCkURL.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If Not validChar(KeyAscii) Then
            ' A rejected key becomes code 0, which the handled flag below stops from being
            ' inserted.
            KeyAscii = 0
            Beep()
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

End Class
