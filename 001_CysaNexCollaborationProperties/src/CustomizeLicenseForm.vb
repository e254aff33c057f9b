Option Strict Off
Option Explicit On
Friend Class CustomizeLicenseForm
	Private Const frmCstmzLcns_marker As String = "^*|frmCstmzLcns.frm,$Revision: 4 $,$Date: 11/10/12 6:27p $|"
	
	Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
		' Esc also lands here, because this button is the form's CancelButton.
		Me.Close()
	End Sub
	
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' The dialog stays open when onLcnsOK_Click returns False, so the user can correct the
		' values in place.
		If onLcnsOK_Click() Then Me.Close()
	End Sub
	
	Private Sub CustomizeLicenseForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'-----------------------------------------------------------------------------------------------------------------------------------------------
		' This form lets users set the values the product license information that was passed in on the command line; this value cannot be
		' saved to the INI file until the user registers the INI file (with syncware.exe file) or calls and give the new information to
		' RENRAVEL so a new INI file can be created.
		'-----------------------------------------------------------------------------------------------------------------------------------------------
		
		' (rev 5.1.08) replaced code with procedure call
		onLcnsForm_Load(Me)
		
	End Sub
	
	Private Sub txtCrprtnNm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCrprtnNm.Enter
		'(10-9-06 rev. 1.78) created to highlight all text in the corporation name textbox when it receives focus
		With txtCrprtnNm
			.SelectionStart = 0
			' Selecting the whole text lets typing replace the existing value; an empty field
			' gives a zero-length selection.
			.SelectionLength = Len(.Text)
		End With
	End Sub
	
	Private Sub txtCrprtnNm_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCrprtnNm.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Zero marks a rejected key for the checks below.
        If Not ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If

        ' A rejected key is written back as Chr(0), and Handled = True stops the TextBox from
        ' inserting it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub txtPrdctKy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrdctKy.Enter
		'(10-9-06 rev. 1.78) created to highlight all text in the product key textbox when it receives focus
		With txtPrdctKy
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With
	End Sub
	
	Private Sub txtPrdctKy_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrdctKy.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' verify incoming characters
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
