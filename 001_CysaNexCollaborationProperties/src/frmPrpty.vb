''' <summary>
''' Each of the five buttons records its Tag in g_Btn and then opens a modal frmCstmzBtns; load-time
''' setup is handed to CustomizationHandlers.
''' </summary>
Public Class frmPrpty

    Private Const frmPrpty_marker As String = "^*|frmPrpty.frm,$Revision: 5 $,$Date: 9/12/13 11:38p $|"

    Private Sub btn_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles btn0.Click, btn3.Click, btn2.Click, btn1.Click, btn4.Click

        Dim btn As Button

        btn = DirectCast(sender, Button)

        ' g_Btn is set before the dialog is created, so it holds the clicked button's number while
        ' the dialog runs; a Tag that cannot convert to Short throws here.
        g_Btn = CShort(btn.Tag)

        '** Init
        ofrmCstmzBtns = New frmCstmzBtns

        ' ** Show the form
        ofrmCstmzBtns.ShowDialog()

        btn = Nothing
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        ofrmCstmzBtns.Dispose()
        ofrmCstmzBtns = Nothing

    End Sub

    Private Sub frmPrpty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CustomizationHandlers.onfrmPrpty_Load()
    End Sub

End Class
