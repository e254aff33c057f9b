' Code-behind for a dialog whose logic lives in shared routines (onWDFormLoad,
' onOptPrtcpntCd_Click, onWDbtnOKClick) that receive the form itself. It reports its outcome
' through g_objWD.Unld and g_LineChanges, and its buttons hide the form rather than closing it.
Option Compare Text

Imports System.Windows.Forms

Friend Class frmWD

Private Const frmWD_marker As String = _
        "^*|" & _
        "frmWD.frm," & _
        "$Revision: 2 $," & _
        "$Date: 3/25/15 11:32p $" & "|"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        onWDFormLoad(Me)
        If Dir(g_DataFolder & "\images\ca32x32x256.ico") <> "" Then Me.Icon = New Icon(g_DataFolder & "\images\ca32x32x256.ico")

    End Sub

    Private Sub optPrmntPrtcpntCd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optPrmntPrtcpntCd.Click

        Dim intVal As Integer = 0
        ' The two option handlers differ only in the value passed: 0 here, 1 in
        ' optOneTmPrtcpntCd_Click.
        onOptPrtcpntCd_Click(intVal, Me)

    End Sub

    Private Sub optOneTmPrtcpntCd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optOneTmPrtcpntCd.Click

        Dim intVal As Integer = 1
        onOptPrtcpntCd_Click(intVal, Me)

    End Sub

    Private Sub btnCncl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCncl.Click

        ' Unld is set only when the button's Tag is "CANCEL", but g_LineChanges is reset to 0
        ' either way, unlike btnRmv_Click, which sets it to 3.
        If btnCncl.Tag.ToString = "CANCEL" Then
            g_objWD.Unld = True
        End If
        g_LineChanges = 0
        Me.Hide()

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        If onWDbtnOKClick(Me) Then Me.Hide()

    End Sub

    Private Sub btnRmv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRmv.Click

        g_LineChanges = 3
        g_objWD.Unld = True
        Me.Hide()

    End Sub

End Class
