''' <summary>
''' ActivationExample.exe [key]: sends an activation request for the key through
''' CysaNex.CollabAddin.RENRAVELRgstr.Register, the way the add-in does, and prints the reply.
''' The service is reached through the system proxy setting (http_proxy).
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Dim objCrypto As New CysaNex.CollaborationAddin.cls_Crypto
        Dim strKey As String = If(args.Length > 0, args(0), "EXAMPLE-KEY")
        Dim strReply As String = New CysaNex.CollabAddin.RENRAVELRgstr().Register(objCrypto.Crypt(strKey & ";Example CSP;" & Environment.UserName & ";0;1;;;", 10))
        Console.WriteLine("Reply:     " & strReply)
        Console.WriteLine("Decrypted: " & objCrypto.Decrypt(strReply))
    End Sub
End Module
