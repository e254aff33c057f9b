' Runs a scheduling dialog for an email and turns its values into a calendar invitation. DoSchdl
' creates the shared g_objSchdl on first use and opens the one frmSchdl held in m_frmSchdl.
' onSchdlFormLoad fills the form from g_objSchdl, UpdtEndDtTm recalculates the end from start plus
' duration, and onSchdlcmdOKClick validates the reminder text and copies the form back into
' g_objSchdl. AtchClndrFl then builds an appointment from g_objSchdl, copies the cleaned mail body
' into it, writes it as an .ics file in the data folder and attaches that file to the mail.
Option Compare Text
Option Explicit On

Imports Microsoft.Office.Interop


Module modSchdl
	Private Const modSchdl_marker As String = _
	  "^*|modSchdl.bas,$Revision: 10 $,$Date: 9/07/13 2:25a $|"


	''' <summary>
	''' Set only by DoSchdl; every other routine here reads it through With blocks, so DoSchdl must
	''' have created the form first.
	''' </summary>
	Friend m_frmSchdl As frmSchdl

	''' <summary>
	''' Used after the modal dialog closes to return focus to the window handle that DoSchdl looked
	''' up before showing it.
	''' </summary>
	Declare Function SetForegroundWindow Lib "USER32" (ByVal hwnd As Integer) As Integer


	''' <summary>
	''' End equals the start time picker plus Drtn minutes, written to both end pickers; e.g. start
	''' 9:00 with Drtn 90 gives 10:30.
	''' </summary>
	Public Sub UpdtEndDtTm()
		Dim dteEndDtTm As Date


		With m_frmSchdl
			dteEndDtTm = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, g_objSchdl.Drtn, .dtpStrtTm.Value)
			.dtpEndDt.Value = dteEndDtTm
			.dtpEndTm.Value = dteEndDtTm
		End With

	End Sub


	Public Sub onSchdlFormLoad()

		With m_frmSchdl
			.ckRmdr.Enabled = True
			.cmbRmdr.Enabled = True

			' Each entry has the form "<number> <unit>", which onSchdlcmdOKClick and AtchClndrFl
			' parse by splitting at the first space.
			.cmbRmdr.Items.Add("0 minutes")
			.cmbRmdr.Items.Add("5 minutes")
			.cmbRmdr.Items.Add("10 minutes")
			.cmbRmdr.Items.Add("15 minutes")
			.cmbRmdr.Items.Add("30 minutes")
			.cmbRmdr.Items.Add("1 hour")
			.cmbRmdr.Items.Add("2 hours")
			.cmbRmdr.Items.Add("3 hours")
			.cmbRmdr.Items.Add("4 hours")
			.cmbRmdr.Items.Add("5 hours")
			.cmbRmdr.Items.Add("6 hours")
			.cmbRmdr.Items.Add("7 hours")
			.cmbRmdr.Items.Add("8 hours")
			.cmbRmdr.Items.Add("9 hours")
			.cmbRmdr.Items.Add("10 hours")
			.cmbRmdr.Items.Add("11 hours")
			.cmbRmdr.Items.Add("12 hours")
			.cmbRmdr.Items.Add("18 hours")
			.cmbRmdr.Items.Add("1 day")
			.cmbRmdr.Items.Add("2 days")
			.cmbRmdr.Items.Add("3 days")
			.cmbRmdr.Items.Add("4 days")
			.cmbRmdr.Items.Add("1 week")
			.cmbRmdr.Items.Add("2 weeks")

			.txtLctn.Text = g_objSchdl.Lctn
			.dtpStrtDt.Value = g_objSchdl.StrtDtTm
			.dtpEndDt.Value = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, g_objSchdl.Drtn, .dtpStrtDt.Value)
			' Drops ":ss" from the culture's short time pattern so the time pickers hide seconds;
			' e.g. "h:mm:ss tt" becomes "h:mm tt".
			g_objSchdl.TmFrmt = Replace(System.Globalization.DateTimeFormatInfo.CurrentInfo.ShortTimePattern.ToString, ":ss", "")
			.dtpStrtTm.Value = .dtpStrtDt.Value
			.dtpStrtTm.CustomFormat = g_objSchdl.TmFrmt
			.dtpStrtTm.Format = DateTimePickerFormat.Custom
			.dtpEndTm.Value = .dtpEndDt.Value
			.dtpEndTm.CustomFormat = g_objSchdl.TmFrmt
			.dtpEndTm.Format = DateTimePickerFormat.Custom
			.ckRmdr.CheckState = g_objSchdl.RmdrVlu
			.cmbRmdr.Text = g_objSchdl.RmdrTm
			.ckAdTClndr.CheckState = g_objSchdl.AdTClndr
		End With
	End Sub

	''' <summary>
	''' Returns True only when the reminder text is valid, and only then copies the form values into
	''' g_objSchdl; on failure it shows message 6000 and puts focus back on the reminder box.
	''' </summary>
	Public Function onSchdlcmdOKClick() As Boolean


		Dim strRmdrTm As String
		Dim strPrt As String
		Dim intI As Integer
		Dim strErrMsg As String = ""
		Dim booRsltCd As Boolean = False

		strRmdrTm = Trim(m_frmSchdl.cmbRmdr.Text)
		' An empty reminder is treated as "0 minutes". Otherwise the text before the first space
		' must be numeric and the text after it must be one of the listed units, compared without
		' case under Option Compare Text; e.g. "2 Hours" passes, while "2hours" (no space) and "2
		' minute" fail.
		If strRmdrTm = "" Then strRmdrTm = "0 minutes"
		intI = InStr(strRmdrTm, " ")
		If intI <> 0 Then
			strPrt = Left(strRmdrTm, intI - 1)
			If Not IsNumeric(strPrt) Then
				strErrMsg = "Message ID 6000, The reminder time is invalid."
			Else
				strPrt = Mid(strRmdrTm, intI + 1, Len(strRmdrTm))
				Select Case strPrt
					Case "minutes",
					  "hour",
					  "hours",
					  "day",
					  "days",
					  "week",
					  "weeks"
					Case Else
						strErrMsg = "Message ID 6000, The reminder time is invalid."
				End Select
			End If
		Else
			strErrMsg = "Message ID 6000, The reminder time is invalid."
		End If

		If strErrMsg <> "" Then
			MsgBoxMsg(strErrMsg, MsgBoxStyle.Information)
			m_frmSchdl.cmbRmdr.Focus()
		Else
			With g_objSchdl
				.StrtDtTm = m_frmSchdl.dtpStrtDt.Value
				.EndDtTm = m_frmSchdl.dtpEndDt.Value
				.Lctn = m_frmSchdl.txtLctn.Text
				.RmdrTm = strRmdrTm
				.RmdrVlu = m_frmSchdl.ckRmdr.CheckState
				.SvDfltVlus = m_frmSchdl.ckSvDfltVlus.CheckState
				.AdTClndr = m_frmSchdl.ckAdTClndr.CheckState
				.Sbjct = m_frmSchdl.lblSbjct.Text
			End With

			booRsltCd = True
		End If

		Return booRsltCd

	End Function

	''' <summary>
	''' Indx selects the location from g_LctnStrng. Cancel is set True only when the user picks
	''' Cancel after the calendar file could not be created.
	''' </summary>
	Public Sub AtchClndrFl(ByVal ThisMailItem As Outlook.MailItem, ByVal Indx As Integer, ByRef Cancel As Boolean)
		Dim i As Integer, a As Integer
		Dim strInvPth As String
		Dim objInv As Outlook.AppointmentItem
		Dim objAttch As Outlook.Attachment
		Dim strMlBdy As String
		Dim AppntmntItm As Outlook.AppointmentItem
		Dim bdyHt As Integer, bdySz As Integer
		Dim URLAdrs As String = ""
		Dim TxtBfr As String = ""
		Dim TxtAftr As String = ""
		Dim TxtTDsply As String = ""
		Dim UsrTxt As String = ""
		Dim HltTxt As String = ""
		Dim strLogoUrl As String

		AppntmntItm = m_oApp.CreateItem(Outlook.OlItemType.olAppointmentItem)

		AppntmntItm.MeetingStatus = Outlook.OlMeetingStatus.olMeeting

		With AppntmntItm
			.Start = g_objSchdl.StrtDtTm
			.Duration = g_objSchdl.Drtn
			.Subject = g_objSchdl.Sbjct
			.Location = g_LctnStrng(Indx)
			If g_objSchdl.RmdrVlu = CheckState.Checked Then
				.ReminderSet = True
				.ReminderOverrideDefault = True
				'If everything checks out, set the various text fields
				'and set the duration after which the event will be shown.
				If InStr(g_objSchdl.RmdrTm, "minutes") > 0 Then
					.ReminderMinutesBeforeStart = CInt(Left(g_objSchdl.RmdrTm, InStr(g_objSchdl.RmdrTm, " ")))
				ElseIf InStr(g_objSchdl.RmdrTm, "hour") > 0 Or _
				   InStr(g_objSchdl.RmdrTm, "hours") > 0 Then
					.ReminderMinutesBeforeStart = CInt(Left(g_objSchdl.RmdrTm, InStr(g_objSchdl.RmdrTm, " "))) * 60
				ElseIf InStr(g_objSchdl.RmdrTm, "day") > 0 Or _
				   InStr(g_objSchdl.RmdrTm, "days") > 0 Then
					.ReminderMinutesBeforeStart = CInt(Left(g_objSchdl.RmdrTm, InStr(g_objSchdl.RmdrTm, " "))) * 60 * 24
				ElseIf InStr(g_objSchdl.RmdrTm, "week") > 0 Or _
				  InStr(g_objSchdl.RmdrTm, "weeks") > 0 Then
					.ReminderMinutesBeforeStart = CInt(Left(g_objSchdl.RmdrTm, InStr(g_objSchdl.RmdrTm, " "))) * 60 * 24 * 7
				End If
			Else
				.ReminderOverrideDefault = False
			End If

			strMlBdy = ThisMailItem.Body

			' The body is unescaped and non-breaking spaces (Chr 160) are removed before the link
			' text below is matched.
			strMlBdy = UnEscape(strMlBdy)

			strMlBdy = Replace(strMlBdy, Chr(160), vbNullString, 1, -1, vbTextCompare)
			Select Case ThisMailItem.BodyFormat
				' For HTML and rich text, the plain Body carries HYPERLINK field text; for button
				' types 0 and 2, each configured link slot's field text is replaced with the bare
				' URL.
				Case Outlook.OlBodyFormat.olFormatHTML, Outlook.OlBodyFormat.olFormatRichText
					'we need to remove hyperlinks if the body is in HTML
					If g_Parameters.UseDsplyLogo = "0" Then
						TxtTDsply = g_Parameters.AltLogoTxt
					Else
						TxtTDsply = g_Parameters.DsplyTxt
					End If
					strMlBdy = Replace(strMlBdy, Environment.NewLine + Environment.NewLine, Environment.NewLine)
					For i = 0 To g_Max_Btn_Indx
						If CInt(CBButtonArray(CBB_INDX_TYP, i)) = 0 Or
						  CInt(CBButtonArray(CBB_INDX_TYP, i)) = 2 Then
							If CBButtonArray(CBB_INDX_L1_URL_ADRS, i) <> "" Then
								FllLnVrbls("L1", i, URLAdrs, TxtBfr, TxtAftr, TxtTDsply)
								strMlBdy = Replace(strMlBdy, "HYPERLINK " & Chr(34) & URLAdrs & Chr(34) & TxtAftr, URLAdrs, 1, -1, vbTextCompare)
							End If
							If CBButtonArray(CBB_INDX_L2_URL_ADRS, i) <> "" Then
								FllLnVrbls("L2", i, URLAdrs, TxtBfr, TxtAftr, TxtTDsply)
								strMlBdy = Replace(strMlBdy, "HYPERLINK " & Chr(34) & URLAdrs & Chr(34) & TxtAftr, URLAdrs, 1, -1, vbTextCompare)
							End If
						End If
					Next i
					' Adds a trailing slash to the logo link if it lacks one, so the replacement
					' below matches the logo's HYPERLINK text and removes it completely.
					If g_LogoLink Like "*/" Then
						strLogoUrl = g_LogoLink
					Else
						strLogoUrl = g_LogoLink + "/"
					End If
					strMlBdy = Replace(strMlBdy, "HYPERLINK " & Chr(34) & strLogoUrl & Chr(34), vbNullString, 1, -1, vbTextCompare)
			End Select
			.Body = strMlBdy

			' The appointment is saved to the calendar only when that option is checked; the .ics
			' file is written either way.
			If g_objSchdl.AdTClndr = CheckState.Checked Then .Save()

			objInv = AppntmntItm
			' 5 serves as the "no prompt shown" value that leads to attaching. MsgBox returns 1
			' for OK, which attaches nothing, and 2 for Cancel, which sets Cancel.
			a = 5
			On Error Resume Next
			Err.Clear()
			strInvPth = g_DataFolder + "\Invitation.ics"
			' 8 is Outlook's iCalendar save type, matching the .ics file name. Only the error
			' number tested next brings up the prompt; any other error is passed over by On Error
			' Resume Next.
			objInv.SaveAs(strInvPth, 8)
			If Err.Number = -2147467260 Then
				a = MsgBox("Message ID 6001 Creation of the calendar file has been aborted." + Environment.NewLine + _
				  "Select OK to send the email without a calendar file, select Cancel to return to the email.", MsgBoxStyle.OkCancel, "Collaboration Addin for Outlook")
			End If
			If a = 5 Then
				objAttch = ThisMailItem.Attachments.Add(strInvPth)
			ElseIf a = 2 Then
				Cancel = True
			End If
		End With
		On Error Resume Next
		objInv = Nothing
		AppntmntItm = Nothing
		objAttch = Nothing

	End Sub

	''' <summary>
	''' For "L1" or "L2", loads the URL and three text columns of button Indx from CBButtonArray and
	''' passes each through RplcVrbls with "Text". Any other Line value leaves the ByRef outputs
	''' unchanged.
	''' </summary>
	Public Sub FllLnVrbls(ByRef Line As String, ByRef Indx As Integer, ByRef URLAdrs As String, ByRef TxtBfr As String, ByRef TxtTDsply As String, ByRef TxtAftr As String)


		Select Case Line
			Case "L1"
				URLAdrs = CBButtonArray(CBB_INDX_L1_URL_ADRS, Indx)
				URLAdrs = RplcVrbls(URLAdrs, "Text")
				TxtBfr = CBButtonArray(CBB_INDX_L1_TXT_BFR, Indx)
				TxtBfr = RplcVrbls(TxtBfr, "Text")
				TxtAftr = CBButtonArray(CBB_INDX_L1_TXT_AFTR, Indx)
				TxtAftr = RplcVrbls(TxtAftr, "Text")
				TxtTDsply = CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, Indx)
				TxtTDsply = RplcVrbls(TxtTDsply, "Text")
			Case "L2"
				URLAdrs = CBButtonArray(CBB_INDX_L2_URL_ADRS, Indx)
				URLAdrs = RplcVrbls(URLAdrs, "Text")
				TxtBfr = CBButtonArray(CBB_INDX_L2_TXT_BFR, Indx)
				TxtBfr = RplcVrbls(TxtBfr, "Text")
				TxtAftr = CBButtonArray(CBB_INDX_L2_TXT_AFTR, Indx)
				TxtAftr = RplcVrbls(TxtAftr, "Text")
				TxtTDsply = CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, Indx)
				TxtTDsply = RplcVrbls(TxtTDsply, "Text")
		End Select

	End Sub

	''' <summary>
	''' Allows one schedule at a time. The first call creates g_objSchdl with the button's location,
	''' instance and index. A call from another button instance gets message 2004, and one from the
	''' same instance with a different index gets 2005; both reset g_LineChanges to 0.
	''' </summary>
	Public Sub DoSchdl(ByVal MyMailItem As Microsoft.Office.Interop.Outlook.MailItem, ByVal BtnInstncId As Integer, ByVal ThsHndl As Integer, ByVal UsingWordMail As Boolean, ByVal BtnIndx As Integer)
		Dim frmParHndl As Integer
		Dim msgboxtitle As String

		If g_objSchdl Is Nothing Then
			g_objSchdl = New clsSchdl

			With g_objSchdl
				.Lctn = (CBButtonArray(CBBIndxApntmntLctn, BtnIndx))
				.BtnInstncId = BtnInstncId
				.BtnIndx = BtnIndx
			End With

		End If

		If g_objSchdl.BtnInstncId = BtnInstncId Then
			If g_objSchdl.BtnIndx = BtnIndx Then
				' A new form is built only when FrmNw is set. Reopening the existing form instead
				' tags OK as REPLACE and Cancel as IGNORE, and enables Remove.
				If g_objSchdl.FrmNw Then
					m_frmSchdl = New frmSchdl
					g_objSchdl.FrmNw = False
				Else
					m_frmSchdl.cmdOK.Tag = "REPLACE"
					m_frmSchdl.cmdCncl.Tag = "IGNORE"
					m_frmSchdl.cmdRmv.Enabled = True
				End If
				m_frmSchdl.lblSbjct.Text = MyMailItem.Subject
				msgboxtitle = m_oApp.ActiveInspector.Caption
				' The inspector window handle is found by class name and caption before
				' ShowDialog, so focus can go back to it once the dialog closes.
				frmParHndl = FindWindow("rctrl_renwnd32", msgboxtitle)
				m_frmSchdl.ShowDialog()
				SetForegroundWindow(frmParHndl)
				' Clearing g_objSchdl when Unld is set lets the next call start a fresh schedule.
				If g_objSchdl.Unld Then
					g_objSchdl = Nothing
				End If
			Else
				MsgBoxMsg("Message ID 2005 - Only one Schedule Button can be used on an E-Mail." + vbCrLf + _
					  "Open the current Schedule Button and select Remove, or Send the E-Mail, or Close the E-Mail.", vbInformation)
				g_LineChanges = 0
			End If
		Else
			MsgBoxMsg("Message ID 2004 - Another E-mail is using the Schedule Function." + Environment.NewLine + _
				  "Send or Close the other E-Mail and try again.", vbInformation)
			g_LineChanges = 0
		End If

	End Sub

End Module
