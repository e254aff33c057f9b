Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports CysaNex.CollaborationAddin

''' <summary>
''' Profiles, setup forms, explorer buttons, the backstage and the Options page of the add-in (002)
''' under the stand-in Outlook, each job as a person does it; then the rules these rest on.
''' </summary>
Public Class ProfileTests

    ''' <summary>
    ''' Ribbon IDs given as the first argument of objSession.Click, naming whether the button sits
    ''' on the mail compose ribbon or on the explorer ribbon.
    ''' </summary>
    Private Const MAIL As String = "Microsoft.Outlook.Mail.Compose"
    Private Const EXPLORER As String = "Microsoft.Outlook.Explorer"

    ''' <summary>
    ''' A parameter as saved in the INI.
    ''' </summary>
    Private Shared Function Saved(ByVal strKey As String) As String
        ' A new clsParameters read from the INI, so the result shows what was written to disk
        ' rather than what the running add-in holds in g_Parameters.
        Dim objPrmtrs As New clsParameters
        objPrmtrs.Read()
        Return objPrmtrs.GetStringParameterByKey(strKey)
    End Function

    ''' <summary>
    ''' Before the load: a second language (a copy of the English texts).
    ''' </summary>
    Private Shared Sub AddLanguage(ByVal strData As String)
        ' The German file is a copy of the English one, so "Deutsch de-DE" appears in the language
        ' list with the same texts. File.Copy throws if the target already exists, so this runs
        ' once per fresh data folder, before the load.
        File.Copy(Path.Combine(strData, "Documents", "English en-US PluginStrings.xml"), Path.Combine(strData, "Documents", "Deutsch de-DE PluginStrings.xml"))
    End Sub

    Private Shared Sub Press(ByVal objForm As Form, ByVal strName As String)
        ' The search includes nested containers and takes the first control with that name. A
        ' missing name throws on the (0) index, and a control that is not a Button fails the cast.
        CType(objForm.Controls.Find(strName, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Fills the setup form's fields (name, value pairs), takes the recipients through "To ->" and
    ''' presses OK; with no values it presses Cancel.
    ''' </summary>
    Private Shared Sub Fill(ByVal objForm As Form, ParamArray arrVals() As String)
        ' Arguments are read in pairs, name then value: ("OLUserName", "Alice", "CSPPRMTR0",
        ' "555") sets two fields at i = 0 and i = 2. An odd count throws on arrVals(i + 1).
        For i As Integer = 0 To arrVals.Length - 1 Step 2
            objForm.Controls.Find(arrVals(i), True)(0).Text = arrVals(i + 1)
        Next
        ' The recipients go through btnToList before OK. The saved profile is expected to hold the
        ' addresses in the form that step leaves them.
        If arrVals.Length > 0 Then Press(objForm, "btnToList")
        ' Fill(objForm) with no pairs skips both the fields and btnToList and cancels the form.
        Press(objForm, If(arrVals.Length > 0, "btnOK", "btnCncl"))
    End Sub

    ''' <summary>
    ''' Runs objDo and tells whether it started the customization program (001) from the add-in's
    ''' folder; ends what it started.
    ''' </summary>
    Private Shared Function Starts001(ByVal objDo As Action) As Boolean
        ' Copies that were already running before objDo are left out, so they are neither counted
        ' nor killed.
        Dim colBefore As List(Of Integer) = Running001()
        objDo()
        Dim colNew As New List(Of Integer)
        ' Polls up to 50 times, 100 ms apart, which is about five seconds, and stops at the first
        ' new process.
        For i As Integer = 1 To 50
            colNew = Running001().Except(colBefore).ToList
            If colNew.Count > 0 Then Exit For
            Thread.Sleep(100)
        Next
        ' Only processes that appeared after objDo are killed; the result is True if at least one
        ' appeared.
        colNew.ForEach(Sub(intId) Process.GetProcessById(intId).Kill())
        Return colNew.Count > 0
    End Function

    Private Shared Function Running001() As List(Of Integer)
        ' Each process's command line is read from the Linux /proc file system and matched against
        ' the program's full path under RepoRoot. A process that has exited or cannot be read
        ' throws and is treated as not matching.
        Return Process.GetProcesses.Select(Function(p) p.Id).Where(Function(intId)
                                                                      Try
                                                                          Return File.ReadAllText("/proc/" & intId & "/cmdline").Contains(Path.Combine(RepoRoot, "bin", "RENRAVELCollab2010Page.exe"))
                                                                      Catch ex As Exception
                                                                          Return False
                                                                      End Try
                                                                  End Function).ToList
    End Function

    Private Shared Function Names(ByVal objItem As Outlook.MailItem) As String()
        ' Display names of the item's recipients, in the item's order.
        Return objItem.Recipients.Cast(Of Outlook.Recipient).Select(Function(r) r.Name).ToArray
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub SetupButtonSavesTheProfileAndRanOnceOnOkOnly(ByVal blnOK As Boolean)
        ' With OK, the profile is stored and RanOnce becomes "1". With Cancel, Profiles.xml must
        ' stay byte for byte as it was and RanOnce stays "0".
        Using objSession As New AddinSession(objBeforeLoad:=Prm("ShwPrflBtn", "0"))
            Dim strFile As String = Path.Combine(objSession.DataFolder, "Profiles.xml")
            ' The whole file is captured before the click so the Cancel case can compare it
            ' exactly.
            Dim strBefore As String = File.ReadAllText(strFile)
            objSession.Answer = Sub(objForm)
                                    ' Only the setup form is filled; any other form gets its
                                    ' default answer.
                                    If objForm.Name <> "frmStUp" Then AddinSession.PressDefault(objForm) : Return
                                    If blnOK Then Fill(objForm, "OLUserName", "Alice", "CSPPRMTR0", "555", "RecipientList", "bob@example.com; Carol <carol@example.com>") Else Fill(objForm)
                                End Sub
            objSession.Click(EXPLORER, "InbxEmlHmGrp1Btn4Std")
            Assert.Contains(objSession.Forms.Shown, Function(s) s.StartsWith("frmStUp"))
            Dim objSaved As clsProfile = New clsProfileCollection().getProfileByName("Alice")
            If blnOK Then
                Assert.Equal({"555", "bob@example.com; carol@example.com"}, {objSaved.CSPPRMTR0, objSaved.RecipientList})
            Else
                Assert.Equal(strBefore, File.ReadAllText(strFile))
            End If
            Assert.Equal(If(blnOK, "1", "0"), Saved("RanOnce"))
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartWithRanOnce0AndRnStUp1OpensTheSetupForm()
        ' With RanOnce still "0" and RnStUp "1", the setup form opens during the load itself, with
        ' no click.
        Using objSession As New AddinSession(objBeforeLoad:=Prm("RnStUp", "1"))
            Assert.Contains(objSession.Forms.Shown, Function(s) s.StartsWith("frmStUp"))
            ' The default answer closes it: the setup stays due.
            Assert.True(g_InitShowSetup)
            Assert.Equal("0", Saved("RanOnce"))
        End Using
    End Sub

    <Fact>
    Public Sub AdminFormEditsProfilesAndKeepsNewAndRemoveForRegisteredCopies()
        ' Both flags start True, so the assertion below also fails if the admin form never appears
        ' and the handler never runs.
        Dim blnNew As Boolean = True, blnRemove As Boolean = True
        ' The two profiles are written before the add-in loads, so the setup button sees existing
        ' profiles.
        Using objSession As New AddinSession(objBeforeLoad:=Sub(strData)
                                                                GetIniFilePath()
                                                                Dim colPrfls As New clsProfileCollection
                                                                colPrfls.addProfile(New clsProfile With {.ProfilePrmtrName = "Alpha", .CSPPRMTR0 = "111"})
                                                                colPrfls.addProfile(New clsProfile With {.ProfilePrmtrName = "Beta", .CSPPRMTR0 = "333"})
                                                            End Sub)
            objSession.Answer = Sub(objForm)
                                    Select Case objForm.Name
                                        Case "frmStUp"
                                            Fill(objForm, "OLUserName", "Sales", "CSPPRMTR0", "222")
                                        Case "frmAdminSetup"
                                            Dim lst As ListBox = CType(objForm.Controls.Find("lstAdminList", True)(0), ListBox)
                                            blnNew = objForm.Controls.Find("btnNew", True)(0).Enabled
                                            blnRemove = objForm.Controls.Find("btnRemove", True)(0).Enabled
                                            ' Edit opens frmStUp from inside this handler. There
                                            ' Alpha is renamed to Sales with code 222, so the
                                            ' saved list ends up holding two names, not three.
                                            lst.SelectedItem = "Alpha" : Press(objForm, "btnEdit")
                                            Press(objForm, "btnDone")
                                        Case Else
                                            AddinSession.PressDefault(objForm)
                                    End Select
                                End Sub
            objSession.Click(EXPLORER, "InbxEmlHmGrp1Btn4Std")
            ' Unregistered after the trial: adding and removing profiles stay off.
            Assert.False(blnNew Or blnRemove)
            Dim colSaved As New clsProfileCollection
            ' Sorted here so the check does not depend on the order the collection returns.
            Assert.Equal({"Beta", "Sales"}, colSaved.getProfileNameList.Cast(Of String).OrderBy(Function(n) n))
            Assert.Equal("222", colSaved.getProfileByName("Sales").CSPPRMTR0)
        End Using
    End Sub

    <Fact>
    Public Sub ProfileDropDownSwitchesTheValuesAndRecipientsOfTheNextClick()
        Using objSession As New AddinSession(blnWord:=False, objBeforeLoad:=Sub(strData)
                                                                                GetIniFilePath()
                                                                                Dim colPrfls As New clsProfileCollection
                                                                                colPrfls.addProfile(New clsProfile With {.ProfilePrmtrName = "Alpha", .CSPPRMTR0 = "111", .RecipientList = "a@example.com"})
                                                                                colPrfls.addProfile(New clsProfile With {.ProfilePrmtrName = "Beta", .CSPPRMTR0 = "222", .RecipientList = "b@example.com; c@example.com"})
                                                                            End Sub)
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            ' The first click uses Alpha, so Alpha's code 111 and its single recipient are
            ' written.
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            Assert.Contains("participant code 111", objMail.HTMLBody)
            Assert.Equal({"a@example.com"}, Names(objMail))
            ' Picks entry 1 of the profile drop-down, which is Beta.
            objSession.Click(MAIL, "EmlHmGrp1Btn5Std", "EmjJyRjw3Tys8FmaOce7", 1)
            ' A ribbon control built with the drop-down's Id and Tag, so its callbacks can be
            ' queried directly. The expected answers are 2 items, "Beta" at index 1, and 1
            ' selected.
            Dim objCtl As New Microsoft.Office.Core.IRibbonControl With {.Id = "EmlHmGrp1Btn5Std", .Tag = "5"}
            Assert.Equal({"2", "Beta", "1"}, {CStr(objSession.Cnct.GetItemCount(objCtl)), objSession.Cnct.GetItemLabel(objCtl, 1), CStr(objSession.Cnct.GetSelectedItemIndex(objCtl))})
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            Assert.Contains("participant code 222", objMail.HTMLBody)
            Assert.Equal({"b@example.com", "c@example.com"}, Names(objMail))
        End Using
    End Sub

    <Theory>
    <InlineData("InbxEmlHmGrp1Btn0Std", Outlook.OlItemType.olMailItem)>
    <InlineData("ClndrAptHmGrp2Btn0Std", Outlook.OlItemType.olAppointmentItem)>
    Public Sub ExplorerButtonOpensANewItemAndWritesItsLines(ByVal strButton As String, ByVal enmType As Outlook.OlItemType)
        Using objSession As New AddinSession(blnWord:=False)
            ' The button opens a new item in an inspector, and the test reads the item back
            ' through ActiveInspector.
            objSession.Click(EXPLORER, strButton)
            Dim objItem As Object = objSession.App.ActiveInspector.CurrentItem
            ' Compares two Booleans, so the appointment case checks that the item is not a
            ' MailItem.
            Assert.Equal(enmType = Outlook.OlItemType.olMailItem, TypeOf objItem Is Outlook.MailItem)
            Assert.Contains("participant code 246810", CStr(objItem.Body))
        End Using
    End Sub

    <Fact>
    Public Sub BackstageLanguageChoiceIsSavedAndConfirmed()
        Using objSession As New AddinSession(objBeforeLoad:=AddressOf AddLanguage)
            ' The index argument of the click comes from the sorted language list. It holds the
            ' German entry only because AddLanguage ran before the load.
            Dim intIndx As Integer = g_colUILanguageValues.IndexOfValue("Deutsch de-DE")
            objSession.Click(EXPLORER, "LanguageBtn", "", intIndx)
            Assert.Equal("Deutsch de-DE", Saved("UI_Text_Language"))
            ' The confirmation is found by its text among the forms that were shown.
            Assert.Contains(objSession.Forms.Shown, Function(s) s.Contains("Your language choice has been saved."))
        End Using
    End Sub

    <Fact>
    Public Sub BackstagePreferencesStartsTheCustomizationProgram()
        Using objSession As New AddinSession
            ' Starts001 kills the program it detects, so nothing outlives the test.
            Assert.True(Starts001(Sub() objSession.Click(EXPLORER, "RENRAVELCnfgrtn")))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsPageShowsVersionAndLicenseeSavesTheLanguageAndStartsPreferences()
        ' The page is put on a shown Form so its controls are created and its events fire. The
        ' Form is disposed before the session.
        Using objSession As New AddinSession(objBeforeLoad:=AddressOf AddLanguage), objForm As New Form
            ' Item(1) is the first page the add-in added, since Outlook collections count from 1.
            Dim colPages As Outlook.PropertyPages = objSession.App.RaiseOptionsPagesAdd()
            Dim objPage As ToolsOptionsPP = CType(colPages.Item(1), ToolsOptionsPP)
            objForm.Controls.Add(objPage)
            objForm.Show()
            Assert.Equal("Collaboration", objPage.Caption)
            Assert.EndsWith(g_Parameters.Version, objPage.lblVrsn.Text)
            Assert.StartsWith(g_UsrNm & " - ", objPage.lblCspNm.Text)
            ' Changing the combo's selection saves the language at once, with no OK press.
            objPage.cmbLanguage.SelectedItem = "Deutsch de-DE"
            Assert.Equal("Deutsch de-DE", Saved("UI_Text_Language"))
            Assert.True(Starts001(AddressOf objPage.cmdPrfrncs.PerformClick))
        End Using
    End Sub

    <Fact>
    Public Sub NewRecipientsAreTheProfilesEntriesNotYetOnTheItem()
        ' Empty entries are kept but trimmed: " a; ;b " gives "a", "", "b".
        Assert.Equal({"a", "", "b"}, SplitNTrimString(" a; ;b ", ";"))
        Dim objMail As Outlook.MailItem = CType(New Outlook.Application().CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem)
        ' The trailing ";" adds no empty recipient to the result.
        Assert.Equal({"a@example.com", "b@example.com"}, getNewRecipients(objMail, "a@example.com; b@example.com;"))
        objMail.Recipients.Add("A <a@example.com>")
        Assert.Equal({"b@example.com"}, getNewRecipients(objMail, "a@example.com; b@example.com"))
        ' When nothing is new, the result is Nothing rather than an empty array.
        Assert.Null(getNewRecipients(objMail, "a@example.com"))
        Assert.Null(getNewRecipients(objMail, "A@Example.com"))
    End Sub

    <Fact>
    Public Sub ProfileCollectionKeepsNamesSortedRenamesRefusesDuplicatesAndSavesEachChange()
        ' A fresh data folder and INI path are set before the collection is built; every change
        ' below is saved there.
        NewDataFolder() : GetIniFilePath()
        Dim colPrfls As New clsProfileCollection
        colPrfls.addProfile(New clsProfile With {.ProfilePrmtrName = "Zed", .CSPPRMTR0 = "1"})
        colPrfls.addProfile(New clsProfile With {.ProfilePrmtrName = "Amy"})
        Dim objPrfl As clsProfile = colPrfls.getProfileByName("Zed")
        objPrfl.ProfilePrmtrName = "Bob"
        ' The profile is found by its old name. After the rename the list stays sorted: Amy, Bob.
        colPrfls.updateProfile("Zed", objPrfl)
        Assert.Equal({"Amy", "Bob"}, colPrfls.getProfileNameList.Cast(Of String))
        ' Every dialog raised in this block is answered with Cancel. The duplicate add then
        ' returns False, and the rename onto "Amy" is refused.
        Using New FormAnswerer(Sub(objForm) objForm.DialogResult = DialogResult.Cancel)
            Assert.False(colPrfls.addProfile(New clsProfile With {.ProfilePrmtrName = "Amy"}))
            objPrfl.ProfilePrmtrName = "Amy"
            colPrfls.updateProfile("Bob", objPrfl)
        End Using
        ' Renaming onto a used name and cancelling keeps the profile as it was.
        Assert.Equal({"Amy", "Bob"}, colPrfls.getProfileNameList.Cast(Of String))
        ' The refused rename also resets the name on the profile object itself.
        Assert.Equal("Bob", objPrfl.ProfilePrmtrName)
        colPrfls.deleteProfile("Amy")
        Dim colSaved As New clsProfileCollection
        Assert.Equal({"Bob"}, colSaved.getProfileNameList.Cast(Of String))
        ' A new collection reads from disk, showing that the deletion and the renamed profile's
        ' value 1 were saved.
        Assert.Equal("1", colSaved.getProfileByIndex(0).CSPPRMTR0)
    End Sub

    <Fact>
    Public Sub LanguageMatchesTheCultureElseItsLanguagePart()
        ' The global language list is set directly. "en-US" matches exactly, and "fr-FR" has no
        ' entry with that language, so the result is "".
        g_colUILanguageValues = New Collections.SortedList From {{0, "Deutsch de-DE"}, {1, "English en-US"}}
        Assert.Equal("English en-US", getMatchingLanguage("en-US"))
        Assert.Equal("", getMatchingLanguage("fr-FR"))
        Dim objCulture As CultureInfo = Thread.CurrentThread.CurrentUICulture
        Try
            ' "de-AT" has no exact entry, so its language part "de" selects "Deutsch de-DE". The
            ' Finally restores the thread's culture so later tests are unaffected.
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-AT")
            Assert.Equal("Deutsch de-DE", getLanguage())
        Finally
            Thread.CurrentThread.CurrentUICulture = objCulture
        End Try
    End Sub

End Class
