Option Explicit On

Imports System

''' <summary>
''' Members mirror the Win32 enumeration of this name, so each must keep its integer value.
''' </summary>
Friend Enum SECURITY_IMPERSONATION_LEVEL As Integer
    ''' <summary>
    ''' The client is not identified to the server at all.
    ''' </summary>
    SecurityAnonymous = 0
    ' Summary:
    '     The client is identified to the server, but the server cannot impersonate the
    '     client.
    SecurityIdentification = 1
    ' Summary:
    '     The server can impersonate the client's security context when acting on behalf
    '     of the client.
    SecurityImpersonation = 2
    ' Summary:
    '     The server can impersonate the client's security context on remote systems.
    SecurityDelegation = 3
End Enum
