Option Strict On
Option Explicit On

''' <summary>
''' Collaboration Proxy Server Authentication
''' </summary>
Public Class frmLgIn
    Const frmLgIn_marker As String = "^*|frmLgIn.vb,$Revision: 1 $,$Date: 8/30/14 11:56p $|"
    Private m_bOK As Boolean

    ''' <summary>
    ''' boolean for forms status
    ''' </summary>
    Public ReadOnly Property bOK() As Boolean
        Get
            Return m_bOK
        End Get
    End Property
    ''' <summary>
    ''' OK button clicked
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Hiding instead of closing keeps the form and its fields alive, so the caller can read
        ' the entries and show the same dialog again.
        m_bOK = True
        Me.Hide()
    End Sub
    ''' <summary>
    ''' cancel button clicked
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' The Escape key also lands here, because Cancel is the form's CancelButton.
        m_bOK = False
        Me.Hide()
    End Sub

End Class
