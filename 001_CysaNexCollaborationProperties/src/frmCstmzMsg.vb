' A form for editing the txtMsgTxt, txtMsgURL and txtMsgHprlnk boxes. Loading hands off to
' onMsgForm_Load, and OK hands off to onMsgOK_Click. The three boxes share the same two
' behaviours: entering a box selects all of its text, and each keystroke is screened by ValidChar.
Option Strict Off
Option Explicit On

Friend Class frmCstmzMsg
	Inherits System.Windows.Forms.Form
	Private Const frmCstmzMsg_marker As String = "^*|frmCstmzMsg.frm,$Revision: 1 $,$Date: 6/21/11 7:15a $|"
	
	Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' The form closes only when onMsgOK_Click returns True, so a False result leaves the form open
	''' with the user's entries kept.
	''' </summary>
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		If onMsgOK_Click() Then Me.Close()
	End Sub
	
	Private Sub frmCstmzMsg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		onMsgForm_Load()
	End Sub
	
	Private Sub txtMsgHprlnk_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMsgHprlnk.Enter
		With txtMsgHprlnk
			' Selecting from position 0 through Len(.Text) highlights the whole value, so typing
			' replaces it rather than inserting into it.
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With
	End Sub
	
	Private Sub txtMsgHprlnk_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMsgHprlnk.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' A rejected key becomes character 0 and beeps. Setting Handled then stops the box from
		' inserting it. An accepted key goes through Asc and Chr and is passed back unchanged.
		If Not ValidChar(KeyAscii) Then
			KeyAscii = 0
			Beep()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtMsgTxt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMsgTxt.Enter
		With txtMsgTxt
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With
	End Sub
	
	Private Sub txtMsgTxt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMsgTxt.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Not ValidChar(KeyAscii) Then
			KeyAscii = 0
			Beep()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtMsgURL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMsgURL.Enter
		With txtMsgURL
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With
	End Sub
	
	Private Sub txtMsgURL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMsgURL.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Not ValidChar(KeyAscii) Then
			KeyAscii = 0
			Beep()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
