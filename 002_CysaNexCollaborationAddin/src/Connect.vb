' Connect is the COM object the Office host loads as the add-in, serving both the add-in lifecycle
' interface and the ribbon interface. Each lifecycle event and ribbon callback hands its arguments
' unchanged to a matching On… routine and returns that routine's result, so the class itself keeps
' no state. OnConnection passes Me along so the handler can hold this instance. OnDisconnection
' tears the handler down through UninitHandler. The shutdown, add-ins-update and startup-complete
' events do nothing.
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Office = Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic


''' <summary>
''' COM creates and registers this class under this GUID and ProgId, so changing either changes the
''' identity the host looks up.
''' </summary>
<GuidAttribute("A85C367A-CE34-423D-BC01-2F1D16A562AB"), _
 ProgId("SylaNor.Connect")> _
Public Class Connect
    Implements Extensibility.IDTExtensibility2
    Implements Office.IRibbonExtensibility
    Private Const cls_Connect_marker As String = "^*|cls_Connect.cls,$Revision: 6 $,$Date: 11/11/15 10:47p $|"

    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
        'Empty
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
        'Empty
    End Sub

    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
        'Empty
    End Sub

    ''' <summary>
    ''' RemoveMode is ignored, so the same teardown runs however the add-in is unloaded.
    ''' </summary>
    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
        UninitHandler()
    End Sub

    ''' <summary>
    ''' Me is passed so the handler can hold a reference back to this add-in object.
    ''' </summary>
    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        ' It's better to do the real work in a Module using the Application object
        ' This way we can develop it in the VBA Edtor
        OnOnConnection(application, connectMode, addInInst, custom, Me)
    End Sub

    ''' <summary>
    ''' The IRibbonUI passed here is the object Office provides for invalidating ribbon controls
    ''' later, so it is handed on to be kept.
    ''' </summary>
    Public Sub Ribbon_OnLoad(ByVal ribbonUI As Microsoft.Office.Core.IRibbonUI)
        OnRibbon_OnLoad(ribbonUI)
    End Sub

    ''' <summary>
    ''' Office calls this to get the ribbon XML for the given ribbon ID, and the returned string
    ''' defines which callbacks below are used.
    ''' </summary>
    Public Function GetCustomUI(ByVal ribbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI
        ' Just go to the Module
        Return OnGetCustomUI(ribbonID)
    End Function

    ''' <summary>
    ''' The public callbacks from here on are not interface members; Office finds them by name from
    ''' the ribbon XML, so their names and signatures must match the XML's callback attributes.
    ''' </summary>
    Public Sub RbnBtnRgstrClck(ByVal Btn As Office.IRibbonControl)
        OnRbnBtnRgstrClck(Btn)
    End Sub

    Public Function RgstrBtnVsbl(ByVal control As Microsoft.Office.Core.IRibbonControl) As Boolean
        RgstrBtnVsbl = OnRgstrBtnVsbl(control)
    End Function

    Public Function ShowButton(ByVal control As Microsoft.Office.Core.IRibbonControl) As Boolean
        ShowButton = OnShowButton(control)
    End Function

    Public Function loadImage(ByVal sFilename As String) As Drawing.Bitmap
        loadImage = OnLoadImage(sFilename)
    End Function

    Public Sub RbnBtnClck(ByVal Btn As Office.IRibbonControl)
        ' Route the click to the Form
        OnRbnBtnClck(Btn)
    End Sub

    ''' <summary>
    ''' This has the dropdown onAction signature: the control, the selected item's ID and its
    ''' zero-based index.
    ''' </summary>
    Public Sub RbnBtnAdmClck(ByVal DrpDwn As Microsoft.Office.Core.IRibbonControl, ByVal ItmId As String, ByVal ItmIndx As Integer)
        OnRbnBtnAdmClck(DrpDwn, ItmId, ItmIndx)
    End Sub

    ''' <summary>
    ''' Office asks a dynamic dropdown for its item count first, then calls the label and ID
    ''' callbacks once for each index from 0 to count minus 1.
    ''' </summary>
    Public Function GetItemCount(ByVal control As Microsoft.Office.Core.IRibbonControl) As Integer
        GetItemCount = OnGetItemCount(control)
    End Function

    Public Function GetSelectedItemIndex(ByVal control As Microsoft.Office.Core.IRibbonControl) As Integer
        GetSelectedItemIndex = OnGetSelectedItemIndex(control)
    End Function

    Public Function GetItemLabel(ByVal control As Microsoft.Office.Core.IRibbonControl, ByVal index As Integer) As String
        GetItemLabel = OnGetItemLabel(control, index)
    End Function

    Public Function GetItemID(ByVal control As Microsoft.Office.Core.IRibbonControl, ByVal index As Integer) As String
        GetItemID = OnGetItemID(control, index)
    End Function

    Public Sub BackStage_OnLoad(ByVal Ribbon As Office.IRibbonUI)
        OnBackStage_OnLoad(Ribbon)
    End Sub

    ''' <summary>
    ''' This is a second dynamic dropdown callback set, for the UI language list, with the same
    ''' count-then-per-index calling order.
    ''' </summary>
    Public Function GetLanguageItemCount(ByVal control As Microsoft.Office.Core.IRibbonControl) As Integer
        GetLanguageItemCount = OnGetLanguageItemCount(control)
    End Function

    Public Function GetSelectedLanguageItemIndex(ByVal control As Microsoft.Office.Core.IRibbonControl) As Integer
        GetSelectedLanguageItemIndex = OnGetSelectedLanguageItemIndex(control)
    End Function

    Public Function GetLanguageItemLabel(ByVal control As Microsoft.Office.Core.IRibbonControl, ByVal index As Integer) As String
        GetLanguageItemLabel = OnGetLanguageItemLabel(control, index)
    End Function

    Public Sub RbnBtnUILanguageClck(ByVal DrpDwn As Microsoft.Office.Core.IRibbonControl, ByVal ItmId As String, ByVal ItmIndx As Integer)
        OnRbnBtnUILanguageClck(DrpDwn, ItmId, ItmIndx)
    End Sub

    Public Sub Cnfgrtn_OnClick(ByVal Btn As Microsoft.Office.Core.IRibbonControl)
        OnCnfgrtn_OnClick(Btn)
    End Sub
End Class
