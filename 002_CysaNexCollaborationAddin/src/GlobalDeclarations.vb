' Holds module-level state that the add-in's modules read directly: Outlook application, explorer
' and namespace references with events, profile and text collections, the ribbon, startup flags
' and log or trace buffers. Changing a default here changes it for every reader.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.Text
Imports Microsoft.Office.Interop.Outlook
Imports CysaNex.CollaborationAddin.basOutlook

Module GlobalDeclarations
    Const GlobalDeclarations_marker As String = "^*|GlobalDeclarations.vb,$Revision: 43 $,$Date: 10/20/15 11:21p $|"
    Friend g_Stopwatch As Stopwatch
    Friend g_colProfiles As clsProfileCollection
    Friend g_objCurrentProfile As clsProfile
    Friend g_OLVrsn As Integer
    Friend g_OSVrsn As Integer
    ''' <summary>
    ''' Used in each command bar OnAction as "!&lt;progId&gt;", so clicks route back to this add-in.
    ''' </summary>
    Friend m_olProgId As String
    Public g_colUITextValues As clsTextCollection
    Public g_colCRC As clsTextCollection
    Friend m_OutAddin As OutAddin
    Friend g_colUILanguageValues As SortedList
    Friend WithEvents m_oApp As Application
    Friend WithEvents m_olExplorer As Explorer
    Friend WithEvents m_objNS As [NameSpace]
    Friend g_Ribbon As Microsoft.Office.Core.IRibbonUI
    Friend g_Initialization As Boolean = True
    Friend g_InitShowSetup As Boolean = False
    Friend g_WaitForAppFolder As Boolean = True
    Friend g_Perf As Boolean = False
    Friend g_ThisError As String = String.Empty
    Friend g_strLogFile As String = String.Empty
    Friend g_strTraceFile As String = String.Empty
    Friend g_strTraceString As New System.Text.StringBuilder
    Friend g_StartTime As Date = Nothing
    ''' <summary>
    ''' While True, the main-window bars and popups built in mdlCmdBarFunctions are hidden.
    ''' </summary>
    Friend g_ShowProfileBtn As Boolean = False
    Friend g_UsrNm As String = String.Empty

    Friend Enum ProfileAction
        Add = 0
        Delete = 1
        Update = 2
    End Enum

End Module
