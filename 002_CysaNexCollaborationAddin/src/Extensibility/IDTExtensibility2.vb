' Declares the COM add-in connection interface that an Office host calls through IDispatch.
' OnConnection hands over the host application and add-in instance objects. The other four members
' are lifecycle notifications, and each carries a by-reference custom array.
Option Explicit On

Imports CysaNex.CollaborationAddin
Imports System
Imports System.Runtime.InteropServices

Namespace Global.Extensibility
<ComImport(), GuidAttribute("B65AD801-ABAF-11D0-BB8B-00A0C90F2744")> _
Public Interface IDTExtensibility2
    ''' <summary>
    ''' The DispId values fix the dispatch numbers the host invokes, so they must stay unchanged.
    ''' </summary>
    <DispId(1)> _
    Sub OnConnection(<[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal Application As Object, <[In]()> ByVal ConnectMode As ext_ConnectMode, <[In](), MarshalAs(UnmanagedType.IDispatch)> ByVal AddInInst As Object, <[In]()> ByRef custom As Array)
    <DispId(2)> _
    Sub OnDisconnection(<[In]()> ByVal RemoveMode As ext_DisconnectMode, <[In]()> ByRef custom As Array)
    <DispId(3)> _
    Sub OnAddInsUpdate(<[In]()> ByRef custom As Array)
    <DispId(4)> _
    Sub OnStartupComplete(<[In]()> ByRef custom As Array)
    <DispId(5)> _
    Sub OnBeginShutdown(<[In]()> ByRef custom As Array)
End Interface

End Namespace
