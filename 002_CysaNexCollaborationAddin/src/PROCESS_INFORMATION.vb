' Holds handles and IDs of a created process and its thread.
Option Explicit On

Imports System

Friend Structure PROCESS_INFORMATION
    Public hProcess As IntPtr
    Public hThread As IntPtr
    Public dwProcessId As Integer
    Public dwThreadId As Integer
End Structure
