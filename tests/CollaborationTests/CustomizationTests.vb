Imports System.IO
Imports System.Reflection
Imports System.Reflection.Emit
Imports System.Windows.Forms
Imports CysaNex.CollaborationProperties

''' <summary>
''' The customization program (001): each job as a person starts it from frmMain, its dialog filled
''' and saved through the forms' own handlers, the save read back through 001's ParametersINI and
''' clsParameters; then the rules those jobs rest on.
''' </summary>
Public Class CustomizationTests

    ''' <summary>
    ''' Reads the INI afresh into 001's globals (settings and decrypted button table), which
    ''' otherwise carry over from the test before.
    ''' </summary>
    Private Shared Sub Reread()
        g_IniFileName = "" : g_Max_Btn_Indx = 7 : g_Parameters = New clsParameters
        ReadData() : DeCryptButtons()
    End Sub

    ''' <summary>
    ''' Starts the main window on a fresh copy of the shipped data.
    ''' </summary>
    Private Shared Function OpenMain() As frmMain
        NewDataFolder()
        Reread()
        Dim objMain As New frmMain
        objMain.Show()
        Return objMain
    End Function

    ''' <summary>
    ''' Runs objDo (a press that opens a modal dialog): objFill fills each dialog and presses its OK
    ''' (a dialog still open afterwards is closed); message boxes get enmAnswer. Returns what was shown.
    ''' </summary>
    Private Shared Function Press(ByVal objDo As Action, ByVal objFill As Action(Of Form), Optional ByVal enmAnswer As DialogResult = DialogResult.OK) As List(Of String)
        Using objAnswerer As New FormAnswerer(Sub(objForm)
                                                  If objForm.GetType.DeclaringType Is GetType(MessageBox) Then
                                                      objForm.DialogResult = enmAnswer
                                                  Else
                                                      Try
                                                          objFill(objForm)
                                                      Finally
                                                          If objForm.Visible Then objForm.Close()
                                                      End Try
                                                  End If
                                              End Sub)
            objDo()
            Return objAnswerer.Shown
        End Using
    End Function

    ''' <summary>
    ''' A job: starts the program, presses the main window's button strButton, lets objFill fill
    ''' and OK the dialogs, then re-reads the saved INI. Returns what was shown.
    ''' </summary>
    Private Shared Function Job(ByVal strButton As String, ByVal objFill As Action(Of Form)) As List(Of String)
        Using objMain As frmMain = OpenMain()
            Job = Press(AddressOf CType(objMain.Controls.Find(strButton, True)(0), Button).PerformClick, objFill)
        End Using
        Reread()
    End Function

    ''' <summary>
    ''' A tick in a grid's check box as Mono's mouse click gives it: the cell goes into edit mode,
    ''' its box toggles, and the edit is committed.
    ''' </summary>
    Private Shared Sub Tick(ByVal objGrid As DataGridView, ByVal intRow As Integer, ByVal intCol As Integer)
        Dim objCell As DataGridViewCell = objGrid.Rows(intRow).Cells(intCol)
        objGrid.CurrentCell = objCell
        objGrid.BeginEdit(False)
        CType(objCell, IDataGridViewEditingCell).EditingCellFormattedValue = Not CBool(objCell.EditedFormattedValue)
        CType(objCell, IDataGridViewEditingCell).EditingCellValueChanged = True
        objGrid.EndEdit()
    End Sub

    Private Shared Function Row(ByVal intBtn As Integer, ParamArray intFields() As Integer) As String()
        Return intFields.Select(Function(i) CBButtonArray(i, intBtn)).ToArray
    End Function

    ''' <summary>
    ''' The shipped data is the maker's edition: the ribbon, logo and miscellaneous groups and
    ''' Global Settings show beside the buttons, and the version line carries the add-in's version.
    ''' </summary>
    <Fact>
    Public Sub MainWindowShowsLicenseeItsGroupsVersionAndOneButtonPerConfiguredButton()
        Using objMain As frmMain = OpenMain()
            Assert.Equal("RENRAVEL Technologies, Inc.", objMain.lblCSP.Text)
            Assert.Equal({True, True, True, True}, {objMain.grpCmdBr.Visible, objMain.grpLogo.Visible, objMain.grpMsclns.Visible, objMain.btnGlblStngs.Visible})
            Assert.Matches("I1\.1en-US\.A\d+(\.\d+)*\.API$", objMain.lblVrsn.Text)
            Assert.Equal({True, True, True, True, True, True, False, False}, Enumerable.Range(0, 8).Select(Function(i) objMain.grpBtns.Controls("cmdBtn" & i).Visible))
        End Using
    End Sub

    <Fact>
    Public Sub TextButtonSavesTheSelectedTextAsHyperlinkWithItsUrl()
        Job("cmdBtn0", Sub(objForm)
                           With CType(objForm, frmCstmzBtns)
                               .txtTHTxt0.Text = "Call Example now" : .txtTHTxt0.Select(5, 7)
                               .chkTHAdUrl0.Checked = True : .txtTHURL0.Text = "https://example.com/call"
                               .cmdOK.PerformClick()
                           End With
                       End Sub)
        Assert.Equal({"Call", "1", "https://example.com/call", "Example", "now", "0"}, Row(0, 2, 3, 4, 5, 6, 13))
    End Sub

    ''' <summary>
    ''' The captions of two buttons (editable, as the shipped buttons' row 21 allows) and a line
    ''' typed here show in the add-in's ribbon and mail.
    ''' </summary>
    <Fact>
    Public Sub TheAddinShowsTheCaptionsAndTheLineSavedHere()
        Dim colEnabled As New List(Of Boolean)
        Using objMain As frmMain = OpenMain()
            For intBtn As Integer = 0 To 1
                Dim strCptn As String = {"Bridge", "Meet"}(intBtn)
                Press(AddressOf CType(objMain.Controls.Find("cmdBtn" & intBtn, True)(0), Button).PerformClick,
                      Sub(objForm)
                          With CType(objForm, frmCstmzBtns)
                              colEnabled.Add(.txtCptn.Enabled)
                              .txtCptn.Text = strCptn
                              If strCptn = "Bridge" Then .txtTHTxt0.Text = "Call the bridge now"
                              .cmdOK.PerformClick()
                          End With
                      End Sub)
            Next
        End Using
        Assert.Equal({True, True}, colEnabled)
        Dim strSaved As String = g_IniFileName
        Using objSession As New AddinSession(blnWord:=False, objBeforeLoad:=Sub(strData) File.Copy(strSaved, Path.Combine(strData, "JCSOAdIn.ini"), True))
            Dim colIds As String() = {"EmlHmGrp1Btn0Std", "EmlHmGrp1Btn1Std"}
            Dim colBtns = objSession.Ribbon("Microsoft.Outlook.Mail.Compose").Descendants.Where(Function(x) colIds.Contains(CStr(x.Attribute("id"))))
            Assert.Equal({"Bridge", "Meet"}, colBtns.Select(Function(x) CStr(x.Attribute("label")).Trim))
            Dim objMail As Object = objSession.NewItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
            objSession.Click("Microsoft.Outlook.Mail.Compose", "EmlHmGrp1Btn0Std")
            Assert.Contains("Call the bridge now", CStr(objMail.HTMLBody))
        End Using
    End Sub

    <Fact>
    Public Sub ScheduleButtonSavesItsTextWithoutBlanksBeforeLineBreaksAndItsLocation()
        Job("cmdBtn1", Sub(objForm)
                           With CType(objForm, frmCstmzBtns)
                               .txtSchdlTxt.Text = "Call at #StartTime#  " & vbCrLf & "Bridge" : .txtLctn.Text = "Room 1"
                               .cmdOK.PerformClick()
                           End With
                       End Sub)
        Assert.Equal({"Call at #StartTime##NewLine#Bridge", "Room 1", "1"}, Row(1, 2, 19, 13))
    End Sub

    ''' <summary>
    ''' Advanced... and the web-conference form's OK and Cancel lie inside their forms, where the
    ''' mouse reaches them.
    ''' </summary>
    <Fact>
    Public Sub WebDialogsButtonSavesItsAdvancedSettingsAndParticipantCode()
        Dim colInside As New List(Of Boolean)
        Job("cmdBtn2", Sub(objForm)
                           If TypeOf objForm Is frmCstmzWD Then
                               With CType(objForm, frmCstmzWD)
                                   colInside.Add(.cmdOK.Bottom <= .ClientSize.Height AndAlso .cmdCncl.Right <= .ClientSize.Width)
                                   .txtBrndNm.Text = "Brand" : .txtSrvcPrvdr.Text = "SP1" : .txtHstNm.Text = "http://conf.example"
                                   .cmdOK.PerformClick()
                               End With
                           Else
                               With CType(objForm, frmCstmzBtns)
                                   colInside.Add(.cmdAdvncd.Right <= .ClientSize.Width)
                                   .cmdAdvncd.PerformClick()
                                   .txtPrtcpntCd.Text = "24680" : .cmdOK.PerformClick()
                               End With
                           End If
                       End Sub)
        Assert.Equal({True, True}, colInside)
        Assert.Equal({"Brand", "SP1", "http://conf.example"}, {g_Parameters.BrndNm, g_Parameters.SrvcPrvdr, g_Parameters.HstNm})
        Assert.Equal({"24680", "2"}, Row(2, 18, 13))
    End Sub

    <Fact>
    Public Sub CspDefinedButtonSavesItsButtonId()
        Job("cmdBtn3", Sub(objForm)
                           CType(objForm, frmCstmzBtns).txtCspBtnID.Text = "CSP9"
                           CType(objForm, frmCstmzBtns).cmdOK.PerformClick()
                       End Sub)
        Assert.Equal({"CSP9", "3"}, Row(3, 22, 13))
    End Sub

    <Fact>
    Public Sub SetupButtonSavesTheSharedSetupTexts()
        Job("cmdBtn4", Sub(objForm)
                           With CType(objForm, frmCstmzBtns)
                               .txtFrmTtl.Text = "My setup" : .txtCSPPrmtrLbl2.Text = "Room:" : .txtLst0.Text = "US 1" & vbCrLf & "UK 2"
                               .txtCSPPrmtrLbl0.Text = ""
                               .cmdOK.PerformClick()
                           End With
                       End Sub)
        Assert.Equal({"My setup", "Room:", "", "US 1#NewLine#UK 2", "4"}, {g_Parameters.CSPStUpFrmTtl, g_Parameters.CSPPRMTRLBL2, g_Parameters.CSPPRMTRLBL0, g_Parameters.CSPLST0, CBButtonArray(13, 4)})
    End Sub

    <Fact>
    Public Sub ProfileButtonSavesItsGroupsAsBitMask()
        Job("cmdBtn5", Sub(objForm)
                           With CType(objForm, frmCstmzBtns)
                               .chkGrp1.Checked = False : .chkGrp2.Checked = True : .chkGrp3.Checked = True
                               .txtTltp.Text = "Pick a profile" : .cmdOK.PerformClick()
                           End With
                       End Sub)
        Assert.Equal({"6", "Pick a profile", "5"}, Row(5, 12, 1, 13))
    End Sub

    <Fact>
    Public Sub EmptyCaptionOfAShownButtonShowsMessage6009AndSavesNothing()
        Dim colShown As List(Of String) = Job("cmdBtn0", Sub(objForm)
                                                             CType(objForm, frmCstmzBtns).txtCptn.Text = ""
                                                             CType(objForm, frmCstmzBtns).cmdOK.PerformClick()
                                                         End Sub)
        Assert.Contains(colShown, Function(s) s.EndsWith("Message ID 6009 Caption is a required field"))
        Assert.Equal(File.ReadAllText(Path.Combine(RepoRoot, "002_CysaNexCollaborationAddin", "Collaboration Addin", "JCSOAdIn.ini")), File.ReadAllText(g_IniFileName))
    End Sub

    ''' <summary>
    ''' The group grid: stored groups show ticked (Mono's check box draws a tick for True or
    ''' CheckState.Checked only); Email Home gains group 3 and Appointment Custom group 1, and in
    ''' the exclusive Calendar pair (rows 8/9) unticking "Open Appointment" for group 2 ticks "Open
    ''' Email" for it.
    ''' </summary>
    <Fact>
    Public Sub RibbonSettingsSaveCaptionLabelsAndTheGroupGrid()
        Dim objStored As Object = Nothing
        Job("cmdCB", Sub(objForm)
                         With CType(objForm, frmCstmzCB)
                             objStored = .grdGroupLocations.Rows(0).Cells(1).Value
                             .optnBtns(1).Checked = True : .txtCntrlBtnCptn.Text = "Meetings" : .txtGrp3Lbl.Text = ""
                             Tick(.grdGroupLocations, 0, 3)
                             Tick(.grdGroupLocations, 3, 1)
                             Tick(.grdGroupLocations, 9, 2)
                             ON_grdGroupLocations_CellContentClick(9, 2)
                             .cmdOK.PerformClick()
                         End With
                     End Sub)
        Assert.Contains(objStored, {CObj(True), CObj(CheckState.Checked)})
        Assert.Equal({"1", "Meetings", "Collaboration"}, {g_Parameters.CntrlBtn, g_Parameters.CntrlBtnCptn, g_Parameters.Group3Label})
        Assert.Equal({"5", "1", "2", "2"}, {g_Parameters.EmailHome, g_Parameters.AppointmentCustom, g_Parameters.CalendarHome, g_Parameters.CalendarOpenEmail})
    End Sub

    <Fact>
    Public Sub RibbonSettingsLeftWithEscapeSaveNothing()
        Job("cmdCB", Sub(objForm)
                         CType(objForm, frmCstmzCB).txtCntrlBtnCptn.Text = "Meetings"
                         objForm.CancelButton.PerformClick()
                     End Sub)
        Assert.NotEqual("Meetings", g_Parameters.CntrlBtnCptn)
    End Sub

    <Fact>
    Public Sub LogoRefusesAMissingFileThenSavesTheLicensedLogoWithItsCrc()
        Dim colShown As List(Of String) = Job("cmdChngLogo", Sub(objForm)
                                                                 With CType(objForm, frmCstmzLogo)
                                                                     .txtLogoFlNm.Text = "Missing.jpg" : .cmdOK.PerformClick()
                                                                     .txtLogoFlNm.Text = "CSPLogo.jpg" : .txtLogoTxt.Text = "Our logo" : .cmdOK.PerformClick()
                                                                 End With
                                                             End Sub)
        Assert.Contains(colShown, Function(s) s.Contains("Message ID 6001"))
        Assert.Equal({"CSPLogo.jpg", "Our logo", "87D32798"}, {g_Parameters.Logo, g_Parameters.AltLogoTxt, g_Parameters.LogoCRC})
    End Sub

    <Fact>
    Public Sub MiscellaneousSavesSeparatorAndOptionsCaption()
        Job("Command2", Sub(objForm)
                            With CType(objForm, frmCstmzST)
                                .txtSprtrTxt.Text = "Details" : .txtOptnCptn.Text = "Meetings" : .cmdOK.PerformClick()
                            End With
                        End Sub)
        Assert.Equal({"Details", "Meetings", "0"}, {g_Parameters.SeparatorTxt, g_Parameters.OptnCptn, g_Parameters.Lngge})
    End Sub

    <Fact>
    Public Sub GlobalButtonSettingsSaveAccessProfileChoiceAndInsertPlace()
        Job("btnGlblStngs", Sub(objForm)
                                With CType(objForm, frmCstmzGlblBtnVlus)
                                    .chkEdtAcs.Checked = False : .radUserChoice.Checked = True : .chkShowProfileButton.Checked = True
                                    .txtOptnLbl.Text = "" : .rdoInsrtAbvSgntr.Checked = True : .cmdOK.PerformClick()
                                End With
                            End Sub)
        Assert.Equal({"0", "2", "1", "1", "Show Profile DropDown", "_MailAutoSig"},
                     {g_Parameters.EditAccess, g_Parameters.PrflBtnRadio, g_Parameters.ShwPrflBtn, g_Parameters.ShwPrflOptnChkBx, g_Parameters.PrflOptnChkBxLbl, g_Parameters.Insert})
    End Sub

    ''' <summary>
    ''' Done ends the whole program (End), so it is pressed in a child process: a launcher exe
    ''' written beside the test's data runs PressDone, which prints "shown" once the main window is
    ''' up and exits with 3 if Done returns.
    ''' </summary>
    <Fact>
    Public Sub DoneEndsTheProgram()
        Dim strDir As String = Path.GetDirectoryName(NewDataFolder())
        Dim objAsm As AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("DoneLauncher"), AssemblyBuilderAccess.Save, strDir)
        Dim objType As TypeBuilder = objAsm.DefineDynamicModule("DoneLauncher", "DoneLauncher.exe").DefineType("Launcher")
        Dim objMain As MethodBuilder = objType.DefineMethod("Main", MethodAttributes.Public Or MethodAttributes.Static)
        objMain.GetILGenerator.Emit(OpCodes.Call, GetType(CustomizationTests).GetMethod("PressDone"))
        objMain.GetILGenerator.Emit(OpCodes.Ret)
        objType.CreateType()
        objAsm.SetEntryPoint(objMain)
        objAsm.Save("DoneLauncher.exe")
        Dim objStart As New ProcessStartInfo("mono", """" & Path.Combine(strDir, "DoneLauncher.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        objStart.EnvironmentVariables("MONO_PATH") = Path.GetDirectoryName(GetType(CustomizationTests).Assembly.Location)
        Using objProc As Process = Process.Start(objStart)
            If Not objProc.WaitForExit(60000) Then objProc.Kill()
            Assert.Equal("shown", objProc.StandardOutput.ReadToEnd.Trim)
            Assert.Equal(0, objProc.ExitCode)
        End Using
    End Sub

    ''' <summary>
    ''' Customization Guide hands the settings' guide address on; Mono's shell takes no address,
    ''' so it goes to the desktop's opener (here a script first on the PATH that writes down its
    ''' argument), and the program stays open.
    ''' </summary>
    <Fact>
    Public Sub CustomizationGuideHandsItsAddressToTheDesktopsOpener()
        Dim strBin As String = Path.Combine(Path.GetTempPath(), "opener-" & Guid.NewGuid.ToString("N"))
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        Directory.CreateDirectory(strBin)
        File.WriteAllText(Path.Combine(strBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Path.Combine(strBin, "address") & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(strBin, "xdg-open") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", strBin & ":" & strPath)
        Try
            Using objMain As frmMain = OpenMain()
                objMain.Button1.PerformClick()
                Dim dteEnd As Date = Now.AddSeconds(20)
                Do Until File.Exists(Path.Combine(strBin, "address")) OrElse Now > dteEnd
                    Threading.Thread.Sleep(100)
                Loop
                Assert.Equal("https://www.example.com/guide", File.ReadAllText(Path.Combine(strBin, "address")).Trim)
                Assert.True(objMain.Visible)
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", strPath)
        End Try
    End Sub

    Public Shared Sub PressDone()
        Dim objMain As New frmMain
        objMain.Show()
        Console.WriteLine("shown")
        objMain.cmdDone.PerformClick()
        Environment.Exit(3)
    End Sub

    ''' <summary>
    ''' Switching a button to a type shows that type's frames (on_rdo_CheckedChanged) and saves
    ''' its type code (ToBtnArray).
    ''' </summary>
    <Theory>
    <InlineData(5, "rdoTextHyperlink", "grpTextHyperlink1", "0")>
    <InlineData(5, "rdoSchedule", "frmSchdlTxt", "1")>
    <InlineData(5, "rdoWebDialogs", "grpTextHyperlink1 frmWD", "2")>
    <InlineData(5, "rdoCSPDefined", "frmCspBtnID", "3")>
    <InlineData(5, "rdoSetup", "grpWlcmStUp", "4")>
    <InlineData(3, "rdoProfile", "", "5")>
    Public Sub TypeChoiceShowsItsFramesAndSavesItsCode(ByVal intBtn As Integer, ByVal strRadio As String, ByVal strFrames As String, ByVal strCode As String)
        Dim strShown As String = Nothing
        Dim blnTyp As Boolean
        Job("cmdBtn" & intBtn, Sub(objForm)
                                   blnTyp = objForm.Controls.Find("frmTyp", True)(0).Visible
                                   CType(objForm.Controls.Find(strRadio, True)(0), RadioButton).Checked = True
                                   strShown = String.Join(" ", {"grpTextHyperlink1", "frmSchdlTxt", "frmWD", "frmCspBtnID", "grpWlcmStUp"}.Where(Function(n) objForm.Controls.Find(n, True)(0).Visible))
                                   CType(objForm, frmCstmzBtns).cmdOK.PerformClick()
                               End Sub)
        Assert.True(blnTyp)
        Assert.Equal(strFrames, strShown)
        Assert.Equal(strCode, CBButtonArray(13, intBtn))
    End Sub

    ''' <summary>
    ''' ValidateData on the logo form: a changed licensed logo asks (6003) and only OK lets it
    ''' pass; a missing alternate logo (6005) and a changed or missing RENRAVEL logo (6008, 6007)
    ''' refuse.
    ''' </summary>
    <Theory>
    <InlineData("CSPLogo.jpg", "", "", DialogResult.OK, "6003", True)>
    <InlineData("CSPLogo.jpg", "", "", DialogResult.Cancel, "6003", False)>
    <InlineData("", "", "Nope.jpg", DialogResult.OK, "6005", False)>
    <InlineData("RENRAVELLogo.jpg", "", "", DialogResult.OK, "6008", False)>
    <InlineData("", "RENRAVELLogo.jpg", "", DialogResult.OK, "6007", False)>
    Public Sub ValidateDataChecksTheLogoFiles(ByVal strChanged As String, ByVal strDeleted As String, ByVal strAltLogo As String, ByVal enmAnswer As DialogResult, ByVal strMsg As String, ByVal blnValid As Boolean)
        Dim strData As String = NewDataFolder()
        Reread()
        If strChanged <> "" Then File.AppendAllText(Path.Combine(strData, strChanged), "x")
        If strDeleted <> "" Then File.Delete(Path.Combine(strData, strDeleted))
        ofrmCstmzLogo = New frmCstmzLogo
        ofrmCstmzLogo.txtLogoFlNm.Text = "CSPLogo.jpg"
        ofrmCstmzLogo.chkUseLogoFl.Checked = strAltLogo <> ""
        ofrmCstmzLogo.txtDsplyLogoFlNm.Text = strAltLogo
        Dim blnResult As Boolean
        Dim colShown As List(Of String) = Press(Sub() blnResult = ValidateData("frmCstmzLogo"), Nothing, enmAnswer)
        Assert.Contains(colShown, Function(s) s.Contains("Message ID " & strMsg))
        Assert.Equal(blnValid, blnResult)
    End Sub

    <Theory>
    <InlineData("frmCstmzCB", "", True, "Message ID 6009 Command Bar Style Caption is a required field")>
    <InlineData("frmCstmzCB", "", False, "")>
    <InlineData("frmCstmzLogo", " ", False, "Message ID 6009 Licensed Logo File Name is a required field")>
    <InlineData("frmCstmzLogo", "CSPLogo.jpg", True, "Message ID 6009 Alternate Logo File Name is a required field")>
    Public Sub CheckRequiredFieldsNamesTheEmptyRequiredField(ByVal strForm As String, ByVal strText As String, ByVal blnOption As Boolean, ByVal strExpected As String)
        ofrmCstmzCB = New frmCstmzCB : ofrmCstmzLogo = New frmCstmzLogo
        ofrmCstmzCB.optnBtns(CShort(If(blnOption, 1, 0))).Checked = True
        ofrmCstmzCB.txtCntrlBtnCptn.Text = strText
        ofrmCstmzLogo.chkUseLogoFl.Checked = blnOption
        ofrmCstmzLogo.txtLogoFlNm.Text = strText
        Dim strMsg As String = Nothing
        Assert.Equal(strExpected = "", CheckRequiredFields(strForm, strMsg))
        Assert.Equal(strExpected, strMsg)
    End Sub

    ''' <summary>
    ''' A button's caption is required for groups 1 and 2 only; a participant code must be a number.
    ''' </summary>
    <Theory>
    <InlineData(False, "", "")>
    <InlineData(True, "", "Message ID 6009 Caption is a required field")>
    <InlineData(False, "12a", "Message ID 6010 The Participant Code must be numeric.")>
    Public Sub CheckRequiredBtnFieldsWantsCaptionForGroups1And2AndANumericCode(ByVal blnGrp1 As Boolean, ByVal strCode As String, ByVal strExpected As String)
        ofrmCstmzBtns = New frmCstmzBtns
        ofrmCstmzBtns.chkGrp3.Checked = True : ofrmCstmzBtns.chkGrp1.Checked = blnGrp1
        ofrmCstmzBtns.txtCptn.Text = "" : ofrmCstmzBtns.txtPrtcpntCd.Text = strCode
        Dim strMsg As String = Nothing
        Assert.Equal(strExpected = "", CheckRequiredBtnFields(strMsg))
        Assert.Equal(strExpected, strMsg)
    End Sub

    ''' <summary>
    ''' The grid shows each tab's stored group bits (GetGridValues); a Home row clears and greys
    ''' the Open rows under it for the groups it lacks and frees them again (EnableTabRows).
    ''' </summary>
    <Fact>
    Public Sub GroupGridShowsStoredBitsAndHomeRowsSwitchTheirOpenRows()
        NewDataFolder()
        Reread()
        g_Parameters.UpdateParameter("InboxHome", "6") : g_Parameters.UpdateParameter("InboxOpenEmail", "5")
        ofrmCstmzCB = New frmCstmzCB
        onCBForm_Load(ofrmCstmzCB)
        Dim objRows As DataGridViewRowCollection = ofrmCstmzCB.grdGroupLocations.Rows
        Dim Cells As Func(Of Integer, String) = Function(r) String.Concat({1, 2, 3}.Select(Function(c) CInt(objRows(r).Cells(c).Value)))
        Assert.Equal({"011", "001", "010"}, {Cells(4), Cells(5), Cells(6)})
        Assert.True(objRows(6).Cells(1).ReadOnly)
        objRows(4).Cells(1).Value = "1"
        ON_grdGroupLocations_CellContentClick(4, 1)
        Assert.False(objRows(6).Cells(1).ReadOnly)
    End Sub

    ''' <summary>
    ''' ToArray turns the profile-button choice into its three stored flags.
    ''' </summary>
    <Theory>
    <InlineData("radStandard", True, "0", "0", "0")>
    <InlineData("radProfile", False, "1", "1", "0")>
    <InlineData("radUserChoice", False, "2", "0", "1")>
    Public Sub ToArraySavesTheProfileButtonChoice(ByVal strRadio As String, ByVal blnShow As Boolean, ByVal strRadioVlu As String, ByVal strShwBtn As String, ByVal strShwChkBx As String)
        NewDataFolder()
        Reread()
        ofrmCstmzGlblBtnVlus = New frmCstmzGlblBtnVlus
        CType(ofrmCstmzGlblBtnVlus.Controls.Find(strRadio, True)(0), RadioButton).Checked = True
        ofrmCstmzGlblBtnVlus.chkShowProfileButton.Checked = blnShow
        ToArray("frmCstmzGlblBtnVlus")
        Assert.Equal({strRadioVlu, strShwBtn, strShwChkBx}, {g_Parameters.PrflBtnRadio, g_Parameters.ShwPrflBtn, g_Parameters.ShwPrflOptnChkBx})
    End Sub

End Class
