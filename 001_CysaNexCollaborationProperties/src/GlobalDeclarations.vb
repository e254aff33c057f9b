' Shared state for the add-in lives in one module so that every form and class reads the same
' values. It holds startup flags, log and trace file paths, a trace text buffer, timing objects,
' the current user and ribbon text, and the current profile with the profile collection. The
' Outlook application, explorer and namespace fields are declared WithEvents so their events can
' be bound with Handles clauses.
Imports System.Text
Imports Microsoft.Win32
Imports Outlook = Microsoft.Office.Interop.Outlook

Module GlobalDeclarations

    Const GlobalDeclarations_marker As String = "^*|GlobalDeclarations.vb,$Revision: 41 $,$Date: 2/08/15 12:35p $|"

    Friend Enum ProfileAction
        Add
        Delete
        Update
    End Enum

    Friend g_Initialization As Boolean = True
    Friend g_InitShowSetup As Boolean = False
    Friend g_WaitForAppFolder As Boolean = True
    Friend g_ThisError As String = String.Empty
    Friend g_OLVrsn As Integer
    Friend g_OSVrsn As Integer
    Friend g_Perf As Boolean = False
    Friend g_strLogFile As String = String.Empty
    Friend g_strTraceFile As String = String.Empty
    Friend g_strTraceString As StringBuilder = New StringBuilder
    ''' <summary>
    ''' A Date cannot hold Nothing, so this starts as Date.MinValue and not as an empty value.
    ''' </summary>
    Friend g_StartTime As Date = Nothing
    ''' <summary>
    ''' No instance is created here, so the field is Nothing until some code assigns a Stopwatch.
    ''' </summary>
    Friend g_Stopwatch As Stopwatch
    Friend g_ShowProfileBtn As Boolean = False
    Friend g_UsrNm As String = String.Empty
    Public g_colUITextValues As clsTextCollection
    Friend g_Ribbon As String = String.Empty
    Friend WithEvents m_oApp As Outlook.Application
    Friend WithEvents m_olExplorer As Outlook.Explorer
    Friend WithEvents m_objNS As Outlook.NameSpace
    Friend m_olProgId As String

    Friend g_objCurrentProfile As clsProfile
    Friend g_colProfiles As clsProfileCollection

    Friend Const TIMER_TIC = 1

End Module
