' Mirrors the Win32 STARTUPINFO layout used when creating a process. Sequential layout with
' Unicode strings lets it marshal to the wide-character API.
Option Explicit On

Imports System
Imports System.Runtime.InteropServices

<StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
Friend Structure STARTUPINFO
    ''' <summary>
    ''' Callers must set cb to the structure's marshaled size before passing it.
    ''' </summary>
    Public cb As Integer
    Public lpReserved As String
    Public lpDesktop As String
    Public lpTitle As String
    Public dwX As Integer
    Public dwY As Integer
    Public dwXSize As Integer
    Public dwYSize As Integer
    Public dwXCountChars As Integer
    Public dwYCountChars As Integer
    Public dwFillAttribute As Integer
    Public dwFlags As Integer
    Public wShowWindow As Short
    Public cbReserved2 As Short
    Public lpReserved2 As IntPtr
    Public hStdInput As IntPtr
    Public hStdOutput As IntPtr
    Public hStdError As IntPtr
End Structure
