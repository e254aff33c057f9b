''' <summary>
''' Dialog that gathers customization settings but keeps little logic itself: loading, OK, the
''' chkSmAbv check box, the optnBtns option buttons and grid clicks each hand off to outside
''' routines, and the form only closes, filters keys or normalizes grid cells. Each text and combo
''' box handled here selects all its text on entry and passes every typed key through ValidChar,
''' dropping rejected keys with a beep. The chkSmAbv and optnBtns change handlers do nothing while
''' IsInitializing is True. Cells in grdGroupLocations are converted to CheckState values as they
''' change, so that later reads get 1 or 0.
''' </summary>
Friend Class frmCstmzCB

    Inherits System.Windows.Forms.Form
    Dim SecondClick As Boolean

    Private Sub chksmabv_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSmAbv.CheckStateChanged
        ' Skipped while IsInitializing is True, so values set during setup do not run the click
        ' routine; otherwise every check-state change makes one call.
        If IsInitializing Then Exit Sub
        onCBchkSmAbv_Click()
    End Sub


    Private Sub cmbOELctn_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOELctn.Enter
        ' Selecting the whole text on entry lets the first keystroke replace the old value instead
        ' of adding to it.
        With cmbOELctn
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub
    Private Sub cmbOELctn_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbOELctn.KeyPress
        ' A key that ValidChar rejects becomes code 0 and is written back as Chr(0). Handled is
        ' then set, so the combo box never inserts it. For example, a rejected key leaves the text
        ' unchanged and only beeps, while an accepted key passes through as the same character.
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
    Private Sub cmbWELctn_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbWELctn.Enter
        ' Same select-all-on-entry behaviour as cmbOELctn.
        With cmbWELctn
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub
    Private Sub cmbWELctn_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbWELctn.KeyPress
        ' Same ValidChar filter as cmbOELctn_KeyPress: rejected keys beep and are marked handled.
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

    Private Sub cmdCncl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCncl.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The form stays open when onCBOK_Click returns False, so the user can correct the
        ' entries. Only a True result closes it.
        If onCBOK_Click() Then Me.Close()
    End Sub


    Private Sub frmCstmzCB_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The form passes itself, so the load routine can fill this instance's controls.
        onCBForm_Load(Me)
    End Sub


    Private Sub optnBtns_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optnBtns.CheckedChanged
        If IsInitializing Then Exit Sub
        ' CheckedChanged fires both for the button losing its check and the one gaining it. Only
        ' the newly checked button reports its index, so each selection change makes one
        ' onCBoptn_Click call.
        If eventSender.Checked Then
            ' GetIndex gives the button's position in the optnBtns control array, which is what
            ' onCBoptn_Click receives.
            Dim index As Short = optnBtns.GetIndex(eventSender)
            onCBoptn_Click(index)
        End If
    End Sub
    Private Sub txtGrp2Lbl_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGrp2Lbl.Enter
        With txtGrp2Lbl
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub
    Private Sub txtGrp2Lbl_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGrp2Lbl.KeyPress
        ' Same ValidChar filter as the other text boxes.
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
    Private Sub txtGrp1Lbl_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGrp1Lbl.Enter
        With txtGrp1Lbl
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub
    Private Sub txtGrp1Lbl_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGrp1Lbl.KeyPress
        ' Same ValidChar filter as the other text boxes.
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
    Private Sub txtGrp3Lbl_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGrp3Lbl.Enter
        With txtGrp3Lbl
            .SelectionStart = 0
            .SelectionLength = Len(txtGrp3Lbl.Text)
        End With
    End Sub
    Private Sub txtGrp3Lbl_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGrp3Lbl.KeyPress
        ' Same ValidChar filter as the other text boxes.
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


    Private Sub txtCntrlBtnCptn_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCntrlBtnCptn.Enter
        With txtCntrlBtnCptn
            .SelectionStart = 0
            .SelectionLength = Len(txtCntrlBtnCptn.Text)
        End With
    End Sub
    Private Sub txtCntrlBtnCptn_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCntrlBtnCptn.KeyPress
        ' Same ValidChar filter as the other text boxes.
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
    Private Sub txtCntrlBtnTltp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCntrlBtnTltp.Enter
        With txtCntrlBtnTltp
            .SelectionStart = 0
            .SelectionLength = Len(txtCntrlBtnTltp.Text)
        End With
    End Sub
    Private Sub txtCntrlBtnTltp_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCntrlBtnTltp.KeyPress
        ' Same ValidChar filter as the other text boxes.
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
    Private Sub txtCstmTbLbl_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCstmTbLbl.Enter
        With txtCstmTbLbl
            .SelectionStart = 0
            .SelectionLength = Len(txtCstmTbLbl.Text)
        End With
    End Sub

    Private Sub txtCstmTbLbl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCstmTbLbl.KeyPress
        ' Same ValidChar filter, written with the shorter sender and e parameter names.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If Not ValidChar(KeyAscii) Then
            KeyAscii = 0
            Beep()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub grdGroupLocations_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGroupLocations.CellContentClick
        ' The raw row and column indexes are passed on, including -1 for a header click. Any range
        ' checking is left to the called routine.
        ON_grdGroupLocations_CellContentClick(e.RowIndex, e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Mono's check-box cells show only Boolean and CheckState values, not the columns' TrueValue
    ''' "1", and store a tick as True, which CInt makes -1. Each group cell therefore holds a
    ''' CheckState: it shows, and CInt gives the 1 or 0 that the save weighs into the bit mask.
    ''' </summary>
    Private Sub grdGroupLocations_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGroupLocations.CellValueChanged
        ' The header row (-1) and column 0 are never converted; only cells from column 1 onward
        ' hold tick values.
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        With grdGroupLocations.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ' For example, a tick stored as True becomes CheckState.Checked, which CInt turns into
            ' 1, and False becomes Unchecked, giving 0. Assigning .Value raises CellValueChanged
            ' again, but on that pass the TypeOf test is already true, so the conversion stops
            ' after one round.
            If Not TypeOf .Value Is CheckState Then .Value = If(CBool(.Value), CheckState.Checked, CheckState.Unchecked)
        End With
    End Sub

    Private Const frmCstmzCB_marker As String = "^*|frmCstmzCB.frm,$Revision: 1 $,$Date: 4/27/13 6:10p $|"

    ''' <summary>
    ''' While True, the chkSmAbv and optnBtns change handlers return at once, so setup code can set
    ''' those controls without running their click routines.
    ''' </summary>
    Private Property IsInitializing() As Boolean

End Class
