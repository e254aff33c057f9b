Option Compare Text

Friend Module Parameters
  Private Const Parameters_marker As String = "^*|mdlParameters.bas,$Revision: 12 $,$Date: 9/07/13 12:45p $|"
  ''' <summary>
  ''' Decrypts every cell of CBButtonArray in place, undoing CryptButtons. The returned string is
  ''' always empty, so callers get nothing from it.
  ''' </summary>
  Friend Function DeCryptButtons() As String
    Dim ThisChar As String
    Dim RtrnValue As String
    Dim Indx As Integer
    Dim Entry As Integer
    Dim JDSCrypto As New cls_Crypto
    
    RtrnValue = ""

    For Entry = 0 To g_Max_Btn_Indx
      For Indx = 0 To UBound(CBButtonArray)
        ThisChar = CBButtonArray(Indx, Entry)
        CBButtonArray(Indx, Entry) = JDSCrypto.Decrypt(ThisChar)
      Next
    Next
    JDSCrypto = Nothing

    Return RtrnValue

  End Function
  ''' <summary>
  ''' Encrypts every cell of CBButtonArray in place so UpdateButtons writes cipher text. The array
  ''' stays encrypted until DeCryptButtons runs.
  ''' </summary>
  Friend Sub CryptButtons()
    Dim ThisChar As String
    Dim Entry As Integer
    Dim Indx As Integer
    Dim JDSCrypto As New cls_Crypto

    For Entry = 0 To g_Max_Btn_Indx
      For Indx = 0 To UBound(CBButtonArray)
        ThisChar = CBButtonArray(Indx, Entry)
        CBButtonArray(Indx, Entry) = JDSCrypto.Crypt(ThisChar, 10)
      Next
    Next
    JDSCrypto = Nothing

  End Sub
End Module
