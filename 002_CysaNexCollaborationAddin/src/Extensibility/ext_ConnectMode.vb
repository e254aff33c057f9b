Option Explicit On

Imports CysaNex.CollaborationAddin
Imports System.Runtime.InteropServices

Namespace Global.Extensibility
''' <summary>
''' The fixed GUID ties this enum to one COM type identity for interop.
''' </summary>
<GuidAttribute("289E9AF1-4973-11D1-AE81-00A0C90F26F4")> _
Public Enum ext_ConnectMode As Integer
    ''' <summary>
    ''' Values are explicit integers, so renumbering would misread what callers pass.
    ''' </summary>
    ext_cm_AfterStartup = 0
    ext_cm_Startup = 1
    ext_cm_External = 2
    ext_cm_CommandLine = 3
    ext_cm_Solution = 4
    ext_cm_UISetup = 5
End Enum
End Namespace
