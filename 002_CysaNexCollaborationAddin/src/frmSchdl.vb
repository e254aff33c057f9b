Option Compare Text
Option Explicit On 
Option Strict On
Option Infer Off
Imports System.ComponentModel

Friend Class frmSchdl
    Private Const frmSchdl_marker As String = "^*|frmSchdl.frm,$Revision: 3 $,$Date: 3/25/15 11:32p $|"

    Private Sub ckRmdr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckRmdr.CheckedChanged

    End Sub

    Private Sub cmbRmdr_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRmdr.LostFocus
        ' Only a bare number gets the unit, so "15" becomes "15 minutes" and text that already has
        ' it is left alone.
        If IsNumeric(cmbRmdr.Text) Then cmbRmdr.Text = Trim(cmbRmdr.Text) & " minutes"
    End Sub

    Private Sub cmdCncl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCncl.Click
        ' When user hits Cancel on the schedule screen, unload the
        ' Scheduling form

        If cmdCncl.Tag.ToString = "CANCEL" Then
            g_objSchdl.Unld = True
        End If
        ' 0 tells the caller nothing changed. OK sets 1 or 2, and Remove sets 3.
        g_LineChanges = 0
        Hide()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The form stays open when this check returns False.
        If onSchdlcmdOKClick() = True Then
            If cmdOK.Tag.ToString = "NEW" Then
                g_LineChanges = 1           ' 1 = line being added
            Else
                g_LineChanges = 2           ' 2 = line being modified
            End If
            Hide()
        End If
    End Sub

    Private Sub cmdRmv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRmv.Click
        g_LineChanges = 3                   ' 3 = this meeting/conference being removed
        g_objSchdl.Unld = True              ' should remove the form
        Hide()
    End Sub

    Private Sub frmSchdl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Mono raises Load on every ShowDialog, .NET on the first only: a later opening keeps the
        ' tags and fields that DoSchdl and the last OK left.
        If cmdOK.Tag IsNot Nothing Then Exit Sub
        ' The click handlers read these tags, so they must be set before any button is used.
        cmdCncl.Tag = "CANCEL"
        cmdOK.Tag = "NEW"
        cmdRmv.Enabled = False
        ' Dir returns an empty string when the file is missing, which leaves the designer icon in
        ' place.
        If Dir(g_DataFolder & "\images\ca32x32x256.ico") <> "" Then
            Me.Icon = New System.Drawing.Icon(g_DataFolder & "\images\ca32x32x256.ico")
        End If
        SetTopmostWindow(CInt(Handle), True)
        onSchdlFormLoad()                           ' initialize the scheduling form
    End Sub

    Private Sub txtLctn_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLctn.GotFocus
        With txtLctn
            .SelectAll()
        End With
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub dtpStrtDt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStrtDt.Validated
        ' Each start picker holds the full date and time. The time picker takes the date picker's
        ' whole value so the two stay equal.
        If dtpStrtTm.Value <> dtpStrtDt.Value Then
            dtpStrtTm.Value = dtpStrtDt.Value
            UpdtEndDtTm()
        End If
    End Sub

    Private Sub dtpStrtDt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpStrtDt.Validating
        ' The start cannot be before Now. Cancelling and reselecting the picker keeps focus there
        ' until a future start is chosen.
        If dtpStrtDt.Value < Now Then
            ' if the start date chosen by the user is prior to the current date and time,
            ' the user has made an error. Beep and continue
            Beep()
            e.Cancel = True
            dtpStrtDt.Select()
        End If
    End Sub

    Private Sub dtpEndDt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpEndDt.Validated
        If dtpEndDt.Value <> dtpEndTm.Value Then
            dtpEndTm.Value = dtpEndDt.Value
            ' Duration in whole minutes; for example, a 9:00 start and a 10:30 end give 90.
            g_objSchdl.Drtn = CInt(DateDiff(DateInterval.Minute, dtpStrtTm.Value, dtpEndTm.Value))
        End If
    End Sub

    Private Sub dtpEndDt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpEndDt.Validating
        ' Uses <= so an end equal to the start is also rejected. Both pickers carry a full date
        ' and time.
        If dtpEndDt.Value <= dtpStrtDt.Value Then
            ' If the End Date/Time specified by the user is prior to the Start Date and Time chosen by the user,
            ' Beep and continue
            e.Cancel = True
            Beep()
            dtpEndDt.Select()
        End If
    End Sub

    Private Sub dtpStrtTm_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStrtTm.Validated
        ' Copies the full start value into the date picker before the end is updated.
        dtpStrtDt.Value = dtpStrtTm.Value
        UpdtEndDtTm()
    End Sub

    Private Sub dtpStrtTm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpStrtTm.Validating
        If dtpStrtTm.Value < Now Then
            ' if the start date and time chosen by the user is prior to the current date and time,
            ' the user has made an error. Beep and continue
            e.Cancel = True
            Beep()
            dtpStrtTm.Select()
        End If
    End Sub

    Private Sub dtpEndTm_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpEndTm.Validated
        dtpEndDt.Value = dtpEndTm.Value
        g_objSchdl.Drtn = CInt(DateDiff(DateInterval.Minute, dtpStrtTm.Value, dtpEndTm.Value))
    End Sub

    Private Sub dtpEndTm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpEndTm.Validating
        If dtpEndTm.Value <= dtpStrtTm.Value Then
            ' if the end date and time chosen by the user is prior to the start time,
            ' the user has made an error. Beep and continue
            e.Cancel = True
            Beep()
            dtpEndTm.Select()
        End If
    End Sub

End Class
