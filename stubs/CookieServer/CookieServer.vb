' Stand-in for CookieServer.exe, the outside program that the add-in starts from its own folder to
' read the browser's cookies of its customization URL (modCstmPrmtrs.GetCookies), which cannot be
' had here. It serves one request on the named pipe "CookiePipe" and ends: it reads the URL
' (UTF-16) and answers (UTF-16) with the cookies stored for that URL, or "NO COOKIES" when there
' are none. Mono's pipes have no message mode, so the pipe is in byte mode and the reply ends when
' this program closes the pipe.
'
' The cookies come from the text file (UTF-8) that the environment variable COOKIE_FILE names. Each
' line holds a URL, a tab and cookies as the browser keeps them: "name=value;" each ending in ";",
' the values %-escaped, e.g.
'   http://csp.example/custom<TAB>Button1=Caption%3DMy%20Mail%7C;Parameters=Message%20Text%3DHello%7C;
' The add-in reads the cookies Button<n> ("field=value|" pairs of button n, one-based), Parameters
' ("name=value|" pairs) and Logo (the Base64 of the logo file). The cookies of all the lines of a
' URL are served in the order of the lines; lines without a tab are ignored.

''' <summary>
''' Serves one request: the cookies stored for the URL that the add-in sends.
''' </summary>
Module Program

    ''' <summary>
    ''' How long the server waits for the add-in to connect before it ends.
    ''' </summary>
    Private Const WAIT_MS As Integer = 60000

    Sub Main()
        Using objPipe As New IO.Pipes.NamedPipeServerStream("CookiePipe", IO.Pipes.PipeDirection.InOut, 1, IO.Pipes.PipeTransmissionMode.Byte)
            If Not objPipe.WaitForConnectionAsync.Wait(WAIT_MS) Then Exit Sub
            Dim bytRqst(65535) As Byte
            Dim intLen As Integer = objPipe.Read(bytRqst, 0, bytRqst.Length)
            Dim bytRply() As Byte = Encoding.Unicode.GetBytes(GetCookies(Encoding.Unicode.GetString(bytRqst, 0, intLen)))
            objPipe.Write(bytRply, 0, bytRply.Length)
            objPipe.Flush()
        End Using
    End Sub

    ''' <summary>
    ''' The cookies that COOKIE_FILE stores for strURL, else "NO COOKIES".
    ''' </summary>
    Private Function GetCookies(ByVal strURL As String) As String
        Dim strFile As String = Environment.GetEnvironmentVariable("COOKIE_FILE")
        Dim sbCookies As New StringBuilder

        If Not String.IsNullOrEmpty(strFile) AndAlso File.Exists(strFile) Then
            For Each strLine As String In File.ReadAllLines(strFile)
                Dim intTab As Integer = strLine.IndexOf(vbTab)
                If intTab > 0 AndAlso strLine.Substring(0, intTab).Trim = strURL.Trim Then sbCookies.Append(strLine.Substring(intTab + 1).Trim)
            Next
        End If
        Return If(sbCookies.Length = 0, "NO COOKIES", sbCookies.ToString)
    End Function

End Module
