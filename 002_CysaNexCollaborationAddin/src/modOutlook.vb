' Builds the Office ribbon XML for Outlook's compose, appointment and explorer windows from the
' button table ParametersINI.CBButtonArray, and carries out what those buttons do to the open
' item. GetRibbonXML either takes tabs from a custom XML file through getCstmRbn or assembles them
' with GetGroups, which asks GetBtns for each group's buttons by bit mask. HndlBtnClck dispatches
' a click by button type, runs DoSchdl or DoWD, expands #...# placeholders through RplcVrbls and
' then edits the item's body, subject, recipients and location. Pending per-item state sits in
' g_objSchdl, g_objWD and the g_LctnStrng slots, and the send and close handlers clear it when the
' matching item is sent or closed.
Option Compare Text
Imports System.Text
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection

Imports Microsoft.Win32
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Word = Microsoft.Office.Interop.Word
Imports Office = Microsoft.Office.Core

''' <summary>
''' Option Compare Text at the top makes = between strings in this module ignore case, so tests such
''' as LineNumber = "L1" or the logo path match in HidePaperClipMail accept any casing;
''' String.Contains calls are not affected and stay case-sensitive.
''' </summary>
Module modOutlook
    Private Const modOutlook_marker As String = "^*|modOutlook.bas,$Revision: 125 $,$Date: 12/28/15 7:14p $|"
    
#Region "Message Box Module Level Variables"
    Public g_MyItmCls As Integer
    Public g_OECmdBrNm As String
    Public g_WECmdBrNm As String

    Public g_CntrlBtn As Boolean
    Public Const g_CntrlBtnName As String = "RENRAVELCollabCntrl"

    ''' <summary>
    ''' Mirror Outlook's OlBodyFormat numbers; HndlBtnClck tests MailItem.BodyFormat against the
    ''' literals 1 and 3 for plain and rich text and treats every other value as HTML.
    ''' </summary>
    Public Const g_olFormatPlain As Integer = 1
    Public Const g_olFormatHTML As Integer = 2
    Public Const g_olFormatRichText As Integer = 3

    ''' <summary>
    ''' Reset to "" by each send and close handler in this module.
    ''' </summary>
    Public g_StaticBdy As String

    Enum BdyTyp
        Eml = 0
        Apntmnt = 1
    End Enum
    ''' <summary>
    ''' Read by HndlBtnClck, where False together with strRgstrDAA "0" brings up the activation
    ''' dialog, and by AreLogosValid, which only switches to the display logo when it is True.
    ''' </summary>
    Public g_RegMode As Boolean
    ''' <summary>
    ''' Each holds the pending result for one item at a time, and Nothing means nothing is pending.
    ''' RplcVrbls reads them for placeholders, and the send and close handlers set them back to
    ''' Nothing only when the item matches, either through the "Sched" or "WD" user property or
    ''' through BtnInstncId.
    ''' </summary>
    Public g_objSchdl As clsSchdl
    Public g_objWD As clsWD

    Public Const g_SchdlIndx As Integer = 0
    Public Const g_WDIndx As Integer = 1

    ''' <summary>
    ''' Values for g_LineChanges. HndlBtnClck sets g_ADD before calling the helpers and afterwards
    ''' tests the literals 1, 2 and 3 to append, swap or remove location text, while 0 skips every
    ''' body, subject and location edit.
    ''' </summary>
    Public Const g_NONE As Integer = 0
    Public Const g_ADD As Integer = 1
    Public Const g_CHANGE As Integer = 2
    Public Const g_DELETE As Integer = 3

    ''' <summary>
    ''' SetWindowPos is called only by SetTopmostWindow; window handles are passed as 32-bit Integer
    ''' values.
    ''' </summary>
    Public Declare Function FindWindow Lib "USER32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function SetWindowPos Lib "USER32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Public g_WndwIndx(1, 14) As Integer
    Public g_LineChanges As Integer = 0

	Public g_MlItmIndx As Integer
	''' <summary>
	''' Eight rows by fifteen item slots; GetMlIndxByHndl searches row g_WrdIndx (5) for a handle to
	''' find a slot.
	''' </summary>
	Public g_BtnInstncMlItm(7, 14) As Long
	''' <summary>
	''' One location string per item slot, 0 to 14. For mail, HndlBtnClck appends " | " plus the
	''' location text here instead of writing the item's Location, and HndlMlSnd and HndlMlCls reset
	''' the slot to "".
	''' </summary>
	Public g_LctnStrng(14) As String
    Public Const g_WrdIndx As Integer = 5
#End Region

