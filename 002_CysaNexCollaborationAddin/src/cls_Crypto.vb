Imports System.Security.Cryptography

''' <summary>
''' Reversible encoding of the values stored in JCSOAdIn.ini and of the activation message.
''' The text is Base64 of a salt length byte, the random salt and the UTF-8 bytes of the value
''' mixed with a SHA-256 key stream of the salt, so it never holds "|", quotes, CR, LF or blanks.
''' </summary>
Public Class cls_Crypto
    Private Const cls_Crypto_marker As String = "^*|cls_Crypto.vb,$Revision: 1 $|"
    Private Const MinSalt As Integer = 8

    ''' <summary>
    ''' Encodes strValue with a random salt of intSalt bytes (at least 8), so equal values give
    ''' different texts and an empty value still gives a token of 12 or more characters.
    ''' </summary>
    Public Function Crypt(ByVal strValue As String, ByVal intSalt As Integer) As String
        Dim bytSalt(Math.Max(Math.Min(intSalt, 255), MinSalt) - 1) As Byte
        Dim bytData() As Byte = System.Text.Encoding.UTF8.GetBytes(If(strValue, ""))
        Dim bytOut(bytSalt.Length + bytData.Length) As Byte

        Using objRnd As New RNGCryptoServiceProvider
            objRnd.GetBytes(bytSalt)
        End Using
        bytOut(0) = CByte(bytSalt.Length)
        Array.Copy(bytSalt, 0, bytOut, 1, bytSalt.Length)
        Mix(bytSalt, bytData)
        Array.Copy(bytData, 0, bytOut, 1 + bytSalt.Length, bytData.Length)
        Return Convert.ToBase64String(bytOut)
    End Function

    ''' <summary>
    ''' Returns the value that Crypt encoded; "" for Nothing, "" or a text that Crypt did not make.
    ''' </summary>
    Public Function Decrypt(ByVal strValue As String) As String
        Dim bytIn() As Byte
        Try
            bytIn = Convert.FromBase64String(If(strValue, "").Trim)
        Catch ex As FormatException
            Return ""
        End Try
        If bytIn.Length = 0 OrElse bytIn(0) < MinSalt OrElse bytIn.Length < bytIn(0) + 1 Then Return ""

        Dim bytSalt(bytIn(0) - 1) As Byte
        Dim bytData(bytIn.Length - bytIn(0) - 2) As Byte
        Array.Copy(bytIn, 1, bytSalt, 0, bytSalt.Length)
        Array.Copy(bytIn, 1 + bytSalt.Length, bytData, 0, bytData.Length)
        Mix(bytSalt, bytData)
        Try
            Return New System.Text.UTF8Encoding(False, True).GetString(bytData)
        Catch ex As ArgumentException
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' XORs bytData with SHA-256(salt, block number), block by block; applying it twice restores
    ''' the data.
    ''' </summary>
    Private Sub Mix(ByVal bytSalt() As Byte, ByVal bytData() As Byte)
        Dim bytSeed(bytSalt.Length + 3) As Byte
        Dim bytKey() As Byte = Nothing
        Array.Copy(bytSalt, bytSeed, bytSalt.Length)
        Using objSha As SHA256 = SHA256.Create
            For intI As Integer = 0 To bytData.Length - 1
                If intI Mod 32 = 0 Then
                    BitConverter.GetBytes(intI \ 32).CopyTo(bytSeed, bytSalt.Length)
                    bytKey = objSha.ComputeHash(bytSeed)
                End If
                bytData(intI) = bytData(intI) Xor bytKey(intI Mod 32)
            Next
        End Using
    End Sub

End Class
