''' <summary>
''' Dialog whose load and OK steps run through onGlblBtnVlus_Load and onGlblBtnVlusOK_Click, closing
''' on OK only when that call returns True, while Cancel closes without it.
''' </summary>
Public Class frmCstmzGlblBtnVlus

    Private Sub frmCstmzGlblBtnVlus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        onGlblBtnVlus_Load()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' A False result keeps the dialog open so the entered values can be corrected.
        If (onGlblBtnVlusOK_Click) = True Then Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub txtOptnLbl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOptnLbl.Enter
        With txtOptnLbl
            ' Selects the whole label text on entry, so typing replaces it.
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    Private Sub radUserChoice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radUserChoice.CheckedChanged
        Dim rdoGrp As New RadioButton
        rdoGrp = TryCast(sender, RadioButton)
        ' CheckedChanged fires on both checking and unchecking, so the profile checkbox stays
        ' enabled only while this option is selected.
        If rdoGrp.Checked = True Then
            chkShowProfileButton.Enabled = True
        Else
            chkShowProfileButton.Enabled = False
        End If
    End Sub

End Class
