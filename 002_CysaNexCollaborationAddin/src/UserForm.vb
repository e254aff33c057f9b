''' <summary>
''' Closing a UserForm with no DialogResult set marks the result as Cancel and cancels that close.
''' </summary>
Public Class UserForm
    Inherits UserFormBase

    Private Sub UserForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult = Windows.Forms.DialogResult.None Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            e.Cancel = True
        End If

    End Sub


End Class
