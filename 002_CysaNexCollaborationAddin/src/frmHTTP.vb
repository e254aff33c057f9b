' A designer-built form whose constructor only runs InitializeComponent; its two handlers have
' empty bodies and no Handles clause.
Partial Friend Class frmHTTP
    Private Const frmHTTP_marker As String = "^*|frmHTTP.frm,$Revision: 2 $,$Date: 5/15/11 4:36p $|"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
