' A dialog form with OK and Cancel buttons and two text boxes that filter typed keys through
' ValidChar. Loading hands off to onSprtrTxtForm_Load. OK closes the form only when
' onSprtrTxtOK_Click returns True, so a False result keeps the dialog open, while Cancel always
' closes it.
Option Strict Off
Option Explicit On

Friend Class frmCstmzST
	Inherits System.Windows.Forms.Form

    Private Const frmCstmzSt_marker As String = "^*|frmCstmzSt.frm,$Revision: 1 $,$Date: 4/27/13 6:10p $|"

    Private Sub Text1_Change()

    End Sub

    Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click

        Me.Close()

    End Sub

	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        If onSprtrTxtOK_Click() Then

            Me.Close()

        End If

	End Sub

	Private Sub frmCstmzST_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        onSprtrTxtForm_Load()

	End Sub

	Private Sub txtOptnCptn_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptnCptn.Enter

		With txtOptnCptn
			' Selecting from 0 for the full text length means the next keystroke replaces the
			' whole entry.
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With

	End Sub

    Private Sub txtOptnCptn_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOptnCptn.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ValidChar(KeyAscii) = False Then

            ' A rejected key is set to 0 with a beep, and the check below marks it handled so the
            ' box never receives it.
            KeyAscii = 0 : Beep()

        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then eventArgs.Handled = True


    End Sub

	Private Sub txtSprtrTxt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSprtrTxt.Enter

		With txtSprtrTxt
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With

	End Sub

	''' <summary>
	''' Uses the same key filter as txtOptnCptn_KeyPress.
	''' </summary>
	Private Sub txtSprtrTxt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSprtrTxt.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If ValidChar(KeyAscii) = False Then

            KeyAscii = 0 : Beep()

        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

End Class