#Region "Ribbon Routines"
    ''' <summary>
    ''' Returns the complete customUI document for one Outlook ribbon ID, or "" when there is
    ''' nothing to add or a text key is missing. Only the three ribbon IDs in the Select add
    ''' content, so any other ID yields "". For each of them a custom ribbon file wins over
    ''' generated tabs, and the explorer also gets a backstage tab on version 14 and later.
    ''' </summary>
    Public Function GetRibbonXML(ByVal RbnID As String) As String
        Dim strXMLFrgmnt As String = ""
        Dim strXMLFile As String = ""
        Dim strEMailTab As String = ""
        Dim strEMailGrps As String = ""
        Dim strEMailCstmGrps As String = ""
        Dim strAtScl As String = ""
        Dim strCstmRbn As String = ""
        Dim strAptTab As String = ""
        Dim strAptGrps As String = ""
        Dim strAptCstmGrps As String = ""
        Dim strStartTab As String = ""
        Dim strCalTab As String = ""
        Dim strExplrCstmGrps As String = ""
        Dim strGrps As String = ""
        Dim strGrp1 As String = ""
        Dim strGrp2 As String = ""
        Dim strGrp3 As String = ""
        Dim strBtns As String = ""
        Dim strBtn As String = ""
        Dim strEmlTb As String = ""
        Dim strAptTb As String = ""
        Dim strExplrTb As String = ""
        Dim strXMLNmsp As String = ""
        Dim strCstmRbn1 As String = ""
        Dim strStartGrp As String = ""
        Dim strCalGrp As String = ""
        Dim strBackstage As String = ""
        Dim strRbnTbs As String = ""
        Dim strRbns As String = ""

        strStartTab = String.Empty
        strCalTab = String.Empty
        strEMailGrps = String.Empty
        strEMailCstmGrps = String.Empty
        strEmailTab = String.Empty
        strEmlTb = String.Empty
        strAptTab = String.Empty
        strAptTb = String.Empty
        strAptGrps = String.Empty
        strAptCstmGrps = String.Empty
        strStartGrp = String.Empty
        strCalGrp = String.Empty
        strBtn = String.Empty
        strExplrCstmGrps = String.Empty

        strCstmRbn1 = ""
        strAtScl = ""
        strCstmRbn = ""

        Dim strDLLCmpltVrsn As String = ""

		strDLLCmpltVrsn = String.Empty

		' Version 14 and later use the 2009 schema, which allows backstage, and splice strAtScl
		' into each group label. strAtScl closes the label quote itself and leaves one open for
		' the closing quote GetGroups adds: label text "Tools" becomes label="Tools "
		' autoScale="true">, with a trailing space inside the label.
		If g_OLVrsn >= 14 Then
			strXMLNmsp = "http://schemas.microsoft.com/office/2009/07/customui"
			strAtScl = " "" autoScale=""true"
		Else
			strAtScl = ""
			strXMLNmsp = "http://schemas.microsoft.com/office/2006/01/customui"
		End If

        Try
			Select Case RbnID
				Case "Microsoft.Outlook.Mail.Compose"
					' getCstmRbn hands back only the text between <tabs> and </tabs> of the file,
					' so the file's tabs replace both the built-in tab groups and the custom tab
					' for this ribbon.
					If getCstmRbn("RbnEMail", strCstmRbn) Then
						strEMailTab = strCstmRbn
					Else
						' The first call fills groups on the built-in tab named by idMso; the
						' second builds a separate custom tab labelled with CstmTbLbl. An empty
						' result leaves that tab out entirely.
						strEMailGrps = GetGroups("EmlHmGrp", strAtScl, "EmailHome")
						If strEMailGrps <> String.Empty Then
							strEmailTab = "<tab idMso=""TabNewMailMessage"">" & strEMailGrps & "</tab>"
						End If
						strEMailCstmGrps = GetGroups("EmlCstmGrp", strAtScl, "EmailCustom")
						If strEMailCstmGrps <> String.Empty Then
							strEmlTb = "<tab id=""EmlCstmTb"" label=""" & g_colUITextValues.getTextString("CstmTbLbl") & """>" & strEMailCstmGrps & "</tab>"
						End If
					End If

				Case "Microsoft.Outlook.Appointment"
					If getCstmRbn("RbnAppointment", strCstmRbn) Then
						strAptTab = strCstmRbn
					Else
						strAptGrps = GetGroups("AptHmGrp", strAtScl, "AppointmentHome")
						If strAptGrps <> String.Empty Then
							strAptTab = "<tab idMso=""TabAppointment"">" & strAptGrps & "</tab>"
						End If
						strAptCstmGrps = GetGroups("AptCstmGrp", strAtScl, "AppointmentCustom")
						If strAptCstmGrps <> String.Empty Then
							strAptTb = "<tab id=""AptCstmTb"" label=""" & g_colUITextValues.getTextString("CstmTbLbl") & """>" & strAptCstmGrps & "</tab>"
						End If
					End If

				Case "Microsoft.Outlook.Explorer"
					If getCstmRbn("RbnExplorer", strCstmRbn) Then
						strStartTab = strCstmRbn
					Else
						' Explorer tabs are generated only when RbnExplr is "1". Each OpenEmail
						' setting chooses between the Eml and Apt group prefixes, and those
						' prefixes later decide in CreateInspector whether a click opens a new
						' mail or a new appointment.
						If ParametersINI.g_Parameters.RbnExplr = "1" Then
							If CInt(ParametersINI.g_Parameters.InboxOpenEmail) > 0 Then
								strStartGrp = "InbxEmlHmGrp"
							Else
								strStartGrp = "InbxAptHmGrp"
							End If
							strGrps = GetGroups(strStartGrp, strAtScl, "InboxHome")
							If strGrps <> String.Empty Then
								strStartTab = "<tab idMso=""TabMail"">" & strGrps & "</tab>"
							End If

							If CInt(ParametersINI.g_Parameters.CalendarOpenEmail) > 0 Then
								strCalGrp = "ClndrEmlHmGrp"
							Else
								strCalGrp = "ClndrAptHmGrp"
							End If

							strGrps = GetGroups(strCalGrp, strAtScl, "CalendarHome")
							If strGrps <> String.Empty Then
								strCalTab = "<tab idMso=""TabCalendar"">" & strGrps & "</tab>"
							End If
							' strCalGrp is reused here to hold the explorer custom group prefix.
							If CInt(ParametersINI.g_Parameters.ExplorerCustomOpenEmail) > 0 Then
								strCalGrp = "ExplrEmlCstmGrp"
							Else
								strCalGrp = "ExplrAptCstmGrp"
							End If

							strExplrCstmGrps = GetGroups(strCalGrp, strAtScl, "ExplorerCustom")
							If strExplrCstmGrps <> String.Empty Then
								strExplrTb = "<tab id=""ExplrCstmTb"" label=""" & g_colUITextValues.getTextString("CstmTbLbl") & """>" & strExplrCstmGrps & "</tab>"
							End If
						End If
					End If

					' The backstage tab is built for the explorer only, and also when a custom
					' ribbon file supplied the explorer tabs. With UseINI "1" the labels come
					' straight from the INI values and the preferences label is the fixed word
					' "Customize".
					If g_OLVrsn >= 14 Then
						Dim pCstmTbLbl As String
						Dim pLngCptn As String
						Dim pCstmzStngsGrpLbl As String
						If ParametersINI.g_Parameters.UseINI = "1" Then
							pCstmTbLbl = ParametersINI.g_Parameters.CstmTbLbl
							pLngCptn = ParametersINI.g_Parameters.UI_Text_Language
							pCstmzStngsGrpLbl = "Customize"
						Else
							pCstmTbLbl = g_colUITextValues.getTextString("CstmTbLbl")
							pLngCptn = g_colUITextValues.getTextString("SelectUILanguage")
							pCstmzStngsGrpLbl = g_colUITextValues.getTextString("Preferences")
						End If

						' Office resolves getItemCount, onAction and the other callback attributes
						' by method name, so these strings must stay in step with the names of the
						' callback methods.
						strCstmRbn1 = "<backstage>" & _
								"<tab id=""RenravelTab"" " & _
									"label=""" & ParametersINI.g_Parameters.OptnCptn & """ >" & _
								"<firstColumn>" & _
									"<group id=""FunctionGroup"" " & _
										"label=""" & pCstmTbLbl & """  >" & _
											"<topItems>" & _
												"<dropDown id = ""LanguageBtn"" " & _
													"label=""" & pLngCptn & """    " & _
													"getItemCount=""GetLanguageItemCount"" " & _
													"getSelectedItemIndex =""GetSelectedLanguageItemIndex""     " & _
													"getItemLabel=""GetLanguageItemLabel""    " & _
													"onAction=""RbnBtnUILanguageClck"" /> " & _
												 "<button id=""RENRAVELCnfgrtn"" " & _
													"label=""" & pCstmzStngsGrpLbl & """  " & _
													"onAction=""Cnfgrtn_OnClick""/>" & _
											"</topItems>" & _
									"</group>" & _
								"</firstColumn>" & _
								"</tab>" & _
							"</backstage>"

					End If
				End Select

			' Tabs join in a fixed order; for a given ribbon ID only that case's variables are
			' filled and the rest stay "".
			strRbnTbs = strEMailTab & strEmlTb & strAptTab & strAptTb & strStartTab & strCalTab & strExplrTb
			If strRbnTbs <> "" Then
				strRbns = "<ribbon>" & _
				"<tabs>" & strEMailTab & strEmlTb & strAptTab & strAptTb & strStartTab & strCalTab & strExplrTb & "</tabs>" & _
				"</ribbon>"
			End If

			' customUI is emitted only when there is a ribbon or a backstage part; loadImage and
			' onLoad name the image and load callbacks.
			If strRbns & strCstmRbn1 <> "" Then
				strXMLFile = "<customUI xmlns=""" & strXMLNmsp & """ loadImage=""loadImage"" onLoad=""Ribbon_OnLoad"">" & _
					strRbns & strCstmRbn1 & _
				 "</customUI>"
			End If
		Catch kexc As System.Collections.Generic.KeyNotFoundException
			' Only a missing text key is caught here; it is logged both through LogException and
			' appended to g_strLogFile, and the whole ribbon becomes "". Other exceptions reach
			' the caller.
			LogException(kexc, "KeyNotFoundException", False)
			My.Computer.FileSystem.WriteAllText(g_strLogFile, vbCrLf & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": GetRibbonXML" & vbCrLf & kexc.ToString(), True)
			strXMLFile = ""
		End Try
        ' strAtScl is already "" below version 14, so this only strips autoScale attributes that
        ' arrived from a custom ribbon file, and only for version 12 and earlier.
        If g_OLVrsn <= 12 And strXMLFile <> "" Then
            strXMLFile = Replace(strXMLFile, "autoScale=""true""", "")
        End If
        GetRibbonXML = strXMLFile

    End Function

    ''' <summary>
    ''' Builds up to three groups for one tab. strTab names an integer parameter used as a bit mask:
    ''' bit 1 enables group 1, bit 2 group 2 and bit 4 group 3. With mask 5 and GrpId "EmlHmGrp",
    ''' groups "EmlHmGrp1" and "EmlHmGrp3" are built, each with the buttons GetBtns returns for that
    ''' bit. A group without buttons is dropped, and "" comes back when all are.
    ''' </summary>
    Public Function GetGroups(ByVal GrpId As String, ByVal AtScl As String, ByVal strTab As String) As String
		Dim strGrps As String = String.Empty
		Dim strGrp1 As String = String.Empty
		Dim strGrp2 As String = String.Empty
		Dim strGrp3 As String = String.Empty
		Dim strBtns As String = String.Empty
		Dim strFullGrpId As String
		Dim lngThsTbMsk As Integer


		lngThsTbMsk = ParametersINI.g_Parameters.GetIntParameterByKey(strTab)

		If (lngThsTbMsk And 1) > 0 Then
			strFullGrpId = GrpId & "1"
			strBtns = GetBtns(1, strFullGrpId)
			If strBtns <> String.Empty Then
				strGrp1 = "<group id=""" & strFullGrpId & """ " & "label=""" & g_colUITextValues.getTextString("Group1Label") & AtScl & """>" & strBtns & "</group >"
			End If
		End If
		If (lngThsTbMsk And 2) > 0 Then
			strFullGrpId = GrpId & "2"
			strBtns = GetBtns(2, strFullGrpId)
			If strBtns <> String.Empty Then
				strGrp2 = "<group id=""" & strFullGrpId & """ " & "label=""" & g_colUITextValues.getTextString("Group2Label") & AtScl & """>" & strBtns & "</group >"
			End If
		End If
		If (lngThsTbMsk And 4) > 0 Then
			strFullGrpId = GrpId & "3"
			strBtns = GetBtns(4, strFullGrpId)
			If strBtns <> String.Empty Then
				strGrp3 = "<group id=""" & strFullGrpId & """ " & "label=""" & g_colUITextValues.getTextString("Group3Label") & AtScl & """>" & strBtns & "</group >"
			End If
		End If
		If strGrp1 & strGrp2 & strGrp3 <> String.Empty Then
			strGrps = strGrp1 & strGrp2 & strGrp3
		End If

		Return strGrps

    End Function

    ''' <summary>
    ''' Msk is a single group bit, so (Msk And mask) = Msk holds when the button's SHW_BTN mask
    ''' contains that bit; a mask of 6, for example, puts a button in groups 2 and 3. Type 1 buttons
    ''' are never placed in group 2, type 5 becomes a profile drop-down and every other type a
    ''' standard button. Rows 0 to g_Max_Btn_Indx are scanned.
    ''' </summary>
    Public Function GetBtns(ByVal Msk As Integer, ByVal BtnId As String) As String
        Dim strBtns As String = ""
        Dim ndx As Integer

        Try
            For ndx = 0 To g_Max_Btn_Indx
                If (Msk And CInt(ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, ndx))) = Msk Then
                    If Not (Msk = 2 AndAlso CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, ndx)) = 1) Then
                        If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, ndx)) = 5 Then
                            strBtns &= CrtProfileBtn(ndx, BtnId)
                        Else
                            strBtns &= CrtStndrdBtn(ndx, BtnId)
                        End If
                    End If
                End If
            Next
			' Any group with at least one button gets an Activate button, whose visibility is left
			' to the RgstrBtnVsbl callback.
			If strBtns <> "" Then
				strBtns &= "<button id=""" & BtnId & "BtnRgstr"" " &
							"label=""Activate"" " &
							"getVisible=""RgstrBtnVsbl"" " &
							"tag=""Register"" " &
							"screentip=""Activate this Addin"" " &
							"size=""normal"" " &
							"onAction=""RbnBtnRgstrClck"" " &
						   "/>"
			End If
		Catch e As Exception
            ' A non-numeric cell makes CInt throw; the error is appended to the log and the
            ' buttons collected so far come back without the Activate button.
            My.Computer.FileSystem.WriteAllText(g_strLogFile, vbCrLf & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": ModOutlook.GetBtns" & e.ToString(), True)
        End Try
        Return strBtns
    End Function

    ''' <summary>
    ''' Returns one ribbon button for row i. Its id is BtnId &amp; "Btn" &amp; i &amp; "Std", e.g.
    ''' "EmlHmGrp1Btn3Std" for row 3, and its tag carries i so the click callback can find the row
    ''' again; the image name is "btn3". Label and screentip come from the INI columns when UseINI
    ''' is "1", else from the text keys "strButton3Label" and "strButton3ToolTip", and both end with
    ''' a space.
    ''' </summary>
    Private Function CrtStndrdBtn(ByVal i As Integer, ByVal BtnId As String) As String
        Dim BtnLbl As String = ""
        Dim BtnTltpTxt As String = ""
        Dim strBtn As String = ""

        If ParametersINI.g_Parameters.UseINI = "1" Then
            BtnLbl = ParametersINI.CBButtonArray(CBB_INDX_CPTN, i)
            BtnTltpTxt = ParametersINI.CBButtonArray(CBB_INDX_TLTP, i)
        Else
            BtnLbl = g_colUITextValues.getTextString("strButton" & i & "Label")
            BtnTltpTxt = g_colUITextValues.getTextString("strButton" & i & "ToolTip")
        End If

        strBtn = "<button id=""" & BtnId & "Btn" & i & "Std" & _
               """ label=""" & BtnLbl & " " & _
               """ tag=""" & i & _
               """ screentip=""" & BtnTltpTxt & " " & _
               """ size=""normal"" onAction=""RbnBtnClck"" " & _
               "getVisible=""ShowButton"" " & _
               "image=""btn" & i & """ />"

        Return strBtn
    End Function

    ''' <summary>
    ''' Same id, tag, label and screentip rules as CrtStndrdBtn, but emits a drop-down whose items
    ''' come from the GetItem callbacks, uses the fixed image "btnPrfl" and reports selections to
    ''' RbnBtnAdmClck.
    ''' </summary>
    Private Function CrtProfileBtn(ByVal i As Integer, ByVal BtnId As String) As String
        Dim strBtn As String = ""
        Dim BtnLbl As String
        Dim BtnTltpTxt As String

        If ParametersINI.g_Parameters.UseINI = "1" Then
            BtnLbl = ParametersINI.CBButtonArray(CBB_INDX_CPTN, i)
            BtnTltpTxt = ParametersINI.CBButtonArray(CBB_INDX_TLTP, i)
        Else
            BtnLbl = g_colUITextValues.getTextString("strButton" & i & "Label")
            BtnTltpTxt = g_colUITextValues.getTextString("strButton" & i & "ToolTip")
        End If

        strBtn = "<dropDown id = """ & BtnId & "Btn" & i & "Std" & _
               """ label=""" & BtnLbl & " " & _
                """ getItemCount=""GetItemCount"" " & _
                "getSelectedItemIndex =""GetSelectedItemIndex"" " & _
                " getItemID=""GetItemID"" " & _
                "getItemLabel=""GetItemLabel"" " & _
                "  tag=""" & i & _
               """ screentip=""" & BtnTltpTxt & " " & _
               """ onAction=""RbnBtnAdmClck"" " & _
               "getVisible=""ShowButton"" " & _
               "image=""btnPrfl"" />"

        Return strBtn
    End Function

#End Region

#Region "Handle Button Click"

	''' <summary>
	''' Runs one ribbon button against the item in the active inspector. The button's TYP column
	''' decides: 3 goes to HndlCstmBtnClick, 4 opens setup, and every other type edits the open
	''' appointment or mail.
	''' </summary>
	Public Sub HndlBtnClck(ByVal BtnIndx As Integer, ByVal InstncID As Integer, Optional ByVal ProfileName As String = "")
		Dim bdyIndx As Integer
		Dim intSchdlDefault As Integer
		Dim lngMlItm As Integer
		Dim MyAppointmentItem As Outlook.AppointmentItem = Nothing
		Dim MyMailItem As Outlook.MailItem = Nothing
		Dim BdyTxt As String = ""
		Dim strLnkNm As String = ""
		Dim strLogoHndl As String = ""
		Dim strBdyTxt As String = ""
		Dim strLogoTxt As String = ""
		Dim strAltTxt As String = ""
		Dim strSep As String = ""
		Dim strLogoImgTxt As String = ""
		Dim strCSPName As String = ""
		Dim ctlTmp As Outlook.UserProperty = Nothing
		Dim strMlSvItem As String = String.Empty
		Dim strRndmTxt As String = String.Empty
		Dim arr() As String = Nothing
		Dim strMsgEditor As New System.Text.StringBuilder()
		Dim WdDoc As Word.Document = Nothing
		Dim strMsg As String = ""
		Dim strLnNm1 As String = ""
		Dim strLnNm2 As String = ""
		Dim MySecondItem As String = ""
		Dim MyNewItem As String = ""
		Dim lngBtnType As Integer
		Dim blnWrd As Boolean = False
		Dim objCalItm As Outlook.Inspector = Nothing

		Dim frmSetup As frmAdminSetup
		Dim objUnRgstrd As frmUnrgstrd
		' Static, so the last location text added by a type 2 (LastWDLctn) or type 1
		' (LastStrddLctn) button survives between clicks; change and delete passes look it up to
		' replace or remove it. The values are shared by all items rather than kept per item.
		Static LastStrddLctn As String = ""
		Static LastWDLctn As String = ""

		lngBtnType = ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)

		If lngBtnType = 3 Then
			HndlCstmBtnClick(BtnIndx, InstncID)
		ElseIf lngBtnType = 4 Then
			' ShwPrflBtn above 0 shows the admin setup form modally; otherwise the setup routine
			' runs and HndlCstmPstStUpFrm follows with g_Cancel.
			If CInt(ParametersINI.g_Parameters.ShwPrflBtn) > 0 Then
				frmSetup = New frmAdminSetup
				frmSetup.ShowDialog()
			Else
                modStUp.HndlStUpBtn_Click(False)
                HndlCstmPstStUpFrm(g_Cancel)
            End If
		Else
			BtnStrt(BtnIndx, InstncID)
			' Open Hidden Windows, if needed: HndlMlSnd acts on an item that has these properties.
			If lngBtnType = 1 Then
				If g_objSchdl Is Nothing Then AddProperty("Sched")
			ElseIf lngBtnType = 2 Then
				If g_objWD Is Nothing Then AddProperty("WD")
			End If
			' Set before DoSchdl or DoWD run; the later If g_LineChanges tests read whatever value
			' is left, and 0 skips all edits of the item.
			g_LineChanges = g_ADD

			' From version 12 on the Word path is always taken; earlier versions take it only for
			' a MailItem in a Word-mail inspector, and any error while checking falls back to the
			' plain or HTML editors.
			If g_OLVrsn >= 12 Then
				blnWrd = True
				intSchdlDefault = 0
			ElseIf m_olInspector.IsWordMail = True Then
				Try
					If TypeOf m_olInspector.CurrentItem Is Outlook.MailItem Then
						blnWrd = True
					End If
				Catch
					blnWrd = False
				End Try
			End If

			' These globals are filled by AreLogosValid, which picks the logo image, link and
			' text.
			strLogoHndl = g_LogoImg ' Logo Image
			strBdyTxt = g_LogoTxt
			strLnkNm = g_LogoLink
			strAltTxt = g_colUITextValues.getTextString("AltMsgTxt")
			strSep = g_colUITextValues.getTextString("SeparatorTxt")

			strCSPName = ParametersINI.g_Parameters.CSPName

			strMlSvItem = ParametersINI.CBButtonArray(CBB_INDX_SBJCT, BtnIndx)

			' No logo configured leaves the handle empty, which the body editors skip.
			If strLogoHndl <> "" Then strLogoHndl = g_DataFolder & "\" & strLogoHndl

			Dim strURL As String = ""
			Dim inspectorCaption As String = ""

			' Shown on every click while unregistered until the user ticks chkRgstrDAA; its
			' CheckState is stored as "0" when unchecked and as another digit otherwise, and the
			' parameters are written at once, so a ticked box stops the dialog. And evaluates both
			' conditions every time.
			If Not g_RegMode And ParametersINI.g_Parameters.strRgstrDAA = "0" Then
				objUnRgstrd = New frmUnrgstrd
				' The upgrade line is added only when CSPName equals the fixed name in the code;
				' any other name gets no link text.
				If strCSPName = "RENRAVEL Technologies, Inc." Then
					strURL = "You can get an Upgrade Key at " & ParametersINI.g_Parameters.CSPWebSite & "/" & ParametersINI.g_Parameters.RgstrtnPg & Environment.NewLine & Environment.NewLine
				Else
					strURL = ""
				End If
				objUnRgstrd.lblMsg.Text = "Select the Activate Button in the Ribbon to activate this add-in. Once activated, you can add your Logo/Link to emails and meeting invitations." & _
				 Environment.NewLine & Environment.NewLine & strURL
				objUnRgstrd.pctrLgo.Visible = True
				objUnRgstrd.chkRgstrDAA.Visible = True
				objUnRgstrd.txtKey.Visible = False
				objUnRgstrd.lblKey.Visible = False
				objUnRgstrd.cmdRgstr.Visible = False
				objUnRgstrd.cmdCntn.Visible = True

				objUnRgstrd.ShowDialog()

				ParametersINI.g_Parameters.strRgstrDAA = objUnRgstrd.chkRgstrDAA.CheckState

				objUnRgstrd.Close()
				ParametersINI.g_Parameters.Write()

			End If
			' Each line is the text-before column and, when DO_URL is "1", the URL and text-after
			' columns joined with single spaces: "Dial", "U" and "now" give "Dial U now".
			strLnNm1 = ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, BtnIndx)
			If ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, BtnIndx) = "1" Then
				strLnNm1 = strLnNm1 & " " & ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, BtnIndx) & " " & ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, BtnIndx)
			End If

			strLnNm2 = ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, BtnIndx)
			If ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, BtnIndx) = "1" Then
				strLnNm2 = strLnNm2 & " " & ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, BtnIndx) & " " & ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, BtnIndx)
			End If
			' Location text from the button row; for a mail item with a type 1 button it is
			' replaced below by g_objSchdl.Lctn.
			MySecondItem = ParametersINI.CBButtonArray(CBBIndxApntmntLctn, BtnIndx)

			If TypeOf m_oApp.ActiveInspector.CurrentItem Is Outlook.AppointmentItem Then
				MyAppointmentItem = DirectCast(m_oApp.ActiveInspector.CurrentItem, Outlook.AppointmentItem)

				' The CSP property is stamped once and left as it is on later clicks.
				If MyAppointmentItem.UserProperties("CSP") Is Nothing Then
					AddItemProperty("CSP", MyAppointmentItem, strCSPName)
				End If


				lngBtnType = ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)

				' On an appointment only type 2 runs a helper (DoWD); DoSchdl runs only for mail
				' items.
				If lngBtnType = 2 Then
					DoWD(InstncID, Nothing, blnWrd, BtnIndx)
				End If

				' Placeholders are expanded after the helper ran, so the values it left in
				' g_objSchdl and g_objWD are picked up by RplcVrbls.
				If g_LineChanges Then
					strLnNm1 = RplcVrbls(strLnNm1, "Text")
					strLnNm2 = RplcVrbls(strLnNm2, "Text")
					MySecondItem = RplcVrbls(MySecondItem, "Text")
					strMlSvItem = RplcVrbls(strMlSvItem, "Text")

					If blnWrd Then

						objCalItm = MyAppointmentItem.GetInspector

						WdDoc = CType(objCalItm.WordEditor, Word.Document)

						' Without a Word editor the body is edited as plain text. With one,
						' EditWordBody is told by its last argument whether the item is an
						' appointment (1) or a mail (0), and HidePaperClip then hides the logo
						' attachment.
						If WdDoc Is Nothing Then

							'we must use the default html editor if we do not have a word inspector window
							BdyTxt = MyAppointmentItem.Body
							ModOL2003.EditTextBody(BdyTxt, strSep, strAltTxt, strBdyTxt, strLnNm1, strLnNm2, lngBtnType, BtnIndx)
							MyAppointmentItem.Body = BdyTxt
						Else
							EditWordBody(WdDoc, bdyIndx, BtnIndx, strSep, strLnNm1, strLnNm2, strLogoHndl, strLnkNm, strBdyTxt, strLogoTxt, strAltTxt, strLogoImgTxt, lngBtnType, 1)
							HidePaperClip(MyAppointmentItem)
						End If
					Else
						'only format in plain text as we do not support RTF
						BdyTxt = MyAppointmentItem.Body
						ModOL2003.EditTextBody(BdyTxt, strSep, strAltTxt, strBdyTxt, strLnNm1, strLnNm2, lngBtnType, BtnIndx)

						MyAppointmentItem.Body = BdyTxt

					End If
					' The subject gets the SBJCT text appended after a space unless it already
					' contains it, so "Review" plus "[Call]" gives "Review [Call]" and a second
					' click leaves that alone. Contains here is case-sensitive.
					If Not String.IsNullOrEmpty(strMlSvItem) Then
						'need a form of TAB or conditional formatting to address a collab bug
						If MyAppointmentItem.Subject Is Nothing Then SendKeys.SendWait("{TAB}")
						If MyAppointmentItem.Subject Is Nothing Then
							MyAppointmentItem.Subject = strMlSvItem
						Else
							If Not MyAppointmentItem.Subject.Contains(strMlSvItem) Then MyAppointmentItem.Subject = MyAppointmentItem.Subject & " " & strMlSvItem
						End If
					End If

					' Recipients listed in the current profile are added through
					' addProfileRecipients.
					If Not String.IsNullOrEmpty(g_objCurrentProfile.RecipientList) Then
						addProfileRecipients(MyAppointmentItem)
					End If

					' Appointment locations are edited in place. Mode 1 appends with " | " unless
					' the text is already there, ignoring case, so "Room 4" plus "Bridge" gives
					' "Room 4 | Bridge", and an empty location takes the text alone. Mode 2
					' replaces every occurrence of LastWDLctn with the new text and mode 3 removes
					' them; both work from LastWDLctn whatever the button type.
					If Not String.IsNullOrEmpty(MySecondItem) Then
						'need a form of TAB or conditional formatting to address a collab bug
						If MyAppointmentItem.Location Is Nothing Then SendKeys.SendWait("{TAB}")
						If g_LineChanges = 1 Then
							If InStr(MyAppointmentItem.Location, MySecondItem, CompareMethod.Text) = 0 Then
								If Trim(MyAppointmentItem.Location) = "" Then
									MyAppointmentItem.Location = MySecondItem
								Else
									MyAppointmentItem.Location = Trim(MyAppointmentItem.Location) & " | " & MySecondItem
								End If
								If lngBtnType = 2 Then
									LastWDLctn = MySecondItem
								End If
							End If
						ElseIf g_LineChanges = 2 Then
							MyAppointmentItem.Location = Replace(MyAppointmentItem.Location, LastWDLctn, MySecondItem, 1, -1, CompareMethod.Text)
							LastWDLctn = MySecondItem
						ElseIf g_LineChanges = 3 Then
							MyAppointmentItem.Location = Replace(MyAppointmentItem.Location, LastWDLctn, "", 1, -1, CompareMethod.Text)
							LastWDLctn = ""
						End If
					End If
				End If

			ElseIf TypeOf m_oApp.ActiveInspector.CurrentItem Is Outlook.MailItem Then
				MyMailItem = DirectCast(m_oApp.ActiveInspector.CurrentItem, Outlook.MailItem)
				' BodyFormat 1 (plain) and 3 (rich text) are edited as text through Body; any
				' other value goes through HTMLBody and EditHTMLBody, which also receives the
				' item.
				bdyIndx = MyMailItem.BodyFormat
				lngBtnType = ParametersINI.CBButtonArray(CBB_INDX_TYP, BtnIndx)

				' For a type 1 button the scheduling location replaces the configured location
				' text whenever DoSchdl left a g_objSchdl.
				If lngBtnType = 1 Then
					DoSchdl(MyMailItem, InstncID, intSchdlDefault, True, BtnIndx)
					If Not g_objSchdl Is Nothing Then
						MySecondItem = g_objSchdl.Lctn
					End If
				ElseIf lngBtnType = 2 Then
					DoWD(InstncID, intSchdlDefault, True, BtnIndx)
				End If
				If g_LineChanges Then
					strLnNm1 = RplcVrbls(strLnNm1, "Text")
					strLnNm2 = RplcVrbls(strLnNm2, "Text")
					MySecondItem = RplcVrbls(MySecondItem, "Text")
					strMlSvItem = RplcVrbls(strMlSvItem, "Text")

					If blnWrd Then

						objCalItm = MyMailItem.GetInspector

						WdDoc = CType(objCalItm.WordEditor, Word.Document)

						If WdDoc Is Nothing Then
							'we must use the default html editor if we do not have a word inspector window
							If bdyIndx = 1 Or bdyIndx = 3 Then
								BdyTxt = MyMailItem.Body
								ModOL2003.EditTextBody(BdyTxt, strSep, strAltTxt, strBdyTxt, strLnNm1, strLnNm2, lngBtnType, BtnIndx)
								MyMailItem.Body = BdyTxt
							Else
								BdyTxt = MyMailItem.HTMLBody
								ModOL2003.EditHTMLBody(BdyTxt, strSep, strLogoTxt, strLogoImgTxt, strAltTxt, strLogoHndl, strBdyTxt, strLnkNm, BtnIndx, lngBtnType, MyMailItem)

								MyMailItem.HTMLBody = BdyTxt

							End If
						Else
							EditWordBody(WdDoc, bdyIndx, BtnIndx, strSep, strLnNm1, strLnNm2, strLogoHndl, strLnkNm, strBdyTxt, strLogoTxt, strAltTxt, strLogoImgTxt, lngBtnType, 0)
							HidePaperClip(MyMailItem)
						End If
					Else
						If bdyIndx = 1 Or bdyIndx = 3 Then
							BdyTxt = MyMailItem.Body
							ModOL2003.EditTextBody(BdyTxt, strSep, strAltTxt, strBdyTxt, strLnNm1, strLnNm2, lngBtnType, BtnIndx)
							MyMailItem.Body = BdyTxt
						Else
							BdyTxt = MyMailItem.HTMLBody
							ModOL2003.EditHTMLBody(BdyTxt, strSep, strLogoTxt, strLogoImgTxt, strAltTxt, strLogoHndl, strBdyTxt, strLnkNm, BtnIndx, lngBtnType, MyMailItem)

							MyMailItem.HTMLBody = BdyTxt
						End If
					End If

					If Not String.IsNullOrEmpty(strMlSvItem) Then
						If MyMailItem.Subject Is Nothing Then SendKeys.SendWait("{TAB}")
						If MyMailItem.Subject Is Nothing Then
							MyMailItem.Subject = strMlSvItem
						Else
							If Not MyMailItem.Subject.Contains(strMlSvItem) Then MyMailItem.Subject = MyMailItem.Subject & " " & strMlSvItem
						End If
					End If

					If Not String.IsNullOrEmpty(g_objCurrentProfile.RecipientList) Then
						addProfileRecipients(MyMailItem)
					End If

					' For mail the location is not written to the item but collected in a
					' g_LctnStrng slot: slot 0 from version 12 on, otherwise the slot whose row-5
					' handle matches intSchdlDefault. Mode 1 always prefixes " | ", so an empty
					' slot plus "Bridge" becomes " | Bridge". Modes 2 and 3 replace or remove the
					' last value of the same button type.
					If Not String.IsNullOrEmpty(MySecondItem) Then

						If g_OLVrsn > 11 Then
							lngMlItm = 0
						Else
							lngMlItm = GetMlIndxByHndl(intSchdlDefault)
						End If

						If g_LineChanges = 1 Then
							If InStr(g_LctnStrng(lngMlItm), MySecondItem, CompareMethod.Text) = 0 Then
								g_LctnStrng(lngMlItm) = g_LctnStrng(lngMlItm) & " | " & MySecondItem
								If lngBtnType = 2 Then
									LastWDLctn = MySecondItem
								End If
								If lngBtnType = 1 Then
									LastStrddLctn = MySecondItem
								End If
							End If
						ElseIf g_LineChanges = 2 Then
							If lngBtnType = 2 Then
								g_LctnStrng(lngMlItm) = Replace(g_LctnStrng(lngMlItm), LastWDLctn, MySecondItem, 1, -1, CompareMethod.Text)
								LastWDLctn = MySecondItem
							ElseIf lngBtnType = 1 Then
								g_LctnStrng(lngMlItm) = Replace(g_LctnStrng(lngMlItm), LastStrddLctn, MySecondItem, 1, -1, CompareMethod.Text)
								LastStrddLctn = MySecondItem
							End If
						ElseIf g_LineChanges = 3 Then
							If lngBtnType = 2 Then
								g_LctnStrng(lngMlItm) = Replace(g_LctnStrng(lngMlItm), LastWDLctn, "", 1, -1, CompareMethod.Text)
								LastWDLctn = ""
							ElseIf lngBtnType = 1 Then
								g_LctnStrng(lngMlItm) = Replace(g_LctnStrng(lngMlItm), LastStrddLctn, "", 1, -1, CompareMethod.Text)
								LastStrddLctn = ""
							End If
						End If
					End If
				End If
			End If
		End If


        ' Reached by every branch, including types 3 and 4 where all five references are still
        ' Nothing; an exception earlier in the method skips it.
        ReleaseComObject(WdDoc)
        ReleaseComObject(MyMailItem)
        ReleaseComObject(MyAppointmentItem)
        ReleaseComObject(objCalItm)
        ReleaseComObject(ctlTmp)

    End Sub

    ''' <summary>
    ''' Runs when a mail is sent: applies saved defaults and finishes pending scheduling or g_objWD
    ''' state, but only for state the item was tagged with by AddProperty ("Sched" or "WD"). Cancel
    ''' is passed on to AtchClndrFl, and when it is True afterwards the pending objects are kept for
    ''' the next attempt.
    ''' </summary>
    Public Sub HndlMlSnd(ByVal ThisMailItem As Outlook.MailItem, ByVal Indx As Integer, ByRef Cancel As Boolean)

        Dim mydoc As Word.Document
        Dim blnUpdtprmtr As Boolean
        Dim MyInspector As Outlook.Inspector


        Dim MyParams As clsParameters

        ' Version 11 Word-mail inspectors get their Word command bars removed through
        ' DeleteWordMailCB before the rest of the send handling.
        If g_OLVrsn = 11 Then
            If CBool(ThisMailItem.GetInspector.IsWordMail) Then
                MyInspector = ThisMailItem.GetInspector
                mydoc = IIf(TypeOf MyInspector.WordEditor Is Word.Document, MyInspector.WordEditor, Nothing)
                If mydoc IsNot Nothing Then
                    m_OutAddin.DeleteWordMailCB(mydoc.CommandBars)
                End If
            End If
        End If

        ' Changes go into MyParams and are written only if one of the blocks below sets
        ' blnUpdtprmtr.
        MyParams = g_Parameters

        If g_objSchdl IsNot Nothing Then
            If ThisMailItem.UserProperties("Sched") IsNot Nothing Then
                If g_objSchdl.SvDfltVlus = System.Windows.Forms.CheckState.Checked Then
                    MyParams.RmndrVlu = CStr(g_objSchdl.RmdrVlu)
                    MyParams.RmndrTm = g_objSchdl.RmdrTm
                    MyParams.AdTClndr = CStr(g_objSchdl.AdTClndr)

                    blnUpdtprmtr = True
                End If

                ' The send-time subject is copied onto g_objSchdl before AtchClndrFl runs.
                g_objSchdl.Sbjct = ThisMailItem.Subject

                AtchClndrFl(ThisMailItem, Indx, Cancel)
                If Not Cancel Then
                    g_objSchdl = Nothing
                End If
            End If
        End If

        If g_objWD IsNot Nothing Then
            If ThisMailItem.UserProperties("WD") IsNot Nothing Then
                ' Saving defaults stores the address and resets the email check value to
                ' unchecked, both in the parameters and on g_objWD.
                If g_objWD.SvDfltVlus = CheckState.Checked Then
                    MyParams.EmlChkVlu = CStr(CheckState.Unchecked)
                    g_objWD.EmlChkVlu = CStr(CheckState.Unchecked)
                    MyParams.EmlAdrs = g_objWD.EmlAdrs
                    blnUpdtprmtr = True
                End If

                If Not Cancel Then
                    g_objWD = Nothing
                End If
            End If
        End If

        MyParams = Nothing

        If blnUpdtprmtr = True Then
            ParametersINI.g_Parameters.Write()
        End If

        ' The location slot is cleared even when the send was cancelled; Indx must lie in 0 to 14.
        g_LctnStrng(Indx) = ""


        ' Only the lines after this point run with errors ignored.
        On Error Resume Next

        g_StaticBdy = ""

        MyInspector = Nothing

    End Sub

    ''' <summary>
    ''' The appointment twin of HndlMlSnd for the web-conference state. Indx is the appointment's
    ''' slot, which DoWD keeps as BtnInstncId; the state of another item is left alone, and a
    ''' cancelled send keeps it.
    ''' </summary>
    Public Sub HndlApntmntSnd(ByVal Indx As Integer, ByRef Cancel As Boolean)

        If g_objWD IsNot Nothing Then
            If g_objWD.BtnInstncId = Indx Then
                ' Saving defaults stores the address and resets the email check to unchecked.
                If g_objWD.SvDfltVlus = CheckState.Checked Then
                    ParametersINI.g_Parameters.EmlChkVlu = CStr(CheckState.Unchecked)
                    g_objWD.EmlChkVlu = CheckState.Unchecked
                    ParametersINI.g_Parameters.EmlAdrs = g_objWD.EmlAdrs
                    ParametersINI.g_Parameters.Write()
                End If

                If Not Cancel Then
                    g_objWD = Nothing
                End If
            End If
        End If

        ' Cleared even when the pending state belongs to another item.
        g_StaticBdy = ""

    End Sub

    ''' <summary>
    ''' Checks logo files against the CRCs stored in the parameters in three steps: the built-in
    ''' logo, the CSP logo and, only when DsplyLogoLcns and UseDsplyLogo are both "1" and g_RegMode
    ''' is True, the display logo. Each failure shows a critical message and returns False. On
    ''' success it sets g_LogoImg, g_LogoLink and g_LogoTxt, which HndlBtnClck reads; g_LogoImg is
    ''' already set to the CSP logo when that check fails.
    ''' </summary>
    Public Function AreLogosValid() As Boolean
        Dim computeCrc32 As New CRC32
        Dim blnRet As Boolean
        blnRet = False

        With ParametersINI.g_Parameters
            If computeCrc32.GetCrc32(g_DataFolder & "\" & .RENRAVELLogo) <> .RENRAVELLogoCRC Then
                MsgBoxMsg("Message ID 2001 - Collaboration Addin could not load." & Environment.NewLine & _
                        "The RENRAVEL Technologies, Inc. Logo file is corrupt." & Environment.NewLine & _
                        "You must re-install the application or restore the original logo file." & Environment.NewLine & _
                        "Addin Version = " & Assembly.GetExecutingAssembly.GetName.Version.ToString, MsgBoxStyle.Critical)

            Else
                g_LogoImg = .Logo
                If computeCrc32.GetCrc32(g_DataFolder & "\" & g_LogoImg) <> .LogoCRC Then
                    MsgBoxMsg("Message ID 2000 - The CSP Logo file is corrupt." & vbCr & _
                            "You must re-install the application or restore the original logo file." & Environment.NewLine & _
                            "Addin Version = " & Assembly.GetExecutingAssembly.GetName.Version.ToString, MsgBoxStyle.Critical)
                Else
                    If .DsplyLogoLcns = "1" And .UseDsplyLogo = "1" And g_RegMode Then
                        g_LogoImg = .DsplyLogo

                        If computeCrc32.GetCrc32(g_DataFolder & "\" & g_LogoImg) <> .DsplyLogoCRC Then
                            MsgBoxMsg("Message ID 2002 - The Logo file is corrupt." & vbCr & _
                                       "You must re-install the application or restore the original logo file." & Environment.NewLine & _
                                       "Addin Version = " & Assembly.GetExecutingAssembly.GetName.Version.ToString, MsgBoxStyle.Critical)
                            Exit Function
                        End If

                        g_LogoLink = .DsplyLnk
                        g_LogoTxt = .DsplyTxt
                    Else
                        ' Without the display logo the link is the CSP web site and the text is
                        ' AltLogoTxt.
                        g_LogoLink = .CSPWebSite
                        g_LogoTxt = .AltLogoTxt
                    End If
                    blnRet = True
                    computeCrc32 = Nothing
                End If
            End If
        End With


        Return blnRet
    End Function

    ''' <summary>
    ''' Register(True) runs before Write, so the parameters are saved after registering.
    ''' </summary>
    Public Sub HndlRgstrBtn()

        Register(True)
        ParametersINI.g_Parameters.Write()

    End Sub

    ''' <summary>
    ''' Runs when a mail closes: removes version 11 Word-mail command bars, drops g_objSchdl and
    ''' g_objWD only when their BtnInstncId equals the item's index user property, then clears the
    ''' item's location slot. On Error GoTo L0 sends any error straight to the release steps and
    ''' skips whatever was left.
    ''' </summary>
    Public Sub HndlMlCls(ByVal ThisMailItem As Outlook.MailItem, ByVal Indx As Integer)

        Dim MyWordDocument As Word.Document = Nothing
        Dim MyInspector As Outlook.Inspector = Nothing

        On Error GoTo L0

        If g_OLVrsn = 11 Then
            If ThisMailItem.GetInspector.IsWordMail Then
                MyInspector = ThisMailItem.GetInspector
                MyWordDocument = IIf(TypeOf MyInspector.WordEditor Is Word.Document, MyInspector.WordEditor, Nothing)
                If MyWordDocument IsNot Nothing Then
                    m_OutAddin.DeleteWordMailCB(MyWordDocument.CommandBars)
                End If
            End If
        End If

        If g_objSchdl IsNot Nothing Then
            ' Scheduling and dial-in state is dropped only when it belongs to this item, matched
            ' through the RENRAVELItemIndex property.
            If ThisMailItem.UserProperties("RENRAVELItemIndex") IsNot Nothing Then
                If g_objSchdl.BtnInstncId = CInt(ThisMailItem.UserProperties("RENRAVELItemIndex").Value) Then
                    g_objSchdl = Nothing
                End If
            End If
        End If

        If g_objWD IsNot Nothing Then
            If ThisMailItem.UserProperties("RENRAVELItemIndex") IsNot Nothing Then
                If g_objWD.BtnInstncId = CInt(ThisMailItem.UserProperties("RENRAVELItemIndex").Value) Then
                    g_objWD = Nothing
                End If
            End If
        End If

        g_LctnStrng(Indx) = ""

L0:
        ReleaseComObject(MyWordDocument)
        ReleaseComObject(MyInspector)

        MyWordDocument = Nothing
        MyInspector = Nothing
        g_StaticBdy = ""

    End Sub

    ''' <summary>
    ''' Removes everything from the first StartString through the end of the last EndString. For
    ''' "a[x]b[y]c" with "[" and "]" the start is 1 and the end 7 + 1 = 8, so 7 characters go and
    ''' "ac" is left. Nothing comes back as Nothing, and the text is returned unchanged when
    ''' StartString is absent or the last EndString ends at or before it.
    ''' </summary>
    Friend Function RemoveFromString(ByVal StringToOperateOn As String, ByVal StartString As String, ByVal EndString As String) As String
        Dim LocationOfStartString As Int32
        Dim LocationOfEndString As Int32

        Dim TempString As String = StringToOperateOn

        If StringToOperateOn IsNot Nothing Then
            LocationOfStartString = StringToOperateOn.IndexOf(StartString)

            If LocationOfStartString >= 0 Then
                LocationOfEndString = StringToOperateOn.LastIndexOf(EndString, StringToOperateOn.Length) + EndString.Length
                If LocationOfStartString < LocationOfEndString Then TempString = StringToOperateOn.Remove(LocationOfStartString, LocationOfEndString - LocationOfStartString)
            End If
        End If
        Return TempString
    End Function
    Private Sub AddLineTxt(ByVal BtnIndx As Integer, ByVal LineNumber As String, ByVal MyBodyFormat As Integer, ByVal MyWordDoc As Word.Document)
        Dim strLnTxt As String
        Dim strN As String = BtnIndx.ToString
        Dim lngHrdLnOrLst As Integer

        ' Column 14 (line 1) or 16 (line 2) picks the suffix, as in AddBkMrkLine. For example,
        ' button 3, line "L1" and column 14 = 0 give "Btn3L1H".
        lngHrdLnOrLst = ParametersINI.CBButtonArray(IIf(LineNumber = "L1", 14, 16), BtnIndx)
        If lngHrdLnOrLst = 0 Then
            strLnTxt = "Btn" & strN & LineNumber & "H"
        Else
            strLnTxt = "Btn" & strN & LineNumber & "L"
        End If


        If LineNumber = "L1" Then
            AddBtnTxtToWrdBody(MyBodyFormat, ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, BtnIndx), ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, BtnIndx), ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, BtnIndx), ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, BtnIndx), ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, BtnIndx), MyWordDoc, ParametersINI.CBButtonArray(CBB_INDX_L1_FNT_SZ, BtnIndx), strLnTxt)

        Else
            AddBtnTxtToWrdBody(MyBodyFormat, ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, BtnIndx), ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, BtnIndx), ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, BtnIndx), ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, BtnIndx), ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, BtnIndx), MyWordDoc, ParametersINI.CBButtonArray(CBB_INDX_L2_FNT_SZ, BtnIndx), strLnTxt)
        End If


    End Sub
    ''' <summary>
    ''' Adds a bookmark for each line asked for; AddINIDoc calls this before AddLineTxt, so the
    ''' bookmarks are placed before the line text.
    ''' </summary>
    Private Sub CreateButtonBookMarks(ByVal sBtnIndx As String, ByVal MyWordDoc As Word.Document, ByVal AddL1 As Boolean, ByVal AddL2 As Boolean)

        If AddL1 Then AddBkMrkLine(sBtnIndx, "L1", MyWordDoc)

        If AddL2 Then AddBkMrkLine(sBtnIndx, "L2", MyWordDoc)

    End Sub

    ''' <summary>
    ''' Uses the same column 14 or 16 rule as AddLineTxt, so 0 gives location "H" and anything else
    ''' "L", keeping bookmark and line name in step. sBtnIndx is converted to a number for the array
    ''' index, and CInt throws on a non-numeric cell.
    ''' </summary>
    Private Sub AddBkMrkLine(ByVal sBtnIndx As String, ByVal LineNumber As String, ByVal MyWordDoc As Word.Document)

        Dim lngNm As Integer

        If LineNumber = "L1" Then
            lngNm = 14
        Else
            lngNm = 16
        End If
        If CInt(ParametersINI.CBButtonArray(lngNm, sBtnIndx)) = 0 Then
            AddBkMrkLnLocation(sBtnIndx, LineNumber, "H", MyWordDoc)
        Else
            AddBkMrkLnLocation(sBtnIndx, LineNumber, "L", MyWordDoc)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Drops g_objWD only when it belongs to appointment slot Indx; scheduling state is left alone.
    ''' </summary>
    Public Sub HndlApntmntCls(ByVal Indx As Integer)

        If g_objWD IsNot Nothing Then
            If g_objWD.BtnInstncId = Indx Then
                g_objWD = Nothing
            End If
        End If
		g_StaticBdy = ""

	End Sub

	''' <summary>
	''' Scans row g_WrdIndx (5) of g_BtnInstncMlItm across the 15 slots and returns the first slot
	''' holding ThsHndl, e.g. 3 when slot 3 holds it. With no match the loop runs out and the result
	''' is UBound + 1, that is 15.
	''' </summary>
	Public Function GetMlIndxByHndl(ByVal ThsHndl As Integer) As Integer

		For GetMlIndxByHndl = 0 To UBound(g_BtnInstncMlItm, 2)
			If g_BtnInstncMlItm(g_WrdIndx, GetMlIndxByHndl) = ThsHndl Then Exit For
		Next

	End Function

	''' <summary>
	''' Makes a window topmost or takes that away without moving or resizing it.
	''' </summary>
	Public Sub SetTopmostWindow(ByVal hwnd As Integer, Optional ByVal topmost As Boolean = True)
		Const HWND_TOPMOST As Integer = -1
		Const HWND_NOTOPMOST As Integer = -2
		Const SWP_NOSIZE As Integer = &H1
		Const SWP_NOMOVE As Integer = &H2
		Dim flags As Integer
		Dim hWndInsertAfter As Integer


		' SWP_NOSIZE Or &H2 equals 3, the same as SWP_NOSIZE Or SWP_NOMOVE, so only the z-order
		' changes: -1 keeps the window above all non-topmost windows and -2 removes that. The
		' return value of SetWindowPos is ignored.
		flags = SWP_NOSIZE Or &H2
		If topmost Then
			hWndInsertAfter = HWND_TOPMOST
		Else
			hWndInsertAfter = HWND_NOTOPMOST
		End If
		SetWindowPos(hwnd, hWndInsertAfter, 0, 0, 0, 0, flags)
	End Sub

	''' <summary>
	''' Expands #...# placeholders in Txt, ignoring case. #ParticipantCode# needs g_objWD, and the
	''' date, time, location, time zone and duration markers need g_objSchdl; markers whose object
	''' is Nothing stay as they are. The CSPPRMTR0-9 and CSPLST0-1 markers come from the current
	''' profile. Null or empty Txt returns "".
	''' </summary>
	Public Function RplcVrbls(ByVal Txt As String, ByVal Frmt As String) As String
        Dim ndx As Integer
        Dim strDrtn As String
        RplcVrbls = ""

        If String.IsNullOrEmpty(Txt) Then
            Return ""
        End If

        If g_objWD Is Nothing Then
        Else
            With g_objWD
                ' PrtcpntCdindx 0 picks PrmntPrtcpntCd and any other value OTPrtcpntCd.
                If .PrtcpntCdindx = 0 Then
                    Txt = Replace(Txt, "#ParticipantCode#", .PrmntPrtcpntCd, 1, -1, CompareMethod.Text)
                Else
                    Txt = Replace(Txt, "#ParticipantCode#", .OTPrtcpntCd, 1, -1, CompareMethod.Text)
                End If
            End With
        End If

        If g_objSchdl Is Nothing Then
        Else
            With g_objSchdl
                Txt = Replace(Txt, "#Location#", .Lctn, 1, -1, CompareMethod.Text)
                Txt = Replace(Txt, "#StartDate#", .StrtDtTm.ToShortDateString, 1, -1, CompareMethod.Text)
                ' Times use the TmFrmt pattern; dates use the short date format of the current
                ' culture.
                Txt = Replace(Txt, "#StartTime#", .StrtDtTm.ToString(.TmFrmt), 1, -1, CompareMethod.Text)
                Txt = Replace(Txt, "#EndDate#", .EndDtTm.Date.ToShortDateString, 1, -1, CompareMethod.Text)
                Txt = Replace(Txt, "#EndTime#", .EndDtTm.ToString(.TmFrmt), 1, -1, CompareMethod.Text)
                Txt = Replace(Txt, "#TimeZone#", .TmZnNm, 1, -1, CompareMethod.Text)
                ' The duration text is built only when the marker is present; CalculateHrsMnts
                ' turns the minute count into words.
                If InStr(Txt, "#Duration#", CompareMethod.Text) > 0 Then
                    strDrtn = CalculateHrsMnts(.Drtn)
                    Txt = Replace(Txt, "#Duration#", strDrtn, 1, -1, CompareMethod.Text)
                End If
            End With
        End If

        For ndx = 0 To 9
            Txt = Replace(Txt, "#CSPPRMTR" & ndx & "#", g_objCurrentProfile.getPropertyByName("CSPPRMTR" & ndx), 1, -1, CompareMethod.Text)
        Next

        For ndx = 0 To 1
            Txt = Replace(Txt, "#CSPLST" & ndx & "#", g_objCurrentProfile.getPropertyByName("CSPLST" & ndx), 1, -1, CompareMethod.Text)
        Next

        ' "Text" gives Environment.NewLine and "HTML" gives <BR>; "NoBreak" and any other Frmt
        ' leave #NewLine# in place.
        If InStr(Txt, "#NewLine#", CompareMethod.Text) > 0 Then
            Select Case Frmt

                Case "Text"
                    Txt = Replace(Txt, "#NewLine#", System.Environment.NewLine, 1, -1, CompareMethod.Text)
                Case "HTML"
                    Txt = Replace(Txt, "#NewLine#", "<BR>", 1, -1, CompareMethod.Text)
                Case "NoBreak"
            End Select
        End If

        ' A profile value may itself hold CSPPRMTR or CSPLST markers, so the whole pass reruns
        ' with the same format while either prefix is still present.
        If InStr(Txt, "#CSPPRMTR", CompareMethod.Text) > 0 Or _
        InStr(Txt, "#CSPLST",  CompareMethod.Text) > 0 Then
            Txt = RplcVrbls(Txt, Frmt)
        End If

        Return Txt
    End Function

	''' <summary>
	''' Formats a minute count: 135 gives 135 \ 60 = 2 and 135 Mod 60 = 15, so "2 Hours, 15
	''' Minutes"; 60 gives "1 Hour", 1 gives "1 Minute" and 0 gives "".
	''' </summary>
	Friend Function CalculateHrsMnts(ByVal Drtn As Integer) As String

		Dim lngNumHrs As Integer

		Dim strHours As String

		Dim lngMinutes As Integer

		Dim strMinutes As String

		lngNumHrs = Drtn \ 60

		If lngNumHrs = 0 Then
			strHours = ""
		ElseIf lngNumHrs = 1 Then
			strHours = "1 Hour"
		Else
			strHours = lngNumHrs & " Hours"
		End If

		lngMinutes = Drtn Mod 60

		If lngMinutes = 0 Then
			strMinutes = ""
		ElseIf lngMinutes = 1 Then
			strMinutes = "1 Minute"
		Else
			strMinutes = lngMinutes & " Minutes"
		End If

		If strHours = "" Then
			CalculateHrsMnts = strMinutes
		ElseIf strMinutes = "" Then
			CalculateHrsMnts = strHours
		Else
			CalculateHrsMnts = strHours & ", " & strMinutes
		End If

	End Function

	''' <summary>
	''' Looks for strRibbonFile.xml in the data folder, or in the shared application data folder
	''' while g_WaitForAppFolder is set, and returns True with strThsRbn holding only the text
	''' between &lt;tabs&gt; and &lt;/tabs&gt;. With no file it returns False and "".
	''' </summary>
	Public Function getCstmRbn(ByVal strRibbonFile As String, ByRef strThsRbn As String) As Boolean
		Dim blnRet As Boolean
		Dim lngBfr As Integer
		Dim lngLngth As Integer
		Dim strAppPath As String
		Dim strXMLFile As String
		Dim strAppFolder As String

		strThsRbn = ""

		blnRet = False

		' While waiting for the folder, a note is written to Addin.txt beside the assembly,
		' replacing its earlier content. GetDirectoryName leaves the CodeBase URI starting with
		' file:\, which the Replace calls remove.
		If g_WaitForAppFolder Then
			strAppFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Collaboration Addin"
			strAppPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase)
			strAppPath = Replace(Replace(strAppPath, "file:\", "", Compare:=CompareMethod.Text), "file:", "", Compare:=CompareMethod.Text)
			My.Computer.FileSystem.WriteAllText(strAppPath & "\Addin.txt", vbCrLf & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": Collaboration Addin Folder not Available", False)

		Else
			strAppFolder = g_DataFolder
		End If
		strXMLFile = strAppFolder & "\" & strRibbonFile & ".xml"

		If My.Computer.FileSystem.FileExists(strXMLFile) Then
			strThsRbn = My.Computer.FileSystem.ReadAllText(strXMLFile)
			' InStr is 1-based and Substring 0-based: for "<x><tabs>T</tabs>", "<tabs>" is found
			' at 4, 4 + 5 = 9, and Substring(9) starts just after the tag at "T</tabs>"; "</tabs>"
			' is then at 2, so one character, "T", is kept. The file must contain both tags;
			' matching ignores case.
			lngBfr = InStr(strThsRbn, "<tabs>", CompareMethod.Text) + 5
			strThsRbn = strThsRbn.Substring(lngBfr)
			lngLngth = InStr(strThsRbn, "</tabs>", CompareMethod.Text) - 1
			strThsRbn = strThsRbn.Substring(0, lngLngth)
			blnRet = True
		End If

		Return blnRet

	End Function

	''' <summary>
	''' True when any button row's SHW_BTN mask shares a bit with BtnGrp, e.g. BtnGrp 3 and a mask
	''' of 2. Unlike GetBtns, a BtnGrp with several bits matches a button in any one of those
	''' groups.
	''' </summary>
	Public Function blnAnyBtnInGroup(ByVal BtnGrp As Integer) As Boolean
		Dim Indx As Integer


		blnAnyBtnInGroup = False

		For Indx = 0 To g_Max_Btn_Indx

			If (BtnGrp And NumericOnly(ParametersINI.CBButtonArray(CBB_INDX_SHW_BTN, Indx))) > 0 Then

				blnAnyBtnInGroup = True

				Exit For

			End If

		Next

	End Function


	''' <summary>
	''' Opens a new window for the clicked control when needed and returns whether it did. Types 3
	''' and 4 never open one. Otherwise the control id decides: ids built from the Eml prefixes,
	''' including InbxEmlHmGrp, ClndrEmlHmGrp and ExplrEmlCstmGrp, open a new mail, ids with Apt
	''' open an appointment, and any other id returns False. Contains is case-sensitive, and Btn.Tag
	''' is the row number the button builders stored.
	''' </summary>
	Public Function CreateInspector(ByVal Btn As Office.IRibbonControl) As Boolean
		Dim objNwItm As Outlook.MailItem
		Dim objNewAppt As Outlook.AppointmentItem

		CreateInspector = True

		If CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, Btn.Tag)) = 4 Or CInt(ParametersINI.CBButtonArray(CBB_INDX_TYP, Btn.Tag)) = 3 Then
			CreateInspector = False
		ElseIf Btn.Id.Contains("Eml") Then
			objNwItm = m_oApp.CreateItem(Outlook.OlItemType.olMailItem)
			objNwItm.Display()
			objNwItm = Nothing
		ElseIf Btn.Id.Contains("Apt") Then
			objNewAppt = m_oApp.CreateItem(Outlook.OlItemType.olAppointmentItem)
			objNewAppt.Display()
			objNewAppt = Nothing
		Else
			CreateInspector = False
		End If

	End Function

	''' <summary>
	''' Returns a fresh dictionary of the twelve placeholder keys RplcVrbls expands, CSPPRMTR0 to
	''' CSPPRMTR9 and CSPLST0 to CSPLST1, each with its string parameter; a new dictionary per call
	''' means Add never meets a duplicate key.
	''' </summary>
	Friend Function colDefaultParameters() As System.Collections.Generic.Dictionary(Of String, String)
		Dim strOption As String
		Dim j As Integer

		strOption = String.Empty
		colDefaultParameters = New System.Collections.Generic.Dictionary(Of String, String)

		With colDefaultParameters
			For j = 0 To 9
				strOption = ParametersINI.g_Parameters.GetStringParameterByKey("CSPPRMTR" & j)
				.Add("CSPPRMTR" & j, strOption)
			Next

			For j = 0 To 1
				strOption = ParametersINI.g_Parameters.GetStringParameterByKey("CSPLST" & j)
				.Add("CSPLST" & j, strOption)
			Next
		End With

	End Function

	''' <summary>
	''' Tags the active inspector's appointment or mail with a text user property named strProp
	''' whose value is also strProp, not added to folder fields. An existing property is kept as it
	''' is, and other item types are ignored; HndlMlSnd looks for these tags.
	''' </summary>
	Friend Sub AddProperty(ByVal strProp As String)
		Dim MyAppointmentItem As Outlook.AppointmentItem
		Dim MyMailItem As Outlook.MailItem
		Dim MyInspector As Outlook.Inspector = Nothing

		MyInspector = m_oApp.ActiveInspector()
		If TypeOf MyInspector.CurrentItem Is Outlook.AppointmentItem Then
			MyAppointmentItem = DirectCast(MyInspector.CurrentItem, Outlook.AppointmentItem)
			If MyAppointmentItem.UserProperties(strProp) Is Nothing Then
				MyAppointmentItem.UserProperties.Add(strProp, Outlook.OlUserPropertyType.olText, False)
				MyAppointmentItem.UserProperties(strProp).Value = strProp
			End If
			MyAppointmentItem = Nothing
		ElseIf TypeOf MyInspector.CurrentItem Is Outlook.MailItem Then
			MyMailItem = DirectCast(MyInspector.CurrentItem, Outlook.MailItem)
			If MyMailItem.UserProperties(strProp) Is Nothing Then
				MyMailItem.UserProperties.Add(strProp, Outlook.OlUserPropertyType.olText, False)
				MyMailItem.UserProperties(strProp).Value = strProp
			End If
			MyMailItem = Nothing
		End If


		MyInspector = Nothing

	End Sub

    ''' <summary>
    ''' Unlike AddProperty, works on the given item and always overwrites the value, creating the
    ''' text property first when it is missing. Objects that are neither an appointment nor a mail
    ''' are ignored.
    ''' </summary>
    Friend Sub AddItemProperty(ByVal strProp As String, ByVal objItem As Object, ByVal strVlu As String)
        Dim objApptmntItem As Outlook.AppointmentItem
        Dim objMlItem As Outlook.MailItem


        If TypeOf objItem Is Outlook.AppointmentItem Then
            objApptmntItem = DirectCast(objItem, Outlook.AppointmentItem)
            If objApptmntItem.UserProperties(strProp) Is Nothing Then
                objApptmntItem.UserProperties.Add(strProp, Outlook.OlUserPropertyType.olText, False)
            End If
            objApptmntItem.UserProperties(strProp).Value = strVlu

            ReleaseComObject(objApptmntItem)

        ElseIf TypeOf objItem Is Outlook.MailItem Then
            objMlItem = DirectCast(objItem, Outlook.MailItem)
            If objMlItem.UserProperties(strProp) Is Nothing Then
                objMlItem.UserProperties.Add(strProp, Outlook.OlUserPropertyType.olText, False)
            End If
            objMlItem.UserProperties(strProp).Value = strVlu
            ReleaseComObject(objMlItem)

        End If

        objApptmntItem = Nothing
        objMlItem = Nothing


    End Sub
    ''' <summary>
    ''' Both overloads pass the item's attachments to HidePaperClipMail.
    ''' </summary>
    Public Sub HidePaperClip(ByVal ThisMailItem As Outlook.MailItem)
		Dim myAttachments As Outlook.Attachments = Nothing

		myAttachments = ThisMailItem.Attachments

		HidePaperClipMail(myAttachments)

	End Sub

	Public Sub HidePaperClip(ByVal ThisAppointmentItem As Outlook.AppointmentItem)
		Dim myAttachments As Outlook.Attachments = Nothing

		myAttachments = ThisAppointmentItem.Attachments

		HidePaperClipMail(myAttachments)

	End Sub

    ''' <summary>
    ''' Hides the inline logo, the attachment of the logo file, as EditHTMLBody does, so that no
    ''' paper clip shows for it.
    ''' </summary>
    Public Sub HidePaperClipMail(ByVal colAttach As Outlook.Attachments)
        Dim ThsAttchmnt As Outlook.Attachment

        For Each ThsAttchmnt In colAttach
            ' The attachment path must equal the data folder plus g_LogoImg, compared ignoring
            ' case; each match gets the boolean MAPI property set through PropertyAccessor.
            If ThsAttchmnt.PathName = g_DataFolder & "\" & g_LogoImg Then
                ThsAttchmnt.PropertyAccessor.SetProperty("http://schemas.microsoft.com/mapi/proptag/0x7FFE000B", True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds the button's lines to a Word body: bookmarks first for each non-empty line text, then
    ''' the text of those lines. An empty L1Txt or L2Txt skips that line in both steps, and BtnIndx
    ''' reaches CreateButtonBookMarks as a string.
    ''' </summary>
    Friend Sub AddINIDoc(ByVal BtnIndx As Integer, ByVal oWrdDoc As Microsoft.Office.Interop.Word.Document, ByVal Mybodyformat As Integer, ByVal L1Txt As String, ByVal L2Txt As String)

		CreateButtonBookMarks(BtnIndx, oWrdDoc, CBool(L1Txt <> ""), CBool(L2Txt <> ""))

		If L1Txt <> "" Then AddLineTxt(BtnIndx, "L1", Mybodyformat, oWrdDoc)
		If L2Txt <> "" Then AddLineTxt(BtnIndx, "L2", Mybodyformat, oWrdDoc)

    End Sub

End Module
