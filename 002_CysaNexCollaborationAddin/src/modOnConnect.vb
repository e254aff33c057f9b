' Connects the add-in to Outlook and answers Outlook's ribbon and option-page callbacks, passing
' real work to shared helpers and globals. OnOnConnection runs first: it sets the log paths,
' prunes an old log, captures the Outlook application, explorers, inspectors and MAPI namespace,
' and hands the rest of startup to OutAddin. The ribbon callbacks read shared flags such as
' g_Initialization, g_RegMode and g_ShowProfileBtn, plus the profile and language collections, and
' most return a neutral default while g_Initialization is set. UninitHandler releases and clears
' the COM references held here and in shared globals, and is called whenever connection fails.
' Text comparison mode makes the string tests below, such as the Select Case values and TypeName
' checks, case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports OutlookApp = Microsoft.Office.Interop.Outlook.Application
Imports OutlookExplorer = Microsoft.Office.Interop.Outlook.Explorer
Imports OutlookInspector = Microsoft.Office.Interop.Outlook.Inspector
Imports Microsoft.Office.Core
Imports System.Drawing
Friend Module modOnConnect

    ' Declare globals for event handling

    Private WithEvents m_objOutlook As OutlookApp
    ''' <summary>
    ''' Holds the COMAddIn passed in at connection; its Object is set to the Connect instance so
    ''' callers going through the COMAddIns collection reach it; it is released last in
    ''' UninitHandler.
    ''' </summary>
    Private addInInstance As COMAddIn

    ''' <summary>
    ''' The explorers collection, also checked by OnGetCustomUI to decide whether any ribbon XML is
    ''' returned.
    ''' </summary>
    Private WithEvents m_colExplorers As Explorers
    ''' <summary>
    ''' Holds the first explorer; its Close handler releases it.
    ''' </summary>
    Private WithEvents m_olExplorer As OutlookExplorer
    Private WithEvents m_colInspectors As Inspectors        'Outlook window being viewed
    Private WithEvents m_olInspector As OutlookInspector

    Private Const modOnConnect_marker As String = "^*|" & "modOnConnect.bas,$Revision: 17 $,$Date: 12/13/15 5:15p $" & "|"


    ''' <summary>
    ''' Called once when Outlook loads the add-in; Me2 is the Connect object that gets exposed
    ''' through the add-in instance.
    ''' </summary>
    Public Sub OnOnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode,
                              ByVal addInInst As Object, ByRef custom As System.Array, ByVal Me2 As Connect)
        Dim myinfo As IO.FileInfo
        Try
            ' Both the log and trace files live in the user's roaming application data folder.
            g_strLogFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\CollabAddin.txt"
            If My.Computer.FileSystem.FileExists(g_strLogFile) Then
                myinfo = My.Computer.FileSystem.GetFileInfo(g_strLogFile)
                ' A log older than 90 days by creation time goes to the Recycle Bin. For example,
                ' a log created 91 days ago is removed here and a fresh one starts with later
                ' writes.
                If Now > DateAdd(DateInterval.Day, 90, myinfo.CreationTime) Then
                    My.Computer.FileSystem.DeleteFile(g_strLogFile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                End If
            End If
            g_strTraceFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\CollabAddinTrace.txt"
            addInInstance = Nothing
            ' TryCast gives Nothing when the host passes something other than a COMAddIn, which
            ' sends control to UninitHandler below.
            addInInstance = TryCast(addInInst, COMAddIn)
            System.Windows.Forms.Application.EnableVisualStyles()

            If addInInstance IsNot Nothing Then

                'Get a reference to the current Explorer and Inspector
                m_objOutlook = TryCast(application, OutlookApp)
                ' Returns without cleanup when the host is not Outlook.
                If m_objOutlook Is Nothing Then
                    Exit Sub
                End If
                m_colExplorers = m_objOutlook.Explorers

                Try
                    m_olProgId = addInInstance.ProgId
                    addInInstance.Object = Me2
                    ' Startup goes further only when at least one explorer window is open;
                    ' otherwise the namespace, inspectors and OutAddin stay unset.
                    If m_colExplorers.Count > 0 Then
                        m_olExplorer = m_objOutlook.Explorers.Item(1)
                        m_objNS = m_objOutlook.GetNamespace("MAPI")
                        m_colInspectors = m_objOutlook.Inspectors
                        m_OutAddin = New OutAddin
                        ' OutAddin receives the Outlook application and takes over the rest of
                        ' initialization.
                        m_OutAddin.InitHandler(m_objOutlook)

                    End If
                Catch e1 As System.Exception
                    ' A failure while wiring Outlook objects is logged and all references are torn
                    ' down; the outer handler at the end covers earlier failures such as file
                    ' system errors while pruning the log.
                    LogException(e1, "Message ID 0000 - Collaboration Addin could not load. OnConnection0: ", True)
                    UninitHandler()
                End Try

            Else
                UninitHandler()
            End If
        Catch e As System.Exception
            LogException(e, "Message ID 0001 - Collaboration Addin could not load. OnConnection1", True)
            UninitHandler()
        End Try

    End Sub

    ''' <summary>
    ''' Releases every COM reference the add-in holds and sets each field to Nothing. Resume Next
    ''' lets one failed release leave the rest to run.
    ''' </summary>
    Friend Sub UninitHandler()
        'Release the explorers object
        On Error Resume Next
        ' Profile objects are only dropped, not released as COM objects.
        If Not IsNothing(g_colProfiles) Then g_colProfiles = Nothing
        If Not IsNothing(g_objCurrentProfile) Then g_objCurrentProfile = Nothing
        ReleaseComObject(m_objNS)
        m_objNS = Nothing
        ReleaseComObject(m_olWordApp)
        m_olWordApp = Nothing
        ReleaseComObject(m_colExplorers)
        m_colExplorers = Nothing
        ReleaseComObject(m_olExplorer)
        m_olExplorer = Nothing
        ReleaseComObject(m_colInspectors)
        m_colInspectors = Nothing
        ReleaseComObject(m_olInspector)
        m_olInspector = Nothing
        ReleaseComObject(g_Ribbon)
        g_Ribbon = Nothing
        ReleaseComObject(m_OutAddin)
        m_OutAddin = Nothing
        ' Fifteen mail item slots (0 to 14) and, below, fifteen appointment item slots are each
        ' released and cleared the same way.
        ReleaseComObject(m_olMailItem0)
        m_olMailItem0 = Nothing
        ReleaseComObject(m_olMailItem1)
        m_olMailItem1 = Nothing
        ReleaseComObject(m_olMailItem2)
        m_olMailItem2 = Nothing
        ReleaseComObject(m_olMailItem3)
        m_olMailItem3 = Nothing
        ReleaseComObject(m_olMailItem4)
        m_olMailItem4 = Nothing
        ReleaseComObject(m_olMailItem5)
        m_olMailItem5 = Nothing
        ReleaseComObject(m_olMailItem6)
        m_olMailItem6 = Nothing
        ReleaseComObject(m_olMailItem7)
        m_olMailItem7 = Nothing
        ReleaseComObject(m_olMailItem8)
        m_olMailItem8 = Nothing
        ReleaseComObject(m_olMailItem9)
        m_olMailItem9 = Nothing
        ReleaseComObject(m_olMailItem10)
        m_olMailItem10 = Nothing
        ReleaseComObject(m_olMailItem11)
        m_olMailItem11 = Nothing
        ReleaseComObject(m_olMailItem12)
        m_olMailItem12 = Nothing
        ReleaseComObject(m_olMailItem13)
        m_olMailItem13 = Nothing
        ReleaseComObject(m_olMailItem14)
        m_olMailItem14 = Nothing
        ReleaseComObject(m_olAppointmentItem0)
        m_olAppointmentItem0 = Nothing
        ReleaseComObject(m_olAppointmentItem1)
        m_olAppointmentItem1 = Nothing
        ReleaseComObject(m_olAppointmentItem2)
        m_olAppointmentItem2 = Nothing
        ReleaseComObject(m_olAppointmentItem3)
        m_olAppointmentItem3 = Nothing
        ReleaseComObject(m_olAppointmentItem4)
        m_olAppointmentItem4 = Nothing
        ReleaseComObject(m_olAppointmentItem5)
        m_olAppointmentItem5 = Nothing
        ReleaseComObject(m_olAppointmentItem6)
        m_olAppointmentItem6 = Nothing
        ReleaseComObject(m_olAppointmentItem7)
        m_olAppointmentItem7 = Nothing
        ReleaseComObject(m_olAppointmentItem8)
        m_olAppointmentItem8 = Nothing
        ReleaseComObject(m_olAppointmentItem9)
        m_olAppointmentItem9 = Nothing
        ReleaseComObject(m_olAppointmentItem10)
        m_olAppointmentItem10 = Nothing
        ReleaseComObject(m_olAppointmentItem11)
        m_olAppointmentItem11 = Nothing
        ReleaseComObject(m_olAppointmentItem12)
        m_olAppointmentItem12 = Nothing
        ReleaseComObject(m_olAppointmentItem13)
        m_olAppointmentItem13 = Nothing
        ReleaseComObject(m_olAppointmentItem14)
        m_olAppointmentItem14 = Nothing
        ' These two globals are cleared without a release call.
        g_objWD = Nothing
        g_objSchdl = Nothing

        ReleaseComObject(m_oApp)
        m_oApp = Nothing

        ' The Outlook application and the add-in instance go last, after the objects obtained
        ' through them.
        ReleaseComObject(m_objOutlook)
        m_objOutlook = Nothing
        ReleaseComObject(addInInstance)
        addInInstance = Nothing
    End Sub

    ''' <summary>
    ''' Keeps the ribbon interface in g_Ribbon so later code can use it; UninitHandler releases it.
    ''' </summary>
    Friend Sub OnRibbon_OnLoad(ByVal ribbonUI As Microsoft.Office.Core.IRibbonUI)
        Try
            g_Ribbon = ribbonUI
        Catch e As System.Exception
            LogException(e, "Message ID 0003 - Ribbon_OnLoad failed.", True)
        End Try

    End Sub
    ''' <summary>
    ''' Returns an empty string when no explorer exists. If connection stopped before the explorers
    ''' were captured, Count throws, the error is logged, and the empty string is still returned.
    ''' </summary>
    Friend Function OnGetCustomUI(ByVal ribbonID As String) As String
        OnGetCustomUI = ""
        Try
            If m_colExplorers.Count = 0 Then
                Exit Function
            End If
            OnGetCustomUI = GetRibbonXML(ribbonID)
        Catch e As System.Exception
            LogException(e, "Message ID 0004 - GetCustomUI failed.", True)
        End Try
    End Function

    ''' <summary>
    ''' After the registration handler runs, groups are rebuilt only if registration mode is now on.
    ''' </summary>
    Friend Sub OnRbnBtnRgstrClck(ByVal Btn As IRibbonControl)
        'Click handler for Register Button on right click menu
        HndlRgstrBtn()
        If g_RegMode Then
            ResetGroups()
        End If
    End Sub
    ''' <summary>
    ''' The Register button shows only once initialization is over and while registration mode is
    ''' off, so it disappears after registering.
    ''' </summary>
    Friend Function OnRgstrBtnVsbl(ByVal control As IRibbonControl) As Boolean
        OnRgstrBtnVsbl = False

        If g_Initialization Then
            Exit Function
        End If
        ' Show Register Button if not set
        If g_RegMode Then Exit Function

        OnRgstrBtnVsbl = True
    End Function

    ''' <summary>
    ''' The control's Tag is the button's column index in CBButtonArray.
    ''' </summary>
    Friend Function OnShowButton(ByVal control As IRibbonControl) As Boolean
        Dim BtnIndx As Integer
        BtnIndx = CInt(control.Tag)
        OnShowButton = False
        Try
            If g_Initialization Then Exit Function

            ' A custom rule gets the first say; when it returns True, the function returns
            ' whatever OnShowButton holds at that moment.
            If CSPCstmShwBtn(BtnIndx, OnShowButton) Then
                Exit Function
            End If
            ' show button only if it is turned on and if it can show in this context

            If NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, BtnIndx)) > 0 Then
                Select Case ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)
                    Case "5"
                        If g_ShowProfileBtn Then
                            OnShowButton = True
                        End If

                    Case "1"
                        If control.Id.Contains("Eml") Then
                            OnShowButton = True
                        End If
                    Case Else
                        OnShowButton = True
                End Select
            End If
        Catch e As System.Exception
            LogException(e, "Message ID 0005 - ShowButton Failed.", True)
            OnShowButton = False
        End Try
    End Function
    ''' <summary>
    ''' Admin controls show only after initialization and only when g_ShowProfileBtn is set.
    ''' </summary>
    Friend Function OnShowButtonAdm(ByVal control As IRibbonControl) As Boolean
        Dim BtnIndx As Integer
        BtnIndx = CInt(control.Tag)
        If g_Initialization Then Return False
        If g_ShowProfileBtn Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Looks for the image under the data folder's images subfolder, trying .png, .bmp, .jpg and
    ''' .gif in turn. Each test appends to the already-extended name, so the first extension found
    ''' wins: with icon.bmp and icon.gif present, icon.bmp loads. With no match the bare name is
    ''' tried; a missing file raises an error that is logged, and Nothing is returned.
    ''' </summary>
    Friend Function OnLoadImage(ByVal sFilename As String) As System.Drawing.Bitmap
        Dim Img As Bitmap
        Dim img_path As String

        OnLoadImage = Nothing
        Try


            img_path = g_DataFolder & "\images\"

            If Dir(img_path & sFilename & ".png") <> "" Then
                sFilename = sFilename & ".png"
            End If

            If Dir(img_path & sFilename & ".bmp") <> "" Then
                sFilename = sFilename & ".bmp"
            End If

            If Dir(img_path & sFilename & ".jpg") <> "" Then
                sFilename = sFilename & ".jpg"
            End If
            If Dir(img_path & sFilename & ".gif") <> "" Then
                sFilename = sFilename & ".gif"
            End If

            sFilename = g_DataFolder & "\images\" & sFilename

            ' A Bitmap built from a path keeps the file open for as long as the bitmap exists.
            Img = New Bitmap(sFilename)
            Return Img
        Catch e As System.Exception
            LogException(e, "Message ID 0006; Error loading image file " & sFilename, True)
            Exit Function

        End Try

    End Function
    ''' <summary>
    ''' Type 4 buttons open the admin setup dialog modally when admin mode is on and go no further.
    ''' Every other click is resolved to an item reference and handed to HndlBtnClck.
    ''' </summary>
    Friend Sub OnRbnBtnClck(ByVal Btn As IRibbonControl)
        'Click handler for Ribbon Buttons
        Try

            ' A non-numeric type value makes CInt throw, which the handler below logs.
            If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, CInt(Btn.Tag))) = 4 Then
                If g_ShowProfileBtn Then
                    Dim setupForm As New frmAdminSetup()
                    setupForm.ShowDialog()
                    Exit Sub
                End If
            End If
            Dim objCurItem As OutlookInspector = Nothing
            ' The context is used directly when it is an inspector. Otherwise CreateInspector may
            ' open one, and the active inspector is used.
            If TypeName(Btn.Context) = "Inspector" OrElse TypeName(Btn.Context) = "InspectorClass" Then
                objCurItem = CType(Btn.Context, OutlookInspector)
            ElseIf CreateInspector(Btn) Then
                objCurItem = m_oApp.ActiveInspector
            End If
            ' reference stays 0 when no inspector was found.
            Dim reference As Integer
            If objCurItem IsNot Nothing Then
                reference = getReference(objCurItem)
            End If
            ' The inspector is released before dispatch, so only the integer reference travels on.
            ReleaseComObject(objCurItem)
            objCurItem = Nothing

            HndlBtnClck(CInt(Btn.Tag), reference, "")
        Catch e As System.Exception
            LogException(e, "Message ID 0002 - Button Not Handled", True)
        End Try
    End Sub
    ''' <summary>
    ''' Switching profiles picks the profile at the chosen item index, then rebuilds the ribbon
    ''' groups and clears the body.
    ''' </summary>
    Friend Sub OnRbnBtnAdmClck(ByVal DrpDwn As IRibbonControl, ByVal ItmId As String, ByVal ItmIndx As Integer)
        'Click handler for Ribbon Drop Down

        Try
                g_objCurrentProfile = g_colProfiles.getProfileByIndex(ItmIndx)
                ResetGroups()
                ClearBody()
                Exit Sub
        Catch e As System.Exception
            LogException(e, "Message ID 0007 - Error in Drop Down Click: ", True)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' The profile dropdown reports no items during initialization.
    ''' </summary>
    Friend Function OnGetItemCount(ByVal control As IRibbonControl) As Integer
        If g_Initialization Then Return 0
        Return g_colProfiles.ProfileCount
    End Function

    Friend Function OnGetSelectedItemIndex(ByVal control As IRibbonControl) As Integer
        Dim myndx As Integer
        If g_Initialization Then Return 0
        ' The selected entry is found by the current profile's parameter name.
        myndx = g_colProfiles.getIndexByName(g_objCurrentProfile.ProfilePrmtrName)
        Return myndx
    End Function
    ''' <summary>
    ''' This label lookup has no initialization guard, unlike the count and index callbacks.
    ''' </summary>
    Friend Function OnGetItemLabel(ByVal control As IRibbonControl, ByVal index As Integer) As String
        Return g_colProfiles.getNameByIndex(index)
    End Function
    ''' <summary>
    ''' Item IDs are the control Id plus "Mgr" plus the index, e.g. control "ddl" at index 2 gives
    ''' "ddlMgr2".
    ''' </summary>
    Friend Function OnGetItemID(ByVal control As IRibbonControl, ByVal index As Integer) As String
        Dim constMgr As String
        Dim Str As String

        constMgr = "Mgr"
        Str = control.Id & constMgr & CStr(index)
        Return Str
    End Function
    ''' <summary>
    ''' Takes no action; g_Ribbon is set only by OnRibbon_OnLoad.
    ''' </summary>
    Friend Sub OnBackStage_OnLoad(ByVal Ribbon As Microsoft.Office.Core.IRibbonUI)

    End Sub

    ''' <summary>
    ''' The language dropdown is driven by g_colUILanguageValues and is empty during initialization.
    ''' </summary>
    Friend Function OnGetLanguageItemCount(ByVal control As IRibbonControl) As Integer
        If g_Initialization Then Return 0
        Return g_colUILanguageValues.Count
    End Function

    Friend Function OnGetSelectedLanguageItemIndex(ByVal control As IRibbonControl) As Integer
        Dim myndx As Integer
        If g_Initialization Then Return 0
        myndx = g_colUILanguageValues.IndexOfValue(ParametersINI.g_Parameters.UI_Text_Language)
        Return myndx
    End Function
    Friend Function OnGetLanguageItemLabel(ByVal control As IRibbonControl, ByVal index As Integer) As String
        ' During initialization every language entry is labelled "Init".
        If g_Initialization Then Return "Init"
        Return CStr(g_colUILanguageValues.Item(index))
    End Function
    ''' <summary>
    ''' Saves the chosen language to the parameters file right away, then shows the informational
    ''' message from the UI text collection.
    ''' </summary>
    Friend Sub OnRbnBtnUILanguageClck(ByVal DrpDwn As IRibbonControl, ByVal ItmId As String, ByVal ItmIndx As Integer)
        ParametersINI.g_Parameters.UI_Text_Language = CStr(g_colUILanguageValues.Item(ItmIndx))
        ParametersINI.g_Parameters.Write()
        ' Standard Close Message for a message

        MsgBox(g_colUITextValues.getTextString("lblMsg"), MsgBoxStyle.Information, g_colUITextValues.getTextString("strMsgTtl").ToString)

    End Sub
    ''' <summary>
    ''' Adds an options page captioned with the configured caption, or "Collaboration" when that is
    ''' blank; errors here are swallowed without logging.
    ''' </summary>
    Public Sub m_objOutlook_OptionsPagesAdd(ByVal Pages As PropertyPages) Handles m_objOutlook.OptionsPagesAdd

        Dim myOptions As ToolsOptionsPP = New ToolsOptionsPP
        Dim strPage As String = ""

        Try
            strPage = ParametersINI.g_Parameters.OptnCptn
            If strPage = "" Then strPage = "Collaboration"
            myOptions.Caption = strPage
            Pages.Add(myOptions, strPage)
            ReleaseComObject(myOptions)
            myOptions = Nothing
        Catch e As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the add-in folder from the assembly's CodeBase URI and strips the "file:\" or "file:"
    ''' prefix case-insensitively. It then starts a companion executable from that folder with focus
    ''' and does not wait for it.
    ''' </summary>
    Friend Sub OnCnfgrtn_OnClick(ByVal Btn As IRibbonControl)
        Dim app_path As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
        app_path = Replace(Replace(app_path, "file:\", "", Compare:=CompareMethod.Text), "file:", "", Compare:=CompareMethod.Text)
        Dim procId As Long = Shell(IO.Path.Combine(app_path, "RENRAVELCollab2010Page.exe"), AppWinStyle.NormalFocus, False)
    End Sub
    ''' <summary>
    ''' Releasing and clearing the WithEvents field also detaches this handler from the closed
    ''' explorer.
    ''' </summary>
    Private Sub m_olExplorer_Close() Handles m_olExplorer.Close
        ReleaseComObject(m_olExplorer)
        m_olExplorer = Nothing
    End Sub

    Private Sub m_olInspector_Close() Handles m_olInspector.Close
        ReleaseComObject(m_olInspector)
        m_olInspector = Nothing
    End Sub
End Module
