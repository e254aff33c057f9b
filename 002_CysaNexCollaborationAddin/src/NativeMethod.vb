Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' The Windows functions that LowProcess needs to start a program at low integrity, and
''' CloseHandle for SafeTokenHandle. Constants keep their Win32 values.
''' </summary>
Friend NotInheritable Class NativeMethod

    Friend Const TOKEN_ASSIGN_PRIMARY As Integer = &H1
    Friend Const TOKEN_DUPLICATE As Integer = &H2
    Friend Const TOKEN_QUERY As Integer = &H8
    Friend Const TOKEN_ADJUST_DEFAULT As Integer = &H80
    ''' <summary>
    ''' TOKEN_TYPE.TokenPrimary and TOKEN_INFORMATION_CLASS.TokenIntegrityLevel.
    ''' </summary>
    Friend Const TokenPrimary As Integer = 1
    Friend Const TokenIntegrityLevel As Integer = 25
    Friend Const SE_GROUP_INTEGRITY As UInteger = &H20UI
    Friend Const SECURITY_MANDATORY_LOW_RID As Integer = &H1000

    Private Sub New()
    End Sub

    <DllImport("kernel32", SetLastError:=True)>
    Friend Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
    End Function

    <DllImport("advapi32", SetLastError:=True)>
    Friend Shared Function OpenProcessToken(ByVal hProcess As IntPtr, ByVal desiredAccess As Integer,
                                            ByRef hToken As SafeTokenHandle) As Boolean
    End Function

    <DllImport("advapi32", SetLastError:=True)>
    Friend Shared Function DuplicateTokenEx(ByVal hExistingToken As SafeTokenHandle, ByVal desiredAccess As Integer,
                                            ByVal pTokenAttributes As IntPtr,
                                            ByVal ImpersonationLevel As SECURITY_IMPERSONATION_LEVEL,
                                            ByVal TokenType As Integer, ByRef hNewToken As SafeTokenHandle) As Boolean
    End Function

    <DllImport("advapi32", SetLastError:=True)>
    Friend Shared Function AllocateAndInitializeSid(ByRef pIdentifierAuthority As SID_IDENTIFIER_AUTHORITY,
                                                    ByVal nSubAuthorityCount As Byte,
                                                    ByVal dwSubAuthority0 As Integer, ByVal dwSubAuthority1 As Integer,
                                                    ByVal dwSubAuthority2 As Integer, ByVal dwSubAuthority3 As Integer,
                                                    ByVal dwSubAuthority4 As Integer, ByVal dwSubAuthority5 As Integer,
                                                    ByVal dwSubAuthority6 As Integer, ByVal dwSubAuthority7 As Integer,
                                                    ByRef pSid As IntPtr) As Boolean
    End Function

    <DllImport("advapi32")>
    Friend Shared Function FreeSid(ByVal pSid As IntPtr) As IntPtr
    End Function

    <DllImport("advapi32")>
    Friend Shared Function GetLengthSid(ByVal pSid As IntPtr) As Integer
    End Function

    <DllImport("advapi32", SetLastError:=True)>
    Friend Shared Function SetTokenInformation(ByVal hToken As SafeTokenHandle, ByVal TokenInformationClass As Integer,
                                               ByVal TokenInformation As IntPtr, ByVal TokenInformationLength As Integer) As Boolean
    End Function

    <DllImport("advapi32", EntryPoint:="CreateProcessAsUserW", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Friend Shared Function CreateProcessAsUser(ByVal hToken As SafeTokenHandle, ByVal applicationName As String,
                                               ByVal commandLine As String, ByVal pProcessAttributes As IntPtr,
                                               ByVal pThreadAttributes As IntPtr, ByVal bInheritHandles As Boolean,
                                               ByVal dwCreationFlags As Integer, ByVal pEnvironment As IntPtr,
                                               ByVal currentDirectory As String, ByRef startupInfo As STARTUPINFO,
                                               ByRef processInformation As PROCESS_INFORMATION) As Boolean
    End Function

End Class
