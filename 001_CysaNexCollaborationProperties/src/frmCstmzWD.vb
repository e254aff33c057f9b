Option Strict On
Option Explicit On 
Friend Class frmCstmzWD
    Inherits System.Windows.Forms.Form

    Private Const frmCstmzWD_marker As String = "^*|frmCstmzWD.frm,$Revision: 1 $,$Date: 4/27/13 6:10p $|"
	
	''' <summary>
	''' The control box is off, so this and OK are the visible exits.
	''' </summary>
	Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
        Close()
    End Sub
	
	''' <summary>
	''' Closes only when onWDCmdOk_Click returns True; a False result leaves the dialog open.
	''' </summary>
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        If onWDCmdOk_Click() = True Then
            Close()
        End If
    End Sub
	
	Private Sub frmCstmzWD_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        onWDForm_Load()
        ' Mono's font scaling widens the form but leaves its height short of the scaled buttons: the
        ' designer's margin of 9 stays below OK.
        ClientSize = New Size(ClientSize.Width, cmdOK.Bottom + 9)
    End Sub
End Class
