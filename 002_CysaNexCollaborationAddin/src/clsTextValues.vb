' Root object deserialized from a text-values XML file; Strings stays Nothing when the file is
' absent, and CreateCollection checks that before copying each entry.
Option Compare Text
Option Explicit On
Option Strict On

<Serializable()> _
    Public Class clsTextValues

        Const clsTextValues_marker = "^*|clsTextValues.vb,$Revision: 13 $,$Date: 10/19/15 8:56p $|"

        Private _Strings() As clsString

        Public Property Strings() As clsString()
            Get
                Return _Strings
            End Get
            Set(ByVal value As clsString())
                _Strings = value
            End Set
        End Property

    End Class
