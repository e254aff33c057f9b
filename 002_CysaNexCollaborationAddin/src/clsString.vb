' Holds one name/value text pair. clsTextCollection loads an array of these from a text-values XML
' file and stores each Value under its Name in a SortedList, where a repeated Name makes Add
' throw.
Option Compare Text
Option Explicit On 
Option Strict On

<Serializable()> _
Public Class clsString

    Const clsString_marker = "^*|clsString.vb,$Revision: 1 $,$Date: 4/01/13 8:29a $|"

    Private _Name As String
    Private _Value As String

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = value
        End Set
    End Property

End Class
