Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.InteropServices

''' <summary>
''' Starts a program at low integrity, so that it can talk with a protected-mode browser.
''' </summary>
Friend NotInheritable Class LowProcess

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Starts CmdLn with a copy of this process's token lowered to the low mandatory level and
    ''' returns without waiting for it. A failed Windows call raises a Win32Exception.
    ''' </summary>
    Friend Shared Sub CreateLowIntegrityProcess(ByVal CmdLn As String)
        Dim hToken As SafeTokenHandle = Nothing
        Dim hNewToken As SafeTokenHandle = Nothing
        Dim pIntegritySid As IntPtr = IntPtr.Zero
        Dim pTokenInfo As IntPtr = IntPtr.Zero
        Dim cbTokenInfo As Integer
        ' S-1-16-4096: the mandatory label authority with the low RID.
        Dim MndtryLblAthrty As New SID_IDENTIFIER_AUTHORITY(New Byte() {0, 0, 0, 0, 0, 16})
        ' TOKEN_MANDATORY_LABEL holds just one SID_AND_ATTRIBUTES.
        Dim Lbl As SID_AND_ATTRIBUTES
        Dim si As New STARTUPINFO
        Dim pi As New PROCESS_INFORMATION

        si.cb = Marshal.SizeOf(si)
        Try
            If Not NativeMethod.OpenProcessToken(Process.GetCurrentProcess().Handle,
                       NativeMethod.TOKEN_DUPLICATE Or NativeMethod.TOKEN_ADJUST_DEFAULT Or
                       NativeMethod.TOKEN_QUERY Or NativeMethod.TOKEN_ASSIGN_PRIMARY, hToken) Then
                Throw New Win32Exception()
            End If
            If Not NativeMethod.DuplicateTokenEx(hToken, 0, IntPtr.Zero,
                       SECURITY_IMPERSONATION_LEVEL.SecurityImpersonation, NativeMethod.TokenPrimary, hNewToken) Then
                Throw New Win32Exception()
            End If
            If Not NativeMethod.AllocateAndInitializeSid(MndtryLblAthrty, 1, NativeMethod.SECURITY_MANDATORY_LOW_RID,
                       0, 0, 0, 0, 0, 0, 0, pIntegritySid) Then
                Throw New Win32Exception()
            End If

            Lbl.Sid = pIntegritySid
            Lbl.Attributes = NativeMethod.SE_GROUP_INTEGRITY
            cbTokenInfo = Marshal.SizeOf(Lbl)
            pTokenInfo = Marshal.AllocHGlobal(cbTokenInfo)
            Marshal.StructureToPtr(Lbl, pTokenInfo, False)
            If Not NativeMethod.SetTokenInformation(hNewToken, NativeMethod.TokenIntegrityLevel, pTokenInfo,
                       cbTokenInfo + NativeMethod.GetLengthSid(pIntegritySid)) Then
                Throw New Win32Exception()
            End If

            If Not NativeMethod.CreateProcessAsUser(hNewToken, Nothing, CmdLn, IntPtr.Zero, IntPtr.Zero, False, 0,
                       IntPtr.Zero, Nothing, si, pi) Then
                Throw New Win32Exception()
            End If
        Finally
            If hToken IsNot Nothing Then hToken.Dispose()
            If hNewToken IsNot Nothing Then hNewToken.Dispose()
            If pIntegritySid <> IntPtr.Zero Then NativeMethod.FreeSid(pIntegritySid)
            If pTokenInfo <> IntPtr.Zero Then Marshal.FreeHGlobal(pTokenInfo)
            If pi.hProcess <> IntPtr.Zero Then NativeMethod.CloseHandle(pi.hProcess)
            If pi.hThread <> IntPtr.Zero Then NativeMethod.CloseHandle(pi.hThread)
        End Try
    End Sub

End Class
