''' <summary>
''' Handles a logo settings dialog by passing load, checkbox and OK events to the onLogo routines.
''' The OK routine's Boolean result decides whether the form closes, while Cancel closes it at once.
''' The checkbox handler does nothing while IsInitializing is True. Each of the six text boxes
''' selects all its text when entered. Each also filters typed characters through
''' basOutlook.ValidChar, suppressing and beeping on any character that check rejects.
''' </summary>
Friend Class frmCstmzLogo
	Inherits System.Windows.Forms.Form

	Private Const frmCstmzLogo_marker As String = "^*|frmCstmzLogo.frm,$Revision: 3 $,$Date: 3/22/15 12:46p $|"

	''' <summary>
	''' Backing field for IsInitializing; it starts False, so the check-state handler acts unless
	''' the flag is set True first.
	''' </summary>
	Private _IsInitializing As Boolean
	
	Private Sub chkUseLogoFl_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseLogoFl.CheckStateChanged
		' While the flag is True, check-state changes skip the click logic entirely.
		If IsInitializing Then Exit Sub
		
		onLogochkUseLogoFl_Click()
	End Sub

	Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
		Me.Close()
	End Sub

	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' A False result keeps the dialog open with its current values, so only a True result ends
		' it.
		If onLogocmdOK_Click() Then
			Me.Close()
		End If
	End Sub
	
	Private Sub frmCstmzLogo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		onLogoForm_Load()
	End Sub

	Private Sub txtDsplyLogoFlNm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDsplyLogoFlNm.Enter
		With txtDsplyLogoFlNm
			' Selecting from 0 for the full length lets typing replace the old value; for empty
			' text the length is 0 and nothing is selected.
			.SelectionStart = 0
			.SelectionLength = Len(.Text)
		End With
	End Sub

	Private Sub txtDsplyLogoFlNm_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDsplyLogoFlNm.KeyPress
		' Asc gives the character's code, narrowed to Short because ValidChar takes the key code
		' in this form.
		Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
		
		If Not basOutlook.ValidChar(KeyAscii) Then
			' Zeroing the code marks the key as rejected for both the KeyChar rewrite and the
			' Handled test below.
			KeyAscii = 0
			Beep()
		End If
		' A rejected key becomes Chr(0), and an accepted one is written back unchanged.
		eventArgs.KeyChar = Chr(KeyAscii)
		
		' Handled stops the text box from inserting the character. Keys such as Backspace survive
		' only if ValidChar accepts their code.
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

    Private Sub txtDsplyLogoHprlnk_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDsplyLogoHprlnk.Enter
        With txtDsplyLogoHprlnk
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

	Private Sub txtDsplyLogoHprlnk_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDsplyLogoHprlnk.KeyPress
		Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        ' Same filter as the other boxes: rejected codes become 0, beep, and are suppressed below.
        If Not basOutlook.ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)

		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub txtDsplyLogoTxt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDsplyLogoTxt.Enter
        With txtDsplyLogoTxt
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

	Private Sub txtDsplyLogoTxt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDsplyLogoTxt.KeyPress
		Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

		' Rejected characters in the display text field are dropped the same way.
		If Not basOutlook.ValidChar(KeyAscii) Then
			KeyAscii = 0
			Beep()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub txtLogoFlNm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogoFlNm.Enter
        With txtLogoFlNm
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

	Private Sub txtLogoFlNm_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLogoFlNm.KeyPress
		Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

		' The file name box uses the same character rule as every other box on this form.
		If Not basOutlook.ValidChar(KeyAscii) Then
			KeyAscii = 0
			Beep()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub TxtLogoHprlnk_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtLogoHprlnk.Enter
        With TxtLogoHprlnk
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

	Private Sub TxtLogoHprlnk_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtLogoHprlnk.KeyPress
		Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        ' Same rejection path for the hyperlink box.
        If Not basOutlook.ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)

		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub txtLogoTxt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogoTxt.Enter
        With txtLogoTxt
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

	Private Sub txtLogoTxt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLogoTxt.KeyPress
		Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

		' Same rejection path for the logo text box.
		If Not basOutlook.ValidChar(KeyAscii) Then
			KeyAscii = 0
			Beep()
		End If
		eventArgs.KeyChar = Chr(KeyAscii)

		If KeyAscii = 0 Then eventArgs.Handled = True
	End Sub

    ''' <summary>
    ''' Reads and writes the backing field directly with no other side effect, so setting it does
    ''' not trigger any refresh.
    ''' </summary>
    Private Property IsInitializing() As Boolean
        Get

            Return _IsInitializing
        End Get
        Set(value As Boolean)
            _IsInitializing = value
        End Set
    End Property
End Class
