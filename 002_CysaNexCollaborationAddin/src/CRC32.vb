Option Explicit On

Imports System.IO

''' <summary>
''' The standard CRC-32 (polynomial EDB88320, as in zip): "123456789" gives CBF43926. The text
''' form is the one stored in the settings, Right(Hex(crc), 8): upper case without leading zeros.
''' </summary>
Public Class CRC32
    Private Shared ReadOnly m_Tbl As UInteger() = BldTbl()

    Private Shared Function BldTbl() As UInteger()
        Dim tbl(255) As UInteger
        Dim crc As UInteger

        For i As Integer = 0 To 255
            crc = CUInt(i)
            For j As Integer = 1 To 8
                If (crc And 1UI) <> 0 Then
                    crc = (crc >> 1) Xor &HEDB88320UI
                Else
                    crc >>= 1
                End If
            Next
            tbl(i) = crc
        Next
        Return tbl
    End Function

    ''' <summary>
    ''' CRC of the bytes from the stream's current position to its end, as 0 to FFFFFFFF.
    ''' </summary>
    Public Function GetCrc32(ByVal strm As Stream) As Long
        Dim buf(4095) As Byte
        Dim n As Integer
        Dim crc As UInteger = &HFFFFFFFFUI

        n = strm.Read(buf, 0, buf.Length)
        Do While n > 0
            For i As Integer = 0 To n - 1
                crc = (crc >> 8) Xor m_Tbl(CInt((crc Xor buf(i)) And &HFFUI))
            Next
            n = strm.Read(buf, 0, buf.Length)
        Loop
        Return CLng(crc Xor &HFFFFFFFFUI)
    End Function

    ''' <summary>
    ''' CRC of the stream's remaining bytes in the stored text form.
    ''' </summary>
    Public Function GetCrc32String(ByVal strm As Stream) As String
        Return Right(Hex(GetCrc32(strm)), 8)
    End Function

    ''' <summary>
    ''' CRC of a file in the stored text form; "" when the file does not exist.
    ''' </summary>
    Public Function GetCrc32(ByVal FlNm As String) As String
        If Not File.Exists(FlNm) Then Return ""
        Using fs As New FileStream(FlNm, FileMode.Open, FileAccess.Read, FileShare.Read)
            Return GetCrc32String(fs)
        End Using
    End Function

End Class
