' Holds one name/value text pair. As an element of clsTextValues.Strings, XmlSerializer maps its
' public Name and Value properties to XML, and the collections store Value under Name.
#Region "clsString object class"

Option Strict On
Option Explicit On

<Serializable()> Public Class clsString

    Private Const clsString_marker As String = "^*|clsString.vb,$Revision: 1 $,$Date: 4/01/13 8:29a $|"
    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Private _Value As String
    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal Value As String)
            _Value = Value
        End Set
    End Property
End Class
#End Region
