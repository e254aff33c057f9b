Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports CysaNex.CollaborationAddin

''' <summary>
''' The add-in (002) under the stand-in Outlook: load, ribbons, the text button, the unregistered
''' prompt and unload, then the rules these rest on.
''' </summary>
Public Class AddinTests

    ''' <summary>
    ''' Ribbon ids that AddinSession.Ribbon and Click use to pick the compose-mail ribbon and the
    ''' appointment ribbon.
    ''' </summary>
    Private Const MAIL As String = "Microsoft.Outlook.Mail.Compose"
    Private Const APPOINTMENT As String = "Microsoft.Outlook.Appointment"

    <Fact>
    Public Sub LoadReadsSettingsProfilesAndLanguageAndStaysUnregistered()
        Using objSession As New AddinSession
            ' Forms.Shown holds one string per form shown, starting with the form's name. Loading
            ' must show none whose text holds "Message ID".
            Assert.DoesNotContain(objSession.Forms.Shown, Function(s) s.Contains("Message ID"))
            ' g_Max_Btn_Indx is the last button index, so the loaded data has six buttons,
            ' numbered 0 to 5.
            Assert.Equal(6, g_Max_Btn_Indx + 1)
            Assert.Equal("RENRAVEL Technologies, Inc.", g_Parameters.CSPName)
            Assert.False(g_RegMode)
            ' The unregistered prompt is expected during load, and its text carries the
            ' upgrade-key notice from the loaded settings.
            Assert.Contains(objSession.Forms.Shown, Function(s) s.StartsWith("frmUnrgstrd") AndAlso s.Contains("You can get an Upgrade Key at https://www.example.com/CollabAddin.htm"))
            Assert.Equal(1, g_colProfiles.ProfileCount)
            Assert.NotEqual("", g_colUITextValues.getTextString("strMsgTtl"))
        End Using
    End Sub

    ''' <summary>
    ''' Each row gives the Outlook version, a ribbon id, a button id that must appear, a
    ''' custom-group id prefix that must not appear, and whether a backstage element is expected.
    ''' Only the 16.0 explorer has one.
    ''' </summary>
    <Theory>
    <InlineData("16.0", MAIL, "EmlHmGrp1Btn0Std", "EmlCstmGrp", False)>
    <InlineData("16.0", "Microsoft.Outlook.Explorer", "InbxEmlHmGrp1Btn0Std", "ExplrAptCstmGrp", True)>
    <InlineData("12.0", "Microsoft.Outlook.Explorer", "InbxEmlHmGrp1Btn0Std", "ExplrAptCstmGrp", False)>
    Public Sub RibbonXmlHoldsTheGroupsOfTheTabMasksAndTheExplorersBackstageFrom2010(ByVal strVersion As String, ByVal strRibbon As String, ByVal strButton As String, ByVal strCstmGrp As String, ByVal blnBackstage As Boolean)
        Using objSession As New AddinSession(strVersion)
            Dim objXml As Xml.Linq.XElement = objSession.Ribbon(strRibbon)
            ' Ids are taken from every descendant element. Elements with no id give Nothing, which
            ' is why the prefix check tests for Nothing first.
            Dim colIds As List(Of String) = objXml.Descendants.Select(Function(x) CStr(x.Attribute("id"))).ToList
            Assert.Contains(strButton, colIds)
            ' Btn0Std and Btn5Std, the first and last of the six buttons, must both be present.
            Assert.Contains(strButton.Replace("Btn0Std", "Btn5Std"), colIds)
            Assert.DoesNotContain(colIds, Function(s) s IsNot Nothing AndAlso s.StartsWith(strCstmGrp))
            Assert.Equal(blnBackstage, objXml.Descendants.Any(Function(x) x.Name.LocalName = "backstage"))
        End Using
    End Sub

    <Fact>
    Public Sub TextButtonWritesItsLinesIntoAnHtmlMail()
        ' With blnWord False the item is edited without a Word editor, so the add-in writes
        ' straight into HTMLBody or Body.
        Using objSession As New AddinSession(blnWord:=False)
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            ' The participant code 246810 is the profile's first parameter, put in by variable
            ' replacement (see the RplcVrbls test).
            Assert.Contains("Dial-in: 555-0100, participant code 246810", objMail.HTMLBody)
            Assert.Contains("href='https://www.example.com/dial-in'", objMail.HTMLBody)
        End Using
        ' No logo set up (Logo and its CRC empty): the lines still go in, and nothing is attached.
        Using objSession As New AddinSession(blnWord:=False, objBeforeLoad:=Prm("Logo", "", "LogoCRC", ""))
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            Assert.Contains("Dial-in: 555-0100, participant code 246810", objMail.HTMLBody)
            Assert.Equal(0, objMail.Attachments.Count)
        End Using
    End Sub

    <Fact>
    Public Sub TextButtonWritesItsLinesIntoAPlainTextMail()
        Using objSession As New AddinSession(blnWord:=False)
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            ' Plain format with existing text: the lines must follow "Hello", and no HTML may go
            ' in.
            objMail.BodyFormat = Outlook.OlBodyFormat.olFormatPlain
            objMail.Body = "Hello"
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            Assert.StartsWith("Hello", objMail.Body)
            Assert.Contains("Dial-in: 555-0100, participant code 246810", objMail.Body)
            ' A body with no '<' at all shows that no markup leaked into the plain text.
            Assert.DoesNotContain("<", objMail.Body)
        End Using
    End Sub

    <Fact>
    Public Sub TextButtonOnAnAppointmentAppendsItsLocation()
        Using objSession As New AddinSession(blnWord:=False)
            Dim objAppt As Outlook.AppointmentItem = objSession.NewItem(Outlook.OlItemType.olAppointmentItem)
            objAppt.Location = "Room 4"
            objSession.Click(APPOINTMENT, "AptHmGrp2Btn0Std")
            ' On an appointment the first line is joined to an existing Location with " | ", while
            ' the full text goes into the body.
            Assert.Equal("Room 4 | Dial-in: 555-0100", objAppt.Location)
            Assert.Contains("participant code 246810", objAppt.Body)
        End Using
    End Sub

    <Fact>
    Public Sub UnregisteredPromptsDontAskAgainChoiceIsSaved()
        Using objSession As New AddinSession
            ' Answer runs for each form shown. It ticks chkRgstrDAA on the prompt, then presses
            ' the form's default button.
            objSession.Answer = Sub(objForm)
                                    CType(objForm.Controls.Find("chkRgstrDAA", True)(0), CheckBox).Checked = True
                                    AddinSession.PressDefault(objForm)
                                End Sub
            Dim intShown As Integer = objSession.Forms.Shown.Count
            ' While unregistered and with strRgstrDAA not set, Register shows the prompt exactly
            ' once.
            modCollabReg.Register()
            Assert.Equal(intShown + 1, objSession.Forms.Shown.Count)
            Assert.Equal("1", g_Parameters.strRgstrDAA)
            ' Writing and then reading the settings back shows that the choice survives in the
            ' stored data, not only in memory.
            Assert.True(g_Parameters.Write())
            Assert.True(ReadData())
            Assert.Equal("1", g_Parameters.strRgstrDAA)
            ' With strRgstrDAA at "1" the second Register shows no form, so the count stays at
            ' intShown + 1.
            modCollabReg.Register()
            Assert.Equal(intShown + 1, objSession.Forms.Shown.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UnloadReleasesTheAddinState()
        ' Disposed at once rather than in a Using block, because the test checks the shared module
        ' state after unload.
        Dim objSession As New AddinSession
        objSession.Dispose()
        Assert.Null(m_OutAddin)
        Assert.Null(g_colProfiles)
        Assert.Null(g_Ribbon)
    End Sub

    <Fact>
    Public Sub RplcVrblsFillsProfileValuesAndLineBreaksPerFormat()
        Using objSession As New AddinSession
            ' #CSPPRMTR0# is matched in any case (the next line uses lower case). #NewLine#
            ' becomes <BR> for HTML and Environment.NewLine for Text.
            Assert.Equal("Code 246810<BR>end", RplcVrbls("Code #CSPPRMTR0##NewLine#end", "HTML"))
            Assert.Equal("Code 246810" & Environment.NewLine & "end", RplcVrbls("Code #cspprmtr0##NewLine#end", "Text"))
            ' Nothing in gives an empty string back instead of an error.
            Assert.Equal("", RplcVrbls(Nothing, "Text"))
        End Using
    End Sub

    <Fact>
    Public Sub EditTextBodyAddsChangesAndDeletesTheRememberedLine()
        ' Runs without an AddinSession. g_LineChanges picks the action: 1 adds the line under the
        ' heading, 2 replaces it, and 3 deletes it but keeps the heading. The global is reset to 0
        ' at the end.
        Dim strBdy As String = "Hello"
        g_LineChanges = 1
        EditTextBody(strBdy, "Conference details", "", "", "Meet at 10", "", 1, 3)
        ' After the add, the body holds the old text, a blank line, the heading, one or more line
        ' breaks and then the new line.
        Assert.Matches("^Hello\r\n\r\nConference details(\r\n)+Meet at 10", strBdy)
        g_LineChanges = 2
        EditTextBody(strBdy, "Conference details", "", "", "Meet at 11", "", 1, 3)
        Assert.Contains("Meet at 11", strBdy)
        Assert.DoesNotContain("Meet at 10", strBdy)
        g_LineChanges = 3
        EditTextBody(strBdy, "Conference details", "", "", "Meet at 11", "", 1, 3)
        Assert.DoesNotContain("Meet at", strBdy)
        Assert.Contains("Conference details", strBdy)
        g_LineChanges = 0
    End Sub

    <Fact>
    Public Sub ButtonsAndParametersWrittenToTheIniReadBack()
        Using objSession As New AddinSession
            ' CBButtonArray(CBB_INDX_CPTN, n) is button n's caption, and a '|' inside it must
            ' survive the write and read.
            CBButtonArray(CBB_INDX_CPTN, 2) = "Meet | now"
            g_Parameters.SeparatorTxt = "-- Conference --"
            Assert.True(UpdateData())
            ' Cleared before ReadData so that the assert shows the value came back from the stored
            ' data.
            CBButtonArray(CBB_INDX_CPTN, 2) = ""
            Assert.True(ReadData())
            ' The captions compare as plain text only after DeCryptButtons.
            DeCryptButtons()
            Assert.Equal("Meet | now", CBButtonArray(CBB_INDX_CPTN, 2))
            ' Button 0 keeps its shipped caption, so only the changed entry differs.
            Assert.Equal("Dial-in", CBButtonArray(CBB_INDX_CPTN, 0))
            Assert.Equal("-- Conference --", g_Parameters.SeparatorTxt)
        End Using
    End Sub

    <Theory>
    <InlineData("a|b ""quoted"" ü" & vbCrLf & "next")>
    Public Sub CryptoRoundTripsIntoAPrintableTokenWithoutSeparators(ByVal strValue As String)
        Dim objCrypto As New cls_Crypto
        Dim strToken As String = objCrypto.Crypt(strValue, 10)
        ' The token uses only Base64 characters and is at least 13 long, so it cannot hold a '|'
        ' or a line break.
        Assert.Matches("^[A-Za-z0-9+/=]{13,}$", strToken)
        Assert.Equal(strValue, objCrypto.Decrypt(strToken))
        ' Two Crypt calls on the same value give different tokens.
        Assert.NotEqual(strToken, objCrypto.Crypt(strValue, 10))
    End Sub

    <Fact>
    Public Sub CryptoDecryptsForeignTextToEmpty()
        Dim objCrypto As New cls_Crypto
        Assert.Equal("", objCrypto.Decrypt(Nothing))
        ' Plain text with a '|', or a short Base64 string that is not a token, decrypts to empty
        ' instead of failing.
        Assert.Equal("", objCrypto.Decrypt("Dial-in|"))
        Assert.Equal("", objCrypto.Decrypt("QUJD"))
    End Sub

    <Fact>
    Public Sub Crc32GivesTheStandardValueAndEmptyForAMissingFile()
        Dim objCrc As New CRC32
        ' CBF43926 is the standard CRC-32 check value of the ASCII digits 123456789.
        Assert.Equal("CBF43926", objCrc.GetCrc32String(New MemoryStream(Text.Encoding.ASCII.GetBytes("123456789"))))
        ' A path named by a new GUID points to no file, and GetCrc32 then returns empty.
        Assert.Equal("", objCrc.GetCrc32(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))))
    End Sub

End Class
