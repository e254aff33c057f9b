Option Explicit On

''' <summary>
''' Decodes the Base64 text in which the customization cookies carry files (the logo).
''' </summary>
Friend Class CBase64

    ''' <summary>
    ''' The bytes that the Base64 text Txt holds; white space in it is ignored.
    ''' </summary>
    Public Function Decode(ByVal Txt As String) As Byte()
        Return Convert.FromBase64String(Txt)
    End Function

End Class
