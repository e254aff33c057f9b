Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports CysaNex.CollaborationAddin

''' <summary>
''' Outlook 2003 (version 11): the add-in's command bars as Outlook shows them, each button pressed
''' as a person presses it; then the rules those jobs rest on.
''' </summary>
Public Class CommandBarTests

    ''' <summary>
    ''' The add-in loaded in Outlook 2003 on the shipped data; strCntrlBtn "1" puts the buttons in
    ''' a drop-down.
    ''' </summary>
    Private Shared Function Session(Optional ByVal blnWord As Boolean = True, Optional ByVal strCntrlBtn As String = "0", Optional ByVal strVersion As String = "11.0") As AddinSession
        ' Prm("CntrlBtn", ...) is applied before load, so the bar layout is fixed when the add-in
        ' starts.
        Return New AddinSession(strVersion, blnWord, Prm("CntrlBtn", strCntrlBtn))
    End Function

    ''' <summary>
    ''' Gives the controls' Tag values in bar order, so the asserts check both which buttons are
    ''' there and their order.
    ''' </summary>
    Private Shared Function Tags(ByVal objCtls As CommandBarControls) As String()
        Return objCtls.Cast(Of CommandBarControl).Select(Function(c) c.Tag).ToArray
    End Function

    Private Shared Sub Press(ByVal objBars As CommandBars, ByVal strTag As String)
        ' FindControl with only a Tag looks through the whole CommandBars collection, and Execute
        ' runs the button's handler as a press would.
        CType(objBars.FindControl(, , strTag), CommandBarButton).Execute()
    End Sub

    ''' <summary>
    ''' JCSCBB plus the button index, 0 to 5: the tags of the six item buttons.
    ''' </summary>
    Private Shared ReadOnly ItemTags() As String = {"JCSCBB0", "JCSCBB1", "JCSCBB2", "JCSCBB3", "JCSCBB4", "JCSCBB5"}

    <Fact>
    Public Sub MailBarHoldsTheButtonsAndAPressWritesTheLines()
        Using s As AddinSession = Session(blnWord:=False)
            Dim objMl As Outlook.MailItem = s.NewItem(Outlook.OlItemType.olMailItem)
            Dim objBars As CommandBars = objMl.GetInspector.CommandBars
            ' The mail bar holds the six buttons and then one more, tagged with g_Max_Btn_Indx +
            ' 1, which is the Activate button.
            Assert.Equal(ItemTags.Concat({"JCSCBB" & (g_Max_Btn_Indx + 1)}), Tags(objBars(g_OECmdBrNm).Controls))
            Press(objBars, "JCSCBB0")
            Assert.Contains("Dial-in: 555-0100, participant code", objMl.Body)
            ' RaiseClose closes the item as Outlook would, so the add-in's per-item handling runs
            ' before the session is disposed.
            objMl.RaiseClose()
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentBarLeavesOutTheMailOnlyButtonAndAPressFillsTheLocation()
        Using s As AddinSession = Session()
            Dim objApt As Outlook.AppointmentItem = s.NewItem(Outlook.OlItemType.olAppointmentItem)
            Dim objBars As CommandBars = objApt.GetInspector.CommandBars
            ' Button 1 is the schedule button, which is for mail only, so the appointment bar
            ' leaves it out.
            Assert.DoesNotContain("JCSCBB1", Tags(objBars(g_OECmdBrNm).Controls))
            Press(objBars, "JCSCBB0")
            ' The Location was empty, so it gets the first line alone, with no " | " joiner.
            Assert.Equal("Dial-in: 555-0100", objApt.Location)
            Assert.Contains("Dial-in: 555-0100, participant code", objApt.Body)
            objApt.RaiseClose()
        End Using
    End Sub

    <Fact>
    Public Sub ActivateOnTheBarAsksForTheKeyWhileUnregistered()
        Using s As AddinSession = Session()
            Dim objApt As Outlook.AppointmentItem = s.NewItem(Outlook.OlItemType.olAppointmentItem)
            ' The button past the last index is the Activate button while unregistered. Its
            ' caption is padded with spaces.
            Dim objBtn As CommandBarControl = objApt.GetInspector.CommandBars(g_OECmdBrNm).FindControl(, , "JCSCBB" & (g_Max_Btn_Indx + 1))
            Assert.Equal(" Activate ", objBtn.Caption)
            Dim intShown As Integer = s.Forms.Shown.Count
            CType(objBtn, CommandBarButton).Execute()
            ' Shown(intShown) is the first form that this press showed.
            Assert.StartsWith("frmUnrgstrd: Enter the Upgrade Key", s.Forms.Shown(intShown))
            ' Showing the prompt does not register the add-in.
            Assert.False(g_RegMode)
            objApt.RaiseClose()
        End Using
    End Sub

    <Fact>
    Public Sub ScheduleButtonOnTheBarAttachesTheInvitationOnSend()
        Using s As AddinSession = Session(blnWord:=False)
            s.Answer = Sub(objForm)
                           ' frmSchdl gets its cmdOK pressed, and any other form, such as the
                           ' unregistered prompt, gets its default button.
                           If objForm.Name = "frmSchdl" Then CType(objForm.Controls.Find("cmdOK", True)(0), Button).PerformClick() Else AddinSession.PressDefault(objForm)
                       End Sub
            Dim objMl As Outlook.MailItem = s.NewItem(Outlook.OlItemType.olMailItem)
            Press(objMl.GetInspector.CommandBars, "JCSCBB1")
            Assert.Contains("Conference call on ", objMl.Body)
            ' The schedule text is already in the body. Sending attaches the invitation as
            ' Invitation.ics.
            Assert.False(objMl.RaiseSend())
            Assert.Contains("Invitation.ics", objMl.Attachments.Cast(Of Outlook.Attachment).Select(Function(a) a.DisplayName))
            objMl.RaiseClose()

            ' Added and removed in the plain body, added again through the HTML body, then changed
            ' in the plain body: no remembered line is there, and the text's words stay.
            g_Parameters.strRgstrDAA = "1"
            ' With strRgstrDAA at "1" the prompt stays away from these presses. Inside each Using,
            ' FormAnswerer answers the frmSchdl of that press, either removing the line or
            ' changing the location to Room 9.
            objMl = s.NewItem(Outlook.OlItemType.olMailItem)
            objMl.BodyFormat = Outlook.OlBodyFormat.olFormatPlain
            objMl.Body = "Hello there"
            Press(objMl.GetInspector.CommandBars, "JCSCBB1")
            Using New FormAnswerer(Schedule(Sub(f) f.cmdRmv.PerformClick()))
                Press(objMl.GetInspector.CommandBars, "JCSCBB1")
            End Using
            ' Switched to HTML before the third press, so this add goes through the HTML body.
            objMl.BodyFormat = Outlook.OlBodyFormat.olFormatHTML
            Press(objMl.GetInspector.CommandBars, "JCSCBB1")
            objMl.BodyFormat = Outlook.OlBodyFormat.olFormatPlain
            Using New FormAnswerer(Schedule(Sub(f) f.txtLctn.Text = "Room 9"))
                Press(objMl.GetInspector.CommandBars, "JCSCBB1")
            End Using
            ' After all four edits the original text still stands at the start.
            Assert.StartsWith("Hello there", objMl.Body)
            objMl.RaiseClose()
        End Using
    End Sub

    <Fact>
    Public Sub WordMailBarComesWithTheEnvelopeAndGoesOnSendOrClose()
        Using s As AddinSession = Session()
            ' Closed once after a send and once without one, and both ways must remove the Word
            ' bar.
            For Each blnSnd As Boolean In {True, False}
                Dim objMl As Outlook.MailItem = s.NewItem(Outlook.OlItemType.olMailItem)
                ' In Word mode the bar sits on the WordEditor document's CommandBars under
                ' g_WECmdBrNm, not on the inspector's.
                Dim objDoc As Word.Document = objMl.GetInspector.WordEditor
                Assert.Equal(ItemTags.Concat({"JCSCBB" & (g_Max_Btn_Indx + 1)}), Tags(objDoc.CommandBars(g_WECmdBrNm).Controls))
                Press(objDoc.CommandBars, "JCSCBB0")
                Assert.Contains("Dial-in: 555-0100, participant code", objMl.Body)
                If blnSnd Then objMl.RaiseSend()
                objMl.RaiseClose()
                ' Looking the bar up by name throws ArgumentException once it is gone.
                Assert.Throws(Of ArgumentException)(Function() objDoc.CommandBars(g_WECmdBrNm))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExplorerBarsOpenANewItemAndActOnIt()
        Using s As AddinSession = Session()
            Dim objBars As CommandBars = s.App.ActiveExplorer.CommandBars
            ' The explorer's mail bar starts with the header JCSCBB100Eml, then each item button
            ' with the suffix Eml. It has no Activate button.
            Assert.Equal({"JCSCBB100Eml"}.Concat(ItemTags.Select(Function(t) t & "Eml")), Tags(objBars(g_OECmdBrNm & "Eml").Controls))
            Press(objBars, "JCSCBB0Eml")
            ' A press on the explorer opens a new item in the active inspector and writes into it.
            Dim objMl As Outlook.MailItem = s.App.ActiveInspector.CurrentItem
            Assert.Contains("Dial-in: 555-0100, participant code", objMl.Body)
            ' Each explorer bar's tags carry their own suffix, so JCSCBB0Apt is the appointment
            ' bar's button 0.
            Press(objBars, "JCSCBB0Apt")
            Dim objApt As Outlook.AppointmentItem = s.App.ActiveInspector.CurrentItem
            Assert.Equal("Dial-in: 555-0100", objApt.Location)
            objApt.RaiseClose()
            objMl.RaiseClose()
        End Using
    End Sub

    ''' <summary>
    ''' AddBtnExpl: a bar per group, each with a disabled header; a button shows where its mask
    ''' has the group's bit, a schedule button (mail only) never on appointments. The bars stay
    ''' hidden while the profile button shows (ShwPrflBtn).
    ''' </summary>
    <Fact>
    Public Sub ExplorerBarsShowEachButtonByItsMask()
        Using s As AddinSession = Session()
            Dim objBars As CommandBars = s.App.ActiveExplorer.CommandBars
            ' The appointment bar has header 101 and then buttons 0 and 2 to 5. Button 1, the
            ' mail-only schedule button, is absent.
            Assert.Equal({"JCSCBB101Apt", "JCSCBB0Apt", "JCSCBB2Apt", "JCSCBB3Apt", "JCSCBB4Apt", "JCSCBB5Apt"}, Tags(objBars(g_OECmdBrNm & "Apt").Controls))
            ' The custom bar has header 102 and only buttons 3 and 4, whose masks carry that
            ' group's bit.
            Assert.Equal({"JCSCBB102Expl", "JCSCBB3Expl", "JCSCBB4Expl"}, Tags(objBars(g_OECmdBrNm & "Cstm").Controls))
            Assert.False(objBars(g_OECmdBrNm & "Cstm").FindControl(, , "JCSCBB102Expl").Enabled)
            Assert.False(objBars(g_OECmdBrNm & "Cstm").Visible)
        End Using
    End Sub

    ''' <summary>
    ''' CntrlBtn "1": the buttons sit in one drop-down on each bar instead of on the bar.
    ''' </summary>
    <Fact>
    Public Sub ControlButtonModePutsTheButtonsInADropDown()
        Using s As AddinSession = Session(blnWord:=False, strCntrlBtn:="1")
            ' Single: the drop-down is the only control on the explorer's mail bar.
            Dim objExpl As CommandBarPopup = s.App.ActiveExplorer.CommandBars(g_OECmdBrNm & "Eml").Controls.Cast(Of CommandBarControl).Single
            Assert.Equal({"RENRAVELCollabCntrlEml", "Collaboration"}, {objExpl.Tag, objExpl.Caption})
            ' The drop-down holds the same tags, in the same order, as the bar holds without it.
            Assert.Equal({"JCSCBB100Eml"}.Concat(ItemTags.Select(Function(t) t & "Eml")), Tags(objExpl.Controls))
            Dim objMl As Outlook.MailItem = s.NewItem(Outlook.OlItemType.olMailItem)
            Dim objPpp As CommandBarPopup = objMl.GetInspector.CommandBars(g_OECmdBrNm).Controls.Cast(Of CommandBarControl).Single
            Assert.Equal(ItemTags.Concat({"JCSCBB" & (g_Max_Btn_Indx + 1)}), Tags(objPpp.Controls))
            ' A press on JCSCBB0 still runs the button even though it sits inside the drop-down.
            Press(objMl.GetInspector.CommandBars, "JCSCBB0")
            Assert.Contains("Dial-in: 555-0100, participant code", objMl.Body)
            objMl.RaiseClose()
        End Using
    End Sub

    ''' <summary>
    ''' From Outlook 2010 on the ribbon serves: no bars on the explorer or a new item.
    ''' </summary>
    <Fact>
    Public Sub RibbonOutlookGetsNoCommandBars()
        Using s As AddinSession = Session(strVersion:="16.0")
            Dim objMl As Outlook.MailItem = s.NewItem(Outlook.OlItemType.olMailItem)
            ' The explorer keeps only its Menu Bar, and a new item's inspector only Menu Bar and
            ' Ribbon.
            Assert.Equal({"Menu Bar"}, s.App.ActiveExplorer.CommandBars.Cast(Of CommandBar).Select(Function(b) b.Name))
            Assert.Equal({"Menu Bar", "Ribbon"}, objMl.GetInspector.CommandBars.Cast(Of CommandBar).Select(Function(b) b.Name))
            objMl.RaiseClose()
        End Using
    End Sub

End Class
