Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Diagnostics
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Core
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Collections
Imports Microsoft.Win32
Imports Microsoft.Office.Interop

#Region "Documentation"
''*******************************************************************************************
''Module:   OutAddin 
''
''Descr:    Methods for the Outlook Add-in to load the configuration parameters and
''          to perform other initialization activities.
''*******************************************************************************************
#End Region

Friend Class OutAddin

    Const OutAddin_marker As String =
    "^*|OutAddin.cls,$Revision: 68 $,$Date: 1/28/16 7:31p $|"

    Private Thrd As Threading.Thread

    Public Function GetWndwHndl(ByVal ThsWndw As Word.Window) As Long
        'Gets the window handle for the current window

        Dim Ttl As String
        Dim lRetVal As Long
        Dim WinClass As String

        'Need a unique string to search for and some way to restore the title
        Ttl = ThsWndw.Caption 'Stor the title in the title bar
        ' The caption is swapped for a fixed marker so FindWindow can match this window by title;
        ' the original caption is restored right after, and a failure between these lines would
        ' leave the marker showing.
        ThsWndw.Caption = "GTWH" 'Store the unique string in the title bar
        WinClass = "OpusApp"  'Store the class name for word
        ' FindWindow returns zero when no top-level window with this class and title exists, so
        ' callers get 0 rather than an error.
        lRetVal = FindWindow(WinClass, "GTWH") 'Find the window based on the unique title
        ThsWndw.Caption = Ttl 'Restore the original title

        GetWndwHndl = lRetVal

    End Function

    Public Sub DeleteWordMailCB(ByVal CmdBrs As CommandBars)
        'This Subroutine removes the Word Mail Composition button from the WE
        Dim cmd_Button As CommandBarButton
        Dim cmd_Btn_Ctrl As CommandBarControl
        Dim Cnt As Integer

        ' Item raises an error when no bar has this name, so errors are ignored only for this
        ' lookup and the variable stays Nothing.
        On Error Resume Next
        Dim WECommandBar As CommandBar
        WECommandBar = CmdBrs.Item(g_WECmdBrNm)
        ' Any later error jumps to L1, which only releases the references.
        On Error GoTo L1
        If WECommandBar Is Nothing Then  'There is no command bar with the given name
        Else
            If g_CntrlBtn Then   'deleting a control button
                ' In control button mode only the single control with this tag is removed.
                cmd_Btn_Ctrl = CType(WECommandBar.FindControl(, , "RENRAVELCollabCntrl"), CommandBarControl)
                If cmd_Btn_Ctrl Is Nothing Then
                Else
                    cmd_Btn_Ctrl.Delete()
                End If
            Else
                ' Buttons are named JCSCBB0 to JCSCBB plus g_Max_Btn_Indx; missing ones are
                ' skipped.
                For Cnt = 0 To g_Max_Btn_Indx
                    cmd_Button = CType(WECommandBar.FindControl(, , "JCSCBB" & Cnt), CommandBarButton)
                    If cmd_Button Is Nothing Then
                    Else
                        cmd_Button.Delete()
                    End If
                Next
            End If
            ' Deleting the bar may fail, for example for a built-in bar; that error is ignored.
            On Error Resume Next
            WECommandBar.Delete() 'if the command bar was added, then delete it
        End If
