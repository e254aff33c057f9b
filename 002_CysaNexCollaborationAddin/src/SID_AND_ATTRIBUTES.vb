Option Explicit On

Imports System

''' <summary>
''' Layout mirrors the Win32 structure. Sid is a raw pointer, not a managed object.
''' </summary>
Friend Structure SID_AND_ATTRIBUTES
    ' Summary:
    '     A pointer to a SID.
    Public Sid As IntPtr
    ' Summary:
    '     A DWORD value specifying attributes of the SID	.
    Public Attributes As UInteger
End Structure
