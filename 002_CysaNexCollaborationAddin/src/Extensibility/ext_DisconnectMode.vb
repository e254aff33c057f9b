Option Explicit On

Imports CysaNex.CollaborationAddin
Imports System.Runtime.InteropServices

Namespace Global.Extensibility
''' <summary>
''' The fixed GUID gives this enum its own COM type identity.
''' </summary>
<GuidAttribute("289E9AF2-4973-11D1-AE81-00A0C90F26F4")> _
Public Enum ext_DisconnectMode As Integer
    ''' <summary>
    ''' Keep these explicit values, since they arrive as plain integers.
    ''' </summary>
    ext_dm_HostShutdown = 0
    ext_dm_UserClosed = 1
    ext_dm_UISetupComplete = 2
    ext_dm_SolutionClosed = 3
End Enum
End Namespace
