' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray of the VB6 compatibility
' library, which is not to be had here: only the members that 001's frmCstmzCB uses.
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' A VB6-style control array of radio buttons: each button gets a Short index through SetIndex,
''' is found again by that index, and its CheckedChanged is raised by the array.
''' </summary>
Public Class RadioButtonArray
    Inherits Component
    Implements ISupportInitialize

    Private ReadOnly m_colBtns As New Dictionary(Of Short, RadioButton)

    ''' <summary>
    ''' Raised with the radio button as sender whenever one of the array's buttons changes state.
    ''' </summary>
    Public Event CheckedChanged As EventHandler

    Public Sub New(ByVal Container As IContainer)
        MyBase.New()
        If Container IsNot Nothing Then Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Puts the button in the array under Index and raises CheckedChanged from it.
    ''' </summary>
    Public Sub SetIndex(ByVal o As RadioButton, ByVal Index As Short)
        m_colBtns(Index) = o
        AddHandler o.CheckedChanged, AddressOf OnBtnCheckedChanged
    End Sub

    ''' <summary>
    ''' The index given to the button by SetIndex; -1 for a button not in the array.
    ''' </summary>
    Public Function GetIndex(ByVal o As RadioButton) As Short
        For Each kvp As KeyValuePair(Of Short, RadioButton) In m_colBtns
            If kvp.Value Is o Then Return kvp.Key
        Next
        Return -1
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Short) As RadioButton
        Get
            Return m_colBtns(Index)
        End Get
    End Property

    Private Sub OnBtnCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent CheckedChanged(sender, e)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

End Class
