' Acts as the hub of a customization tool. On load it finds the INI file, reads and decrypts the
' configuration, and shows version numbers taken from the plugin DLLs. It then stacks and hides
' control groups depending on the configured provider name. Each button opens a modal
' customization dialog through a shared form variable, and the clicked button's Tag is first
' copied into the shared g_Btn. Option Compare Text makes every string comparison here
' case-insensitive, including the provider names and the "1" flags.
Option Compare Text

Friend Class frmMain
    Const frmMain_marker = "^*|frmMain.frm,$Revision: 28 $,$Date: 8/16/15 4:14p $|"

    Public g_SafeToResume As Boolean
    Public Logfile As Short
    Public SQL_Qry As Object
    Public SQL_Exec As Object

    Private Sub cmdBtn_Click(sender As System.Object, e As System.EventArgs) Handles _
        cmdBtn0.Click, cmdBtn1.Click, cmdBtn2.Click, cmdBtn3.Click, cmdBtn4.Click, cmdBtn5.Click, cmdBtn6.Click, cmdBtn7.Click
        'Perform actions for buttons

        Dim objButton As Button

        ' Tag must hold a number: "3" becomes g_Btn 3, while a non-numeric Tag throws during
        ' conversion.
        objButton = CType(sender, Button)
        g_Btn = CShort(CInt(objButton.Tag))
        ' If the INI maximum index is 5, clicks from Tag 6 or 7 stop here. Those buttons are
        ' normally hidden at load, so this message is a fallback.
        If g_Btn > ParametersINI.g_Max_Btn_Indx Then
            MsgBox("Button " + CStr(g_Btn) + " is not configured in the INI file", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        Else
            ' ShowDialog blocks until the dialog closes, and only then are the references cleared.
            ofrmCstmzBtns = New frmCstmzBtns
            ofrmCstmzBtns.ShowDialog()
            objButton = Nothing
            ofrmCstmzBtns = Nothing
        End If

    End Sub

    Private Sub cmdCB_Click(sender As System.Object, e As System.EventArgs) Handles cmdCB.Click
        ofrmCstmzCB = New frmCstmzCB
        ofrmCstmzCB.ShowDialog()
    End Sub

    Private Sub cmdChngLogo_Click(sender As System.Object, e As System.EventArgs) Handles cmdChngLogo.Click
        ofrmCstmzLogo = New frmCstmzLogo
        ofrmCstmzLogo.ShowDialog()
    End Sub

    Private Sub cmdChngMsg_Click(sender As System.Object, e As System.EventArgs) Handles cmdChngMsg.Click
        ofrmCstmzMsg = New frmCstmzMsg
        ofrmCstmzMsg.ShowDialog()
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without raising the form's closing events.
    ''' </summary>
    Private Sub cmdDone_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdDone.Click
        End
    End Sub
    
    Private Sub cmdLcns_Click(sender As System.Object, e As System.EventArgs) Handles cmdLcns.Click
        ofrmCstmzLcns = New CustomizeLicenseForm
        ofrmCstmzLcns.ShowDialog()
    End Sub
    Private Sub Command1_Click(sender As System.Object, e As System.EventArgs) Handles Command1.Click
        'Change the Url
        ofrmCstmzUrl = New frmCstmzUrl
        ofrmCstmzUrl.ShowDialog()
    End Sub

    Private Sub Command2_Click(sender As System.Object, e As System.EventArgs) Handles Command2.Click
        'Change Option Tabbed Options
        ofrmCstmzST = New frmCstmzST
        ofrmCstmzST.ShowDialog()
    End Sub
   
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strIcon As String
        Dim yTop As Integer
        Dim rtn As Integer
        Dim CSPName As String
        Dim prodVersion As String = String.Empty
        Dim apiVersion As String = String.Empty
        Dim DLLTempName As String
        Dim adapterDLLTempName As String
        DLLTempName = String.Empty
        adapterDLLTempName = String.Empty

        'Read the ini file paramters
        'Open the ini file to get the parameters
        If Not GetIniFilePath() Then
            ' Without an INI file nothing else can be configured, so the program ends here.
            MsgBox("Unable to find the INI file at " + g_IniFileName)
            End
        End If
        ' g_DataFolder is used only after GetIniFilePath succeeds, because the log and image paths
        ' are built from it.
        g_strLogFile = g_DataFolder + "\" + "Customization.log"

        'Make sure the file is RDWR
        ChangeAtt(g_IniFileName)

        'Sets the form icon if the icon is present
        strIcon = g_DataFolder & "\images\ca32x32x256.ico"

        ' The icon is set only when the file exists, so a missing icon leaves the default form
        ' icon.
        If Dir(strIcon) <> "" Then
            Me.Icon = New System.Drawing.Icon(strIcon)
        End If

        ' Configuration must be read before the buttons are decrypted and before any g_Parameters
        ' value is used below.
        If Not ReadData() Then
            MsgBox("Message ID 5004 - Unable to read configuration information for Collaboration Addin." + g_IniFileName, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Collaboration Addin for Outlook")
            End
        End If

        'Decrypt the button data
        Parameters.DeCryptButtons()

        'Disable buttons that are not used
        Dim obj As Control
        For Each obj In grpBtns.Controls
            ' This is a late-bound comparison of each control's Tag with the INI maximum. With a
            ' maximum of 5, controls tagged 6 and 7 are hidden.
            If obj.Tag > g_Max_Btn_Indx Then
                obj.Visible = False
            End If
        Next

        'Load the static images 
        'RENRAVEL logo
        On Error Resume Next
        ' A missing or unreadable logo file is skipped instead of stopping the load, and GoTo 0
        ' restores normal error handling.
        Me.pctLogo.Image = System.Drawing.Bitmap.FromFile(g_DataFolder + "\" + g_Parameters.RENRAVELLogo)
        On Error GoTo 0

        'Put the version numbers on the form for reporting
        'DLL files names and paths
        Select Case g_Parameters.CSPName
            Case "MeetingZone Ltd"
                DLLTempName = "MeetingZonePlugin.dll"
                adapterDLLTempName = "MZSOAP.dll"
            Case "Adobe Systems Incorporated"
                DLLTempName = "AdobePlugin.dll"
                adapterDLLTempName = "InterCallSOAP.dll"
            Case Else
                DLLTempName = "RENRAVELCollabAddin.dll"
                adapterDLLTempName = "JCSSOAP.dll"
        End Select
        ' The plugin DLL's return value fills the ".A" part of the version. prodVersion is passed
        ' to both calls and fills the ".API" part.
        apiVersion = GetFileVersion(DLLTempName, prodVersion)
        GetFileVersion(adapterDLLTempName, prodVersion)

        ' Text is appended to the label's designer text. For example, IniVrsn "3", apiVersion
        ' "2.1" and prodVersion "1.0" add "3.A2.1.API1.0".
        Me.lblVrsn.Text = lblVrsn.Text + g_Parameters.IniVrsn + ".A" + apiVersion + ".API" + prodVersion

        ' rtn is the running vertical position used when groups are stacked for providers other
        ' than the default one.
        rtn = 2 ' Start after label for version numbers
        CSPName = String.Empty
        ' While this handler is active, a failing statement in the logo block is skipped and the
        ' next one runs. A bad logo path can therefore still leave the labels set.
        On Error Resume Next
        If g_Parameters.UseDsplyLogo = "1" Then
            Me.pctCSPLogo.Image = System.Drawing.Bitmap.FromFile(g_DataFolder + "\" + g_Parameters.DsplyLogo)

            If g_Parameters.CSPName = "RENRAVEL Technologies, Inc." Then
                ' Logo editing is enabled only when registered. Otherwise the label says so and
                ' the logo button is disabled.
                If g_Parameters.strRegistered = "1" Then
                    lblCSP.Text = g_Parameters.SystemId
                    cmdChngLogo.Enabled = True
                Else
                    lblCSP.Text = "Not Registered"
                    cmdChngLogo.Enabled = False
                End If
            End If
        Else
            pctCSPLogo.Image = System.Drawing.Bitmap.FromFile(g_DataFolder + "\" + g_Parameters.Logo)
            lblCSP.Text = g_Parameters.CSPName
        End If

        On Error GoTo 0

        'Set the picture size such that the scale is based on the height (not the width like it is determined to be)
        If Me.pctCSPLogo.Width > Me.Panel1.Width Then
            ' Zoom keeps the aspect ratio while the width shrinks. For a 600-wide panel the logo
            ' becomes 380 wide.
            pctCSPLogo.SizeMode = PictureBoxSizeMode.Zoom
            pctCSPLogo.Width = Panel1.Width - 220
        End If
        ' The labels sit 2 pixels right of the logo.
        Me.lblLcnsdTo.Left = Me.pctCSPLogo.Left + Me.pctCSPLogo.Width + 2
        Me.lblCSP.Left = lblLcnsdTo.Left
        ' The panel fits whichever is taller, the logo or the bottom of the provider label, plus 6
        ' pixels.
        Me.Panel1.Height = Me.pctCSPLogo.Height + 6
        If Me.Panel1.Height < Me.lblCSP.Top + Me.lblCSP.Height Then
            Me.Panel1.Height = Me.lblCSP.Top + Me.lblCSP.Height + 6
        End If
        Me.grpAbt.Height = Me.Panel1.Top + Me.Panel1.Height + 6

        'Display forms as appropriate for the CSP
        CSPName = g_Parameters.CSPName
        Select Case CSPName
            ' Groups are stacked in order with 4-pixel gaps, starting where the hidden license
            ' group was.
            Case "RENRAVEL Technologies, Inc."
                grpLicense.Visible = False
                grpCmdBr.Top = grpLicense.Top
                grpBtns.Top = grpCmdBr.Top + grpCmdBr.Height + 4
                grpLogo.Top = grpBtns.Top + grpBtns.Height + 4
                yTop = grpLogo.Top + grpLogo.Height + 4
                grpMsclns.Top = yTop
                grpAbt.Top = grpMsclns.Top + grpMsclns.Height + 4
            Case Else
                'For CSPs other than RENRAVEL, not all elements are user controlled
                grpLicense.Visible = False
                grpCmdBr.Visible = False
                grpLogo.Visible = False
                grpMsgLnk.Visible = False
                grpCstmURL.Visible = False
                grpMsclns.Visible = False
                btnGlblStngs.Visible = False

                'Buttons may be used if set up for editing
                If g_Parameters.GetIntParameterByKey("EditAccess") = 1 Then
                    grpBtns.Top = rtn
                    rtn = rtn + grpBtns.Height + 4
                Else
                    grpBtns.Visible = False
                End If
                grpAbt.Top = rtn
                rtn = rtn + grpBtns.Height + 4
                grpLicense.Visible = False
        End Select

        ' The Done button and the form height follow the About group, so they adapt to whichever
        ' layout was chosen.
        cmdDone.Top = grpAbt.Top + grpAbt.Height + 6
        Me.Height = cmdDone.Top + cmdDone.Height + 50
        Me.lblFlPth.Visible = False
        Me.Label7.Visible = False

    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles btnGlblStngs.Click
        'Set up the global button values

        ofrmCstmzGlblBtnVlus = New frmCstmzGlblBtnVlus
        ofrmCstmzGlblBtnVlus.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Nothing opens when no user guide URL is configured.
        If g_Parameters.UserGuideURL <> "" Then
            OpnAdrs(g_Parameters.UserGuideURL)
        End If
    End Sub

    ''' <summary>
    ''' This clears the read-only flag so the INI file can be written later. Setting Normal also
    ''' removes any other attributes the file had.
    ''' </summary>
    Sub ChangeAtt(ByVal filePath As String)
        If (System.IO.File.GetAttributes(filePath) And IO.FileAttributes.ReadOnly) <> 0 Then
            System.IO.File.SetAttributes(filePath, IO.FileAttributes.Normal)
        End If
    End Sub

End Class
