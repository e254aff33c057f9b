Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports CysaNex.CollaborationAddin

''' <summary>
''' Cookie customization at start (UseCookies "1", CstmztnFlNm the URL): the add-in asks the cookie
''' server stand-in for the URL's cookies and applies them; then the parsing rules of those cookies.
''' </summary>
Public Class CookieTests

    ''' <summary>
    ''' The session's CstmztnFlNm is set to this URL, and only the cookie-file line for this URL may
    ''' be applied.
    ''' </summary>
    Private Const URL As String = "http://csp.example/custom"

    ''' <summary>
    ''' Calls a Private routine of modCstmPrmtrs.
    ''' </summary>
    Private Shared Function CallCstm(ByVal strName As String, ParamArray arrArgs() As Object) As Object
        ' The method is looked up as NonPublic and Static; Invoke writes ByRef results back into
        ' arrArgs, which GetBtnIndx's index check relies on.
        Return GetType(Connect).Assembly.GetType("CysaNex.CollaborationAddin.modCstmPrmtrs").GetMethod(strName, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, arrArgs)
    End Function

    ''' <summary>
    ''' Runs objDo on fresh settings and a new profile; returns the texts of the messages it showed.
    ''' </summary>
    Private Shared Function Parse(ByVal objDo As Action) As List(Of String)
        ' Fresh data, INI, decrypted buttons and profile, so each parse starts from the shipped
        ' values and not from the previous test's.
        NewDataFolder()
        GetIniFilePath() : ReadData() : DeCryptButtons()
        g_objCurrentProfile = New clsProfile
        ' Every form shown is closed at once, and its text is collected for the message checks.
        Using objAnswerer As New FormAnswerer(Sub(objForm) objForm.Close())
            objDo()
            Return objAnswerer.Shown
        End Using
    End Function

    <Fact>
    Public Sub CookiesForTheUrlChangeButtonAndParameterAreStoredInTheIniAndTheLogoStaysLicensed()
        Dim strCookies As String = Path.Combine(Path.GetTempPath(), "cookies-" & Guid.NewGuid.ToString("N") & ".txt")
        ' Each line is a URL, a tab and semicolon-separated cookies whose values are URL-escaped,
        ' with %3D for '=' and %7C for '|'; the first line's URL differs, so its caption must not
        ' be applied.
        File.WriteAllText(strCookies, "http://other.example/" & vbTab & "Button1=Caption%3DOther%7C;" & vbLf &
                          URL & vbTab & "Button1=Caption%3DCookie%20Mail%7C;Parameters=Message%20Text%3DHello%20from%20cookies%7CCustom%20Parameter%201%3DC-42%7C" &
                          "Alt%20Logo%20Displayed%3D1%7CAlt%20Logo%20Name%3DCookieLogo.jpg%7C;Logo=" & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("123456789")) & ";")
        Environment.SetEnvironmentVariable("COOKIE_FILE", strCookies)
        Using objSession As New AddinSession(objBeforeLoad:=Prm("UseCookies", "1", "CstmztnFlNm", URL))
            ' No message at all: every name in the applied cookies is valid and every value ends
            ' with a bar.
            Assert.DoesNotContain(objSession.Forms.Shown, Function(s) s.Contains("Message ID"))
            Dim objBtn As XElement = objSession.Ribbon("Microsoft.Outlook.Mail.Compose").Descendants.First(Function(x) CStr(x.Attribute("id")) = "EmlHmGrp1Btn0Std")
            Assert.Equal("Cookie Mail", CStr(objBtn.Attribute("label")).Trim)
            Assert.Equal("C-42", g_objCurrentProfile.CstmPrmtr1)
            ' The logo licence stays in force: without it the Logo cookie is not written.
            Assert.False(File.Exists(Path.Combine(objSession.DataFolder, "CookieLogo.jpg")))
        End Using
        ' After the variable is cleared the INI is read afresh, so the checks below prove the
        ' cookie values were saved to disk.
        Environment.SetEnvironmentVariable("COOKIE_FILE", Nothing)
        GetIniFilePath() : ReadData() : DeCryptButtons()
        ' The Button1 cookie lands in column 0 of the button table.
        Assert.Equal("Cookie Mail", CBButtonArray(0, 0))
        Assert.Equal("Hello from cookies", g_Parameters.AltMsgTxt)
        Assert.Equal({"1", "CookieLogo.jpg"}, {g_Parameters.UseDsplyLogo, g_Parameters.DsplyLogo})
    End Sub

    <Fact>
    Public Sub ButtonCookieSetsMappedRowsReportsUnknownNamesAndStopsAtAValueWithoutBar()
        Dim strShow As String = ""
        Dim colShown As List(Of String) = Parse(Sub()
                                                    ' The current Show Button value is captured first,
                                                    ' so the check below proves it stayed unchanged.
                                                    strShow = CBButtonArray(12, 1)
                                                    ' The last value has no closing '|', so it is
                                                    ' reported as having no value (5000) instead of
                                                    ' being written.
                                                    CallCstm("ChngBtnArray", 1, "Caption=New|Line2 URL=http://x.example|Colour=red|Tooltip=Tip|Show Button=" & strShow & "x")
                                                End Sub)
        ' The rows are 0 for Caption, 9 for Line2 URL, 1 for Tooltip and 12 for Show Button, all
        ' in column 1.
        Assert.Equal({"New", "http://x.example", "Tip", strShow}, {CBButtonArray(0, 1), CBButtonArray(9, 1), CBButtonArray(1, 1), CBButtonArray(12, 1)})
        Assert.Equal(2, colShown.Count)
        ' The unknown name is reported with 5003 and the parse goes on, so the 5000 comes second.
        Assert.Contains("Message ID 5003 - Invalid Name for Button 1, Name Colour", colShown(0))
        Assert.Contains("Message ID 5000 - No value for Button 1, Name Show Button", colShown(1))
    End Sub

    <Fact>
    Public Sub ParameterCookieSetsProfileOrIniByAbbreviationReportsUnknownNamesAndStopsWithoutBar()
        ' Names match regardless of case; Key is not a customizable name (5002), and the last
        ' value has no closing bar (5001).
        Dim colShown As List(Of String) = Parse(Sub() ChngPrmtrArray("custom parameter 2=P2|Logo Text=Our logo|Key=K|Separator Text=--"))
        Assert.Equal("P2", g_objCurrentProfile.CstmPrmtr2)
        Assert.Equal("Our logo", g_Parameters.AltLogoTxt)
        Assert.NotEqual("K", g_Parameters.Key)
        Assert.Equal(2, colShown.Count)
        Assert.Contains("Message ID 5002 - Invalid Parameter Name Key", colShown(0))
        Assert.Contains("Message ID 5001 - No value for Parameter Name Separator Text", colShown(1))
    End Sub

    <Theory>
    <InlineData("100%2541", "100%41")>
    <InlineData("%zz%20x", "%zz x")>
    <InlineData("end%", "end%")>
    Public Sub UnEscapeDecodesEachHexPairOnce(ByVal strIn As String, ByVal strOut As String)
        ' Each %hh pair is decoded once: %25 becomes '%' and the resulting "%41" stays as it is; a
        ' non-hex pair or a trailing '%' is kept literally.
        Assert.Equal(strOut, UnEscape(strIn))
    End Sub

    <Fact>
    Public Sub NamesMapToButtonRowsAndParameterAbbreviationsIgnoringCase()
        Dim strAbbr As String = "unchanged"
        Assert.True(VldCstmPrmtr("message text", strAbbr))
        Assert.Equal("AltMsgTxt", strAbbr)
        ' When validation fails the ByRef abbreviation is left as the previous call set it.
        Assert.False(VldCstmPrmtr("Key", strAbbr))
        Assert.Equal("AltMsgTxt", strAbbr)
        Dim arrArgs() As Object = {"line1 url", -1}
        ' The index comes back through arrArgs(1): "line1 url" maps to row 4 and "Button Type" to
        ' row 13, while an unknown name returns False and leaves -1.
        Assert.True(CBool(CallCstm("GetBtnIndx", arrArgs)))
        Assert.Equal(4, arrArgs(1))
        arrArgs = {"Button Type", -1}
        Assert.True(CBool(CallCstm("GetBtnIndx", arrArgs)))
        Assert.Equal(13, arrArgs(1))
        arrArgs = {"Colour", -1}
        Assert.False(CBool(CallCstm("GetBtnIndx", arrArgs)))
        Assert.Equal(-1, arrArgs(1))
    End Sub

End Class