L1:
        On Error Resume Next
        cmd_Button = Nothing
        cmd_Btn_Ctrl = Nothing
        WECommandBar = Nothing

    End Sub

    Friend Sub InitHandler(ByVal oApp As Outlook.Application) 'saves pointers to Outlook, CmdBar controls
        '& Addin for use at Addin Unload

        Dim MPIObject As Outlook.NameSpace
        Dim CurrentUser As Recipient
        Dim CstmPrmFlg As Boolean
        Dim strLanguage As String
        Dim prmRc As Boolean
        Dim Msg As String
        ' The first two characters of the version string are the major version, so "16.0.4266"
        ' gives 16.
        g_OLVrsn = CInt(Microsoft.VisualBasic.Left(oApp.Version, 2))
        g_OSVrsn = OSVersion()
        m_oApp = oApp
        m_olExplorer = m_oApp.ActiveExplorer()
        m_colInspectors = m_oApp.Inspectors
        g_UsrNm = Environment.UserName 'Get the current UserName

        MPIObject = m_oApp.GetNamespace("MAPI")
        CurrentUser = MPIObject.CurrentUser
        g_OutlookUserName = CurrentUser.Name.ToString
        ' MAPI reports "Unknown" when it has no user name, so the Windows logon name is used
        ' instead.
        If g_OutlookUserName = "Unknown" Then g_OutlookUserName = g_UsrNm
        CurrentUser = Nothing
        MPIObject = Nothing

        'Get the addin parameters in an ini file, set CstmPrmFlg as appropriate
        'This is also the place where the legacy parameters are imported
        If GetIniFilePath() = False Then
            If IntlzINIFl() = False Then
                Msg = "Message ID 4002 - Collaboration Addin could not load." & Environment.NewLine & "Missing or corrupt support files."
                Msg = Msg & Environment.NewLine & "Addin Version = " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
                MessageBox.Show(Msg, "Collaboration Addin for Outlook")
                Exit Sub
            End If
        End If
        CstmPrmFlg = GetCstmINIFl()

        'Read the contents of the ParametersF.ini file if not done
        prmRc = ReadData()
        If prmRc Then
            DeCryptButtons()
            If g_Parameters.CheckForCustomLogo = "1" Then ReadCstmLogo()
        Else
            Msg = "Message ID 4000 - Collaboration Addin could not load." & Environment.NewLine & "Missing or corrupt support files."
            Msg = Msg & Environment.NewLine & "Addin Version = " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
            MessageBox.Show(Msg, "Collaboration Addin for Outlook")
            Exit Sub
        End If

        'A Custom Paramters file is in use
        If CstmPrmFlg Then 'do not use these values from the CB rather use whatever is on the custom parameters file
            ' These values override what ReadData loaded, so with a custom file a blank SystemId
            ' is filled with the user name later and RanOnce "0" makes the language check below
            ' run.
            g_Parameters.SystemId = "" 'from the custom parameters file
            g_Parameters.RanOnce = "0"
            g_Parameters.strRegistered = "0" 'has been registered
        End If

        g_WaitForAppFolder = False

        'Initialize the UI Language Collection from the file statically installed with the addin
        g_colUILanguageValues = New SortedList  'create the collection
        loadUILanguageCollection()  'loads and sets the collection

        'If this is the first run then check to see if the CB provided a language
        If g_Parameters.RanOnce = "0" Then
            strLanguage = getLanguage()
            If strLanguage <> String.Empty Then
                'And reset the UI_Text_Language in the Parm file
                g_Parameters.UI_Text_Language = strLanguage
            End If
        End If

        'Get language file collection (should exist at either addin or aFolder)
        g_colUITextValues = New clsTextCollection(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Collaboration Addin\Documents\" + g_Parameters.UI_Text_Language + " PluginStrings.xml")
        'Get language file collection installed on this machine
        g_colCRC = New clsTextCollection(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Collaboration Addin\InstalledLanguages.xml")

        ' The rest of startup runs on a background thread so Outlook is not blocked, and the
        ' thread does not keep the process alive at shutdown.
        Thrd = New Threading.Thread(AddressOf InitContinuation)
        Thrd.SetApartmentState(Threading.ApartmentState.STA)
        Thrd.IsBackground = True
        Thrd.Start()

    End Sub

    <STAThread()> _
    Private Sub InitContinuation()
        Dim strMailAddr1 As String = ""
        Dim strMailAddr2 As String = ""
        Dim strMailAddr3 As String = ""
        Dim strMailAddr4 As String = ""

        Try

            'Read the profile file and maintain pointers to active profile
            g_colProfiles = New clsProfileCollection
            ' With no stored profile, one is made from the template under the Outlook user name,
            ' so index 0 always exists below.
            If g_colProfiles.ProfileCount = 0 Then    'need to add at least the first user
                g_objCurrentProfile = g_colProfiles.getProfileTemplate 'add a user
                g_objCurrentProfile.ProfilePrmtrName = g_OutlookUserName
                'this is a new profile so set default properties based on parameters file
                g_colProfiles.addProfile(g_objCurrentProfile, True)
                g_objCurrentProfile.Action = 2 'to make sure it gets written
            Else
                g_objCurrentProfile = g_colProfiles.getProfileByIndex(0)
                g_objCurrentProfile.Action = 2  'to make sure it gets written
            End If
            If g_Parameters.UseCookies = "1" Then  ' set up cookies 
                ReadCstmData()
            End If

            Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
            g_Parameters.Version = fvi.FileMajorPart & "." & fvi.FileMinorPart & "." _
                                       & fvi.FileBuildPart & "." & fvi.FilePrivatePart
            fvi = Nothing

            'get the profile button decision
            If CInt(g_Parameters.ShwPrflBtn) > 0 Then
                g_ShowProfileBtn = True
            Else
                g_ShowProfileBtn = False
            End If

            If g_Parameters.SystemId = String.Empty Then
                g_Parameters.SystemId = g_UsrNm    'Store the Name of this machine in SystemId
            End If

            ' CDate raises on a TrialDate that is not a date, and that ends startup through the
            ' Catch below.
            If Now < CDate(g_Parameters.TrialDate) Then  'Trial expiration date has not passed
                ' While the trial runs the add-in counts as registered and the logo licence
                ' display is forced on.
                g_RegMode = True
                g_Parameters.DsplyLogoLcns = "1"
            Else
                If g_Parameters.strRegistered = "0" Then
                    g_RegMode = False
                    ' After the trial, an unregistered copy is set to unregistered mode before
                    ' Register is called.
                    Register(False)
                Else
                    g_RegMode = True
                End If
            End If

            'Write the parameters file, changes to RegMode because of the Trial date being reached, 
            'and changes to SystemId or g_RegMode by SetRegOK during Registration
            If g_Parameters.Write() Then
                'Parameters in ParametersF.ini file updated to ensure g_Parameters.Write was successful
            Else
                MsgBox("Message ID 1002 - Unable to store the Activation information." & Environment.NewLine & "The application has not been activated.", MsgBoxStyle.Critical, "Collaboration Addin for Outlook")
                ' Clearing SystemId means the user name is stored again and the registration path
                ' repeats on the next start.
                g_Parameters.SystemId = "" 'set the SystemID back to a null value so that reinitialization will occur next time
                g_RegMode = False
            End If

            If AreLogosValid() Then
            Else
                MsgBox("Message ID 4001 - Collaboration Addin could not load." & Environment.NewLine & "Missing or corrupt support files." & Environment.NewLine & "Addin Version = " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString, MsgBoxStyle.Critical, "Collaboration Addin for Outlook")
                ' Leaving here skips setting the command bar names and OutlookStart, so no buttons
                ' are set up.
                Exit Sub
            End If

            g_OECmdBrNm = g_Parameters.OECmdBrNm
            If g_OECmdBrNm = "" Then g_OECmdBrNm = "Menu Bar" 'in case not present

            g_WECmdBrNm = g_Parameters.WECmdBrNm
            If g_WECmdBrNm = "" Then g_WECmdBrNm = "Menu Bar" 'in case not present

            ' Only "0" or an empty value hides the control button; any other value shows it.
            If g_Parameters.CntrlBtn = "0" Or g_Parameters.CntrlBtn = "" Then 'set UI accordingly
                g_CntrlBtn = False
            Else
                g_CntrlBtn = True
            End If
            AddCmdBrExpl(m_olExplorer.CommandBars, g_OECmdBrNm)

            ' This is cleared before OutlookStart so code it reaches sees initialization as
            ' finished.
            g_Initialization = False

            OutlookStart()

            ' When setup was cancelled the ribbon is not refreshed and the setup screen is flagged
            ' to show.
            If g_Cancel Then
                g_InitShowSetup = True
                Exit Sub
            Else
                'this should resolve the issue of the first letter of a
                'three letter button getting lost in 2010/2013 (without scaling
                'but still affects 300% scaling)
                RbnHndlr.ResetGroups()
            End If

        Catch oExcept As System.Exception
            LogException(oExcept, "Message ID 0001 - Collaboration Addin could not load. Initialization", True)
        End Try

    End Sub

    Friend Shared Function OSVersion() As Integer
        Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo("c:\windows\system32\kernel32.dll")
        Dim OSVer As Integer

        ' Only the major part of kernel32.dll's file version is used, so "6.1.7601" gives 6.
        OSVer = fvi.FileMajorPart

        Return OSVer

    End Function

End Class

#Region "RbnHndlr.vb"
Module RbnHndlr

    Const RbnHndlr_marker As String =
      "^*|RbnHndlr.vb,$Revision: 19 $,$Date: 3/12/15 11:36p $|"

    Friend Sub ResetButtons(ByVal GrpNm As String)

        Dim i As Integer = 0
        'This loop method requires that the custom UI need to be regenerated
        'each time the respective button is disabled
        For i = 0 To g_Max_Btn_Indx
            Try
                ' Control IDs look like "EmlHmGrp1Btn0Std"; each call has its own Try so an ID
                ' missing from the current ribbon does not stop the rest.
                g_Ribbon.InvalidateControl(GrpNm & "Btn" & i & "Std")
            Catch ex As System.Exception
                'expect these errors
            End Try
        Next

        Try
            ' The register button ID is the group name plus "BtnRgstr", for example
            ' "AptHmGrp2BtnRgstr".
            g_Ribbon.InvalidateControl(GrpNm & "BtnRgstr")
        Catch ex2 As System.Exception
            'expect this error
        End Try

    End Sub

    Friend Sub ResetGroups()

        ' Without a ribbon only the command bar buttons below are refreshed.
        If Not g_Ribbon Is Nothing Then
            'Update the language button
            g_Ribbon.InvalidateControl("LanguageBtn")
            'Update the buttons on the Email tab
            ResetButtons("EmlHmGrp1") 'ActivateEmail
            ResetButtons("EmlHmGrp2") 'DocRqst
            ResetButtons("EmlHmGrp3") 'Profiles
            ResetButtons("EmlCstmGrp1")
            ResetButtons("EmlCstmGrp2")
            ResetButtons("EmlCstmGrp3")
            'Update the buttons on the Appointment Item tab
            ResetButtons("AptHmGrp1") 'ActivateAppntmnt
            ResetButtons("AptHmGrp2") 'ActivateEmailFromAppt
            ResetButtons("AptHmGrp3") 'CompanyProfile
            ResetButtons("AptCstmGrp1")
            ResetButtons("AptCstmGrp2")
            ResetButtons("AptCstmGrp3")
            'Update the button sets on the Inbox
            ResetButtons("InbxEmlHmGrp1") 'ActivateEmail
            ResetButtons("InbxEmlHmGrp2") 'DocRqst
            ResetButtons("InbxEmlHmGrp3") 'Profiles
            ResetButtons("InbxAptHmGrp1") 'ActivateAppntmnt
            ResetButtons("InbxAptHmGrp2") 'ActivateEmailFromAppt
            ResetButtons("InbxAptHmGrp3") 'CompanyProfile
            'Update the button sets on the Calendar
            ResetButtons("ClndrEmlHmGrp1") 'ActivateEmail
            ResetButtons("ClndrEmlHmGrp2") 'DocRqst
            ResetButtons("ClndrEmlHmGrp3") 'Profiles
            ResetButtons("ClndrAptHmGrp1") 'ActivateAppntmnt
            ResetButtons("ClndrAptHmGrp2") 'ActivateEmailFromAppt
            ResetButtons("ClndrAptHmGrp3") 'CompanyProfile
            'Update the button sets on the Explorer Ribbon for not email or appointment
            ResetButtons("ExplrEmlCstmGrp1")
            ResetButtons("ExplrEmlCstmGrp2")
            ResetButtons("ExplrEmlCstmGrp3")
            ResetButtons("ExplrAptCstmGrp1")
            ResetButtons("ExplrAptCstmGrp2")
            ResetButtons("ExplrAptCstmGrp3")
        End If

        'Update the buttons in the MCommandBars
        ResetCmdBarBtns()
        ResetExplrCmdBarBtns()

    End Sub

    Friend Function getMailInstanceID(ByVal MlItm As Outlook.MailItem) As Integer
        'This function determines the Instance ID of the mail item control.

        Dim CBB As Microsoft.Office.Core.CommandBarButton
        Dim id As Integer

        'If not this inspector, then currently don't know how if Tabs on custom groups
        If g_OLVrsn > 11 Then
            id = MlItm.GetInspector.CommandBars.Item("Ribbon").InstanceId
        Else
            CBB = CType(CType(MlItm.GetInspector.CommandBars, _
              Microsoft.Office.Core.CommandBars).FindControl(, , "JCSCBB" & 0, ), _
              Microsoft.Office.Core.CommandBarButton)
            id = CBB.InstanceId
        End If
        Return id

    End Function

    Friend Function getAppointmentInstanceID(ByVal ApntmntItm As Outlook.AppointmentItem) As Integer
        'This function determines the Instance ID of the mail item control.

        Dim CBB As Microsoft.Office.Core.CommandBarButton
        Dim id As Integer

        'If not this inspector, then currently don't know how if Tabs on custom groups
        If g_OLVrsn > 11 Then
            id = ApntmntItm.GetInspector.CommandBars.Item("Ribbon").InstanceId
        Else
            CBB = CType(CType(ApntmntItm.GetInspector.CommandBars, _
              Microsoft.Office.Core.CommandBars).FindControl(, , "JCSCBB" & 0, ), _
              Microsoft.Office.Core.CommandBarButton)
            id = CBB.InstanceId
        End If

        Return id

    End Function

End Module
#End Region

Class SystemIONamedPipeClient

    Const SystemIONamedPipeClient_marker As String =
       "^*|SystemIONamedPipeClient.vb,$Revision: 3 $,$Date: 4/13/14 4:08a $|"

    ' Establish the named pipe connection and sends a string across it; 
    ' Create a pipe by sending a credential
    ' On the server side the credential will be parsed for the cookie 
    ' to be returned and written to the user hard disc cookie directory
    Public Shared Function OpenClientPipe(ByVal CkURL As String) _
       As String
        Dim Slf As String
        Dim namedPipe As IO.Pipes.NamedPipeClientStream = Nothing
        Dim sbReply As New System.Text.StringBuilder

        Try
            ' Connect to the named pipe.
            namedPipe = New IO.Pipes.NamedPipeClientStream(".", "CookiePipe", _
               IO.Pipes.PipeDirection.InOut, IO.Pipes.PipeOptions.None)

            ' Connect raises a TimeoutException after 20000 ms; there is no Catch, so the error
            ' reaches the caller after Finally closes the pipe.
            namedPipe.Connect(20000) ' wait 20 seconds

            ' Message read mode can only be set on a connected pipe, and it is what lets
            ' IsMessageComplete mark the end of one reply. Mono's pipes have no message mode: there
            ' the pipe stays in byte mode and the reply ends with the empty read after the server
            ' closes the pipe.
            Try
                namedPipe.ReadMode = IO.Pipes.PipeTransmissionMode.Message
            Catch ex As PlatformNotSupportedException
            End Try

            ' Write the request to the pipe.
            Dim buf As Byte() = System.Text.Encoding.Unicode.GetBytes(CkURL)
            Dim len As Integer = buf.Length
            namedPipe.Write(buf, 0, len)

            ' Read a response from the pipe. Loop until we've received the entire
            ' response (there might be multiple chunks for multi-megabyte replies).
            ' Windows named pipes are message based; if a chunk (message) is smaller
            ' than the buffer size, Read will fill the rest of the buffer with 
            ' zeros, so we need to trim these off before we decode the byte array to 
            ' a string. There is a risk we will accidentally trim off zeros at the 
            ' end of meaningful data, but zeros are not normally present in 
            ' string-encoded data and usually denote the end of the string

            Do
                ' A new zeroed buffer is made for each chunk so bytes from a longer earlier chunk
                ' cannot trail into a shorter later one before the zero trim.
                Dim bufReply(1023) As Byte

                Dim read As Integer = namedPipe.Read(bufReply, 0, _
                   bufReply.Length)

                ' The buffer is 1024 bytes, which is 512 UTF-16 characters per chunk; a reply of
                ' 1500 characters therefore arrives as three reads.
                Slf = System.Text.Encoding.Unicode.GetString(bufReply)
                Dim ca(0) As Char
                ca(0) = ChrW(0)
                Slf = Slf.TrimEnd(ca)
                sbReply.Append(Slf)
            Loop Until If(namedPipe.ReadMode = IO.Pipes.PipeTransmissionMode.Message, namedPipe.IsMessageComplete, Slf = "")

        Finally
            If namedPipe IsNot Nothing Then
                namedPipe.Close()
                namedPipe = Nothing
            End If
        End Try

        Return sbReply.ToString
    End Function

End Class
