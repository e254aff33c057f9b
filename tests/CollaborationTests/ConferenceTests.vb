Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports CysaNex.CollaborationAddin

''' <summary>
''' The schedule (type 1) and web-conference (type 2) buttons and Activate, as a person uses them
''' in the add-in that Connect loads: the dialogs answered from here, the item's Send and Close
''' raised as Outlook does, the two servers' stand-ins started in-process; then the rules they rest on.
''' </summary>
Public Class ConferenceTests

    ''' <summary>
    ''' Ribbon ids of the mail compose window and the appointment window; Click takes one of them
    ''' with a button id and raises that button as a press in that window would.
    ''' </summary>
    Private Const MAIL As String = "Microsoft.Outlook.Mail.Compose"
    Private Const APPOINTMENT As String = "Microsoft.Outlook.Appointment"

    ''' <summary>
    ''' A web-conference stand-in on a free port that the settings' HstNm names.
    ''' </summary>
    Private Shared Function StartConferenceServer() As WebConferenceServer.WebConferenceServer
        Dim objServer As New WebConferenceServer.WebConferenceServer
        g_Parameters.HstNm = "http://127.0.0.1:" & objServer.Start(0)
        Return objServer
    End Function

    ''' <summary>
    ''' Builds an answerer for a session: a frmWD gets the one-time option chosen, its code recorded
    ''' in colCodes and OK pressed; any other form goes to PressDefault, and Exit Sub keeps the
    ''' frmWD steps off it.
    ''' </summary>
    Private Shared Function ChooseOneTimeCode(ByVal colCodes As List(Of String)) As Action(Of Form)
        Return Sub(objForm)
                   Dim objWD As frmWD = TryCast(objForm, frmWD)
                   If objWD Is Nothing Then AddinSession.PressDefault(objForm) : Exit Sub
                   ' The option has to be chosen before the box is read: the code recorded next is
                   ' the one the tests then find on the server and in the item.
                   objWD.optOneTmPrtcpntCd.PerformClick()
                   colCodes.Add(objWD.txtOneTmPrtcpntCd.Text)
                   objWD.btnOK.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub ScheduleThenSendAttachesAnInvitationMatchingTheDialog()
        Using objSession As New AddinSession
            Dim dteStart As Date
            ' The fill records the start the dialog proposes, so the body and calendar checks
            ' below can compare against what the dialog really held.
            objSession.Answer = Schedule(Sub(f)
                                             f.txtLctn.Text = "Room 4"
                                             dteStart = f.dtpStrtDt.Value
                                         End Sub)
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn1Std")

            ' The dialog's proposed start lies after the moment of the check, so a default start
            ' of now or earlier fails here.
            Assert.True(dteStart > Now)
            Assert.Contains("Conference call on " & dteStart.ToShortDateString, objMail.Body)
            ' "1 Hour" is the default 60-minute duration as CalculateHrsMnts writes it (see
            ' DurationIsWrittenInHoursAndMinutes).
            Assert.Contains("1 Hour, at Room 4", objMail.Body)
            ' No '#' may remain: placeholders such as #StartTime# must all be replaced in the
            ' body.
            Assert.DoesNotContain("#", objMail.Body)
            ' Send is raised as Outlook raises it, and the attachment is looked for only after
            ' Send.
            Assert.False(objMail.RaiseSend())
            ' Single fails if the invitation is attached twice or not at all.
            Dim objIcs As Outlook.Attachment = objMail.Attachments.Cast(Of Outlook.Attachment).Single(Function(a) a.DisplayName = "Invitation.ics")
            Dim strIcs As String = File.ReadAllText(objIcs.PathName)
            ' Times go into the calendar file in UTC basic form; for example a local 09:00 start
            ' at UTC+2 is written as ...T070000Z, and DTEND is one hour later to match "1 Hour".
            Assert.Contains("DTSTART:" & dteStart.ToUniversalTime.ToString("yyyyMMdd\THHmmss\Z"), strIcs)
            Assert.Contains("DTEND:" & dteStart.AddHours(1).ToUniversalTime.ToString("yyyyMMdd\THHmmss\Z"), strIcs)
            Assert.Matches("LOCATION:.*Room 4", strIcs)
            ' Sending the mail frees its schedule state.
            Assert.Null(g_objSchdl)
        End Using
    End Sub

    <Fact>
    Public Sub WebConferenceOneTimeCodeFromTheServerGoesIntoBodyAndPCAndCloseFreesIt()
        Using objSession As New AddinSession
            Dim objServer = StartConferenceServer()
            Dim colCodes As New List(Of String)
            objSession.Answer = ChooseOneTimeCode(colCodes)
            Dim objAppt As Outlook.AppointmentItem = objSession.NewItem(Outlook.OlItemType.olAppointmentItem)
            ' Button 2 of group 2 on an appointment opens the web-conference dialog, which the
            ' answerer from ChooseOneTimeCode fills.
            objSession.Click(APPOINTMENT, "AptHmGrp2Btn2Std")

            ' Single fails if the dialog was answered more than once, or not at all.
            Dim strCode As String = colCodes.Single
            Assert.Matches("^\d+$", strCode)
            ' The chosen code is kept on the item in the user property "PC" as well as in the
            ' body.
            Assert.Equal(strCode, objAppt.UserProperties("PC").Value)
            Assert.Contains("Participant code: " & strCode, objAppt.Body)
            ' OK with a one-time code sent the report settings to the server.
            Assert.Equal(g_Parameters.EmlAdrs, objServer.Find(strCode).ReportEmail)
            ' Closing the item frees its conference state, so g_objWD is Nothing afterwards.
            Assert.False(objAppt.RaiseClose())
            Assert.Null(g_objWD)
            objServer.Stop()
        End Using
    End Sub

    ''' <summary>
    ''' OK at once: the dialog's box holds the settings' permanent code on a new item, and the
    ''' item's one-time code when the item is opened again.
    ''' </summary>
    <Fact>
    Public Sub WebConferenceDialogOpensWithTheCodeOfItsChoiceInItsBox()
        Using objSession As New AddinSession
            Dim objServer = StartConferenceServer()
            Dim objOK As Action(Of Form) = Sub(objForm)
                                               ' This answerer accepts the dialog as it opens,
                                               ' without changing its choice, so the checks below
                                               ' see the code the dialog starts with.
                                               If TypeOf objForm Is frmWD Then CType(objForm, frmWD).btnOK.PerformClick() Else AddinSession.PressDefault(objForm)
                                           End Sub
            objSession.Answer = objOK
            Dim objAppt As Outlook.AppointmentItem = objSession.NewItem(Outlook.OlItemType.olAppointmentItem)
            objSession.Click(APPOINTMENT, "AptHmGrp2Btn2Std")
            ' On a new item the box opens with the settings' permanent code, which OK writes
            ' unchanged to "PC" and to the body.
            Assert.Equal("135790", objAppt.UserProperties("PC").Value)
            Assert.Contains("Participant code: 135790,", objAppt.Body)
            ' The first item is closed so its conference state is freed before the second item
            ' starts.
            objAppt.RaiseClose()

            Dim colCodes As New List(Of String)
            objSession.Answer = ChooseOneTimeCode(colCodes)
            objAppt = objSession.NewItem(Outlook.OlItemType.olAppointmentItem)
            ' The first click on the new item chooses a one-time code; the second click reopens
            ' the dialog on the same item and OKs it as it opens.
            objSession.Click(APPOINTMENT, "AptHmGrp2Btn2Std")
            objSession.Answer = objOK
            objSession.Click(APPOINTMENT, "AptHmGrp2Btn2Std")
            ' The reopened dialog still holds the item's one-time code, so "PC" keeps it.
            Assert.Equal(colCodes.Single, objAppt.UserProperties("PC").Value)
            ' 8001 is the refusal shown when the server lacks the conference (see
            ' ServerRepliesAllocateUpdateReturnAndRemoveConferences); reopening and OK must not
            ' trigger it.
            Assert.DoesNotContain(objSession.Forms.Shown, Function(s) s.Contains("Message ID 8001"))
            objServer.Stop()
        End Using
    End Sub

    <Fact>
    Public Sub ActivateWithAKeyIsRefusedWith1004AndLeavesTheAddinUnregistered()
        Dim objServer As New ActivationServer.ActivationServer
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", objServer.Start(0))
        Using objSession As New AddinSession
            objSession.Answer = Sub(objForm)
                                    Dim objUnrgstrd As frmUnrgstrd = TryCast(objForm, frmUnrgstrd)
                                    If objUnrgstrd IsNot Nothing Then
                                        ' The key is typed with a hyphen; the 1004 message below
                                        ' quotes it as 12345678, so the hyphen is gone by the time
                                        ' the server refuses it.
                                        objUnrgstrd.txtKey.Text = "1234-5678"
                                        objUnrgstrd.cmdRgstr.PerformClick()
                                    End If
                                    ' Every form, frmUnrgstrd included after its Register press,
                                    ' then gets its default button, so message boxes close too.
                                    AddinSession.PressDefault(objForm)
                                End Sub
            objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1BtnRgstr")

            Assert.Contains(objSession.Forms.Shown, Function(s) s.StartsWith("frmMsg: Message ID 1004 - 12345678 is not a valid Key."))
            ' Exactly one request reached the server: the refusal came from the server, not from
            ' the form.
            Assert.Equal(1, objServer.Requests)
            Assert.False(g_RegMode)
            ' The refusal leaves the stored registration flag at "0" as well as the in-memory mode
            ' off.
            Assert.Equal("0", g_Parameters.strRegistered)
        End Using
        ' The server is stopped only after the session is disposed, since the session may still
        ' send requests while it closes.
        objServer.Stop()
    End Sub

    <Fact>
    Public Sub ActivateWithAnEmptyKeyIsRefusedByTheForm()
        Dim objServer As New ActivationServer.ActivationServer
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", objServer.Start(0))
        Using objSession As New AddinSession
            objSession.Answer = Sub(objForm)
                                    If TypeOf objForm Is frmUnrgstrd Then CType(objForm, frmUnrgstrd).cmdRgstr.PerformClick()
                                    ' Message boxes are recognised as types nested in MessageBox
                                    ' and get OK; every other form gets its default button.
                                    If objForm.GetType.DeclaringType Is GetType(MessageBox) Then objForm.DialogResult = DialogResult.OK Else AddinSession.PressDefault(objForm)
                                End Sub
            objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1BtnRgstr")

            Assert.Contains(objSession.Forms.Shown, Function(s) s.EndsWith(": You must enter a Key to Register the Add-in"))
            ' Zero requests: the form refuses the empty key itself, before anything goes to the
            ' server.
            Assert.Equal(0, objServer.Requests)
            Assert.False(g_RegMode)
        End Using
        objServer.Stop()
    End Sub

    ''' <summary>
    ''' The schedule state of a mail: a second click reopens the dialog to replace the line, Remove
    ''' deletes it and the calendar file with it. (The session's answerer takes each form once, so
    ''' each reopening of the same frmSchdl gets an answerer of its own; the prompt is switched off.)
    ''' </summary>
    <Fact>
    Public Sub ReopeningTheScheduleReplacesItsLineAndRemoveDeletesIt()
        Using objSession As New AddinSession
            ' "1" switches off the prompt the schedule button would otherwise show on a second
            ' click.
            g_Parameters.strRgstrDAA = "1"
            objSession.Answer = Schedule(Sub(f) f.txtLctn.Text = "Room 4")
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn1Std")
            ' Each FormAnswerer answers only the forms shown inside its Using block, so this
            ' reopening gets its own fill.
            Using New FormAnswerer(Schedule(Sub(f) f.txtLctn.Text = "Room 5"))
                objSession.Click(MAIL, "EmlHmGrp1Btn1Std")
            End Using
            Assert.Contains("at Room 5", objMail.Body)
            Assert.DoesNotContain("Room 4", objMail.Body)

            ' Remove is pressed inside the reopened dialog, which deletes the mail's schedule
            ' line.
            Using New FormAnswerer(Schedule(Sub(f) f.cmdRmv.PerformClick()))
                objSession.Click(MAIL, "EmlHmGrp1Btn1Std")
            End Using
            Assert.DoesNotContain("Conference call on", objMail.Body)
            Assert.Null(g_objSchdl)
            objMail.RaiseSend()
            ' After Remove, Send attaches no invitation, because the calendar file went with the
            ' line.
            Assert.DoesNotContain(objMail.Attachments.Cast(Of Outlook.Attachment), Function(a) a.DisplayName = "Invitation.ics")
        End Using
    End Sub

    ''' <summary>
    ''' The reminder must be a number and a unit (message 6000 otherwise); the calendar file gets it
    ''' in minutes, and "Save as Default Values" stores it in the settings on Send.
    ''' </summary>
    <Fact>
    Public Sub ReminderIsCheckedConvertedToMinutesAndSavedAsDefault()
        Using objSession As New AddinSession
            Dim blnKept As Boolean
            objSession.Answer = Schedule(Sub(f)
                                             f.ckRmdr.Checked = True
                                             f.ckSvDfltVlus.Checked = True
                                             ' A number with an unknown unit makes OK show message
                                             ' 6000 and leave the dialog open, as blnKept records.
                                             f.cmbRmdr.Text = "2 fortnights"
                                             f.cmdOK.PerformClick()
                                             blnKept = f.Visible
                                             ' After the refusal the box gets a valid value, which
                                             ' the calendar file and the saved settings then
                                             ' carry.
                                             f.cmbRmdr.Text = "2 hours"
                                         End Sub)
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn1Std")
            objMail.RaiseSend()

            Assert.True(blnKept)
            Assert.Contains("frmMsg: Message ID 6000, The reminder time is invalid.", objSession.Forms.Shown)
            ' 2 hours is 120 minutes; the trigger is negative, so the reminder fires before the
            ' start.
            Assert.Contains("TRIGGER:-PT120M", File.ReadAllText(Path.Combine(objSession.DataFolder, "Invitation.ics")))
            ' A fresh clsParameters read back from the settings store shows the default was
            ' written out on Send, not only changed in memory.
            Dim objSaved As New clsParameters
            objSaved.Read()
            Assert.Equal("2 hours", objSaved.RmndrTm)
        End Using
    End Sub

    ''' <summary>
    ''' Closing an appointment frees the conference state of that appointment only (slot 0 holds a
    ''' dial-in item, slot 1 the conference).
    ''' </summary>
    <Fact>
    Public Sub ClosingAnAppointmentFreesOnlyItsOwnConference()
        Using objSession As New AddinSession
            Dim objServer = StartConferenceServer()
            objSession.Answer = ChooseOneTimeCode(New List(Of String))
            Dim objOther As Outlook.AppointmentItem = objSession.NewItem(Outlook.OlItemType.olAppointmentItem)
            ' Button 0 of group 2 leaves a dial-in item in slot 0, so the conference opened next
            ' takes slot 1.
            objSession.Click(APPOINTMENT, "AptHmGrp2Btn0Std")
            Dim objAppt As Outlook.AppointmentItem = objSession.NewItem(Outlook.OlItemType.olAppointmentItem)
            objSession.Click(APPOINTMENT, "AptHmGrp2Btn2Std")
            Assert.Equal("1", objAppt.UserProperties("RENRAVELItemIndex").Value)

            ' Closing the other appointment must leave the conference of objAppt in place.
            objOther.RaiseClose()
            Assert.NotNull(g_objWD)
            objAppt.RaiseClose()
            Assert.Null(g_objWD)
            objServer.Stop()
        End Using
    End Sub

    ''' <summary>
    ''' The server calls read its replies: allocate gives the id, update and get carry the report
    ''' settings, and a conference the server no longer has is refused (8001, 8002).
    ''' </summary>
    <Fact>
    Public Sub ServerRepliesAllocateUpdateReturnAndRemoveConferences()
        Using objSession As New AddinSession
            Dim objServer = StartConferenceServer()
            ' No dialog is involved here: the conference state is set up by hand and the server
            ' calls are made directly.
            g_objWD = New clsWD
            ' Allocate returns the id the server gave the conference, which becomes the one-time
            ' participant code.
            g_objWD.OTPrtcpntCd = DoAllocateConference()
            g_objWD.EmlChkVlu = CheckState.Checked
            g_objWD.EmlAdrs = "report@example.com"
            g_objWD.Mm1 = "Account 7"
            Assert.True(DoUpdateAllocatedConference())
            ' The fields are cleared so that the following get has to refill them from the
            ' server's reply.
            g_objWD.EmlChkVlu = CheckState.Unchecked : g_objWD.EmlAdrs = "" : g_objWD.Mm1 = ""
            DoGetAllocatedConference()
            Assert.Equal({"Checked", "report@example.com", "Account 7"}, {g_objWD.EmlChkVlu.ToString, g_objWD.EmlAdrs, g_objWD.Mm1})

            DoRemoveAllocatedConference()
            Assert.Null(objServer.Find(g_objWD.OTPrtcpntCd))
            ' The server no longer has the conference, so the update is refused (8001) and returns
            ' False.
            Assert.False(DoUpdateAllocatedConference())
            DoGetAllocatedConference()
            ' The get is refused too (8002) and leaves the fields unchanged.
            Assert.Equal("report@example.com", g_objWD.EmlAdrs)
            ' "Message ID " is 11 characters, so the Substring takes the 4-digit id after it;
            ' "frmMsg: Message ID 8001 - ..." yields "8001", the update's refusal first and then
            ' the get's.
            Assert.Equal({"8001", "8002"}, objSession.Forms.Shown.Where(Function(s) s.Contains("Message ID ")).Select(Function(s) s.Substring(s.IndexOf("Message ID ") + 11, 4)))
            objServer.Stop()
        End Using
    End Sub

    ''' <summary>
    ''' Refusals that RegisterWithRENRAVEL tells apart besides a bad key (1004, which
    ''' ActivateWithAKeyIsRefusedWith1004AndLeavesTheAddinUnregistered shows): no key sent (1010) and
    ''' an activation server that cannot be reached (no reply: 1008).
    ''' </summary>
    <Theory>
    <InlineData("", True, "Message ID 1010 - Incorrect data sent")>
    <InlineData("42", False, "Message ID 1008 - ")>
    Public Sub RegisterWithRENRAVELShowsTheRefusalAndStaysUnregistered(ByVal strKey As String, ByVal blnServer As Boolean, ByVal strMsg As String)
        Dim objServer As New ActivationServer.ActivationServer
        Dim intPort As Integer = objServer.Start(0)
        ' Without a server the port stays known but nothing listens on it, so the request gets no
        ' reply and 1008 is shown.
        If Not blnServer Then objServer.Stop()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", intPort)
        Using objSession As New AddinSession
            ' Message boxes get OK and every other form its default button.
            objSession.Answer = Sub(f) If f.GetType.DeclaringType Is GetType(MessageBox) Then f.DialogResult = DialogResult.OK Else AddinSession.PressDefault(f)
            Assert.False(RegisterWithRENRAVEL(strKey))
            Assert.Contains(objSession.Forms.Shown, Function(s) s.StartsWith("frmMsg: " & strMsg))
            Assert.Equal("0", g_Parameters.strRegistered)
        End Using
        ' The server is stopped only when it was left running above.
        If blnServer Then objServer.Stop()
    End Sub

    <Theory>
    <InlineData(0, "")>
    <InlineData(1, "1 Minute")>
    <InlineData(60, "1 Hour")>
    <InlineData(125, "2 Hours, 5 Minutes")>
    Public Sub DurationIsWrittenInHoursAndMinutes(ByVal intMinutes As Integer, ByVal strText As String)
        ' Hours and minutes are pluralised separately and a zero part is left out; for example 125
        ' gives 2 hours and 5 minutes, and 0 gives an empty string.
        Assert.Equal(strText, CalculateHrsMnts(intMinutes))
    End Sub

    <Theory>
    <InlineData("reportemail", "<S sendreport='true' ReportEmail='a@b.c'/>", "a@b.c")>
    <InlineData("reportmemo1", "<S sendreport='true'/>", "")>
    <InlineData("sendreport", "<S sendreport='tru", "tru")>
    Public Sub FndInStrReadsTheQuotedValueAfterTheName(ByVal strName As String, ByVal strReply As String, ByVal strValue As String)
        ' The value runs from the quote after the name to the next quote, and the name matches
        ' regardless of case; a missing name gives "", and an unclosed quote runs to the end, as
        ' in "tru".
        Assert.Equal(strValue, FndInStr(strName, strReply))
    End Sub

End Class
