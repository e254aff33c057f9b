' Rewrites an Outlook item's body so it carries a header, a logo, a promotional message and
' per-button text lines. EditTextBody handles plain text and EditHTMLBody handles HTML;
' getReference returns an index for an inspector's current item. Both editors take the body ByRef
' and follow the shared g_LineChanges mode: 1 inserts button lines, 2 swaps the text inserted
' earlier for new text, and other values remove it. Each editor remembers what it last wrote, in
' module fields or Static locals keyed by button index (0 to 4) and button type. A swap or removal
' therefore only finds its text when earlier calls on that body went through the same routine.
Option Compare Text
Imports Microsoft.Office.Interop

Friend Module ModOL2003
    Private Const ModOL2003_marker As String = "^*|ModOL2003.vb,$Revision: 15 $,$Date: 10/24/13 10:38p $|"

    ''' <summary>
    ''' Last lines EditTextBody wrote for button type 1 (g_Line1Bdy) and type 2 (the two HTMLBdy
    ''' fields). Each is kept with its trailing CrLf so a later swap or removal matches exactly the
    ''' inserted text. They are shared by all button indexes.
    ''' </summary>
    Dim g_Line1Bdy, g_HTMLBdy1, g_HTMLBdy2 As String
    Friend Sub EditTextBody(ByRef HoldBdy As String, ThisHdrTxt As String, ThisAltMsgTxt As String, ThisAltLogoTxt As String,
                            ThisL1 As String, ThisL2 As String, ThsBtnTyp As Integer, BtnIndx As Integer)
        Static OldL1(4), OldL2(4) As String

        Dim AltLogoTxt As String
        Dim CmpThsTxt As Integer
        Dim TxtBfrHTMLEnd As String

        ' Unset values are seeded with a single space so the Trim checks below treat them as
        ' "nothing remembered".
        If g_Line1Bdy = String.Empty Then g_Line1Bdy = " "
        If g_HTMLBdy1 = String.Empty Then g_HTMLBdy1 = " "
        If g_HTMLBdy2 = String.Empty Then g_HTMLBdy2 = " "
        If OldL1(BtnIndx) = String.Empty Then OldL1(BtnIndx) = " "
        If OldL2(BtnIndx) = String.Empty Then OldL2(BtnIndx) = " "

        ' Every bracket character in the body is removed, including any inside the user's own
        ' text, so tags like <B> become plain letters.
        HoldBdy = Replace(HoldBdy, "<", "")
        HoldBdy = Replace(HoldBdy, ">", "")
        If ThisHdrTxt <> "" Then
            ' The header is appended only once; if the body already contains it, ignoring case,
            ' the body is left as is.
            If InStr(HoldBdy, ThisHdrTxt, CompareMethod.Text) = 0 Then
                HoldBdy = HoldBdy & vbCrLf & vbCrLf & ThisHdrTxt & vbCrLf
            End If
        Else
            HoldBdy = HoldBdy & vbCrLf
        End If

        ' AltLogoTxt becomes the anchor that line texts with position 0 are inserted in front of.
        AltLogoTxt = ""
        If ThisAltLogoTxt <> "" Then
            If InStr(HoldBdy, ThisAltLogoTxt, CompareMethod.Text) = 0 Then
                HoldBdy = HoldBdy & vbCrLf & ThisAltLogoTxt & vbCrLf
            End If
            AltLogoTxt = ThisAltLogoTxt
        Else
            ' In insert mode with no alt logo text, a placeholder anchor is appended so position-0
            ' lines still have a place to go; it is stripped again near the end.
            If g_LineChanges = 1 Then
                AltLogoTxt = "RemoveThisFlag"
                HoldBdy = HoldBdy & vbCrLf & AltLogoTxt & vbCrLf
            End If
        End If

        If (InStr(HoldBdy, ThisAltMsgTxt, CompareMethod.Text) = 0) And (ThisAltMsgTxt <> "") Then
            ' For one specific provider name combined with the private-label flag "1", the
            ' alternate message text is never added.
            If (g_Parameters.CSPName = "RENRAVEL Technologies, Inc.") And (g_Parameters.PrvtLbl = "1") Then
                GoTo DoNotIncldMsg
            Else
                HoldBdy = HoldBdy & vbCrLf & ThisAltMsgTxt & vbCrLf
            End If
        End If
DoNotIncldMsg:

        If (Trim(ThisL1) <> "") And (g_LineChanges = 1) Then
            If (Trim(OldL1(BtnIndx)) <> "") And (InStr(HoldBdy, OldL1(BtnIndx), CompareMethod.Text) <> 0) Then
                HoldBdy = Replace(HoldBdy, OldL1(BtnIndx), ThisL1)
            Else
                If NumericOnly(CBButtonArray(CBB_INDX_L1_PSTN, BtnIndx)) = 0 Then
                    ' In this branch the mode is 1, so AltLogoTxt is always non-empty. Stepping
                    ' back 2 lands on the CrLf written before the anchor. Example: for "AB" & CrLf
                    ' & "LOGO", InStr gives 5 and CmpThsTxt is 3. The result is "AB" & line & CrLf
                    ' & CrLf & "LOGO".
                    CmpThsTxt = InStr(HoldBdy, AltLogoTxt, CompareMethod.Text) - 2
                    TxtBfrHTMLEnd = Mid(HoldBdy, CmpThsTxt)
                    HoldBdy = Left(HoldBdy, CmpThsTxt - 1) & ThisL1 & vbCrLf & TxtBfrHTMLEnd
                Else
                    ' A non-zero position setting appends the line at the end of the body instead.
                    HoldBdy = HoldBdy & ThisL1 & vbCrLf
                End If
            End If
        End If

        If (Trim(ThisL2) <> "") And (g_LineChanges = 1) Then
            If (Trim(OldL2(BtnIndx)) <> "") And (InStr(HoldBdy, OldL2(BtnIndx), CompareMethod.Text) <> 0) Then
                HoldBdy = Replace(HoldBdy, OldL2(BtnIndx), ThisL2)
            Else
                If NumericOnly(CBButtonArray(CBB_INDX_L2_PSTN, BtnIndx)) = 0 Then
                    CmpThsTxt = InStr(HoldBdy, AltLogoTxt, CompareMethod.Text) - 2
                    TxtBfrHTMLEnd = Mid(HoldBdy, CmpThsTxt)
                    HoldBdy = Left(HoldBdy, CmpThsTxt - 1) & ThisL2 & vbCrLf & TxtBfrHTMLEnd
                Else
                    HoldBdy = HoldBdy & ThisL2 & vbCrLf
                End If
            End If
        End If

        ' The remembered text includes the CrLf that was written with the line, so later Replace
        ' calls match it exactly.
        If (ThsBtnTyp = 1) And (g_LineChanges = 1) Then g_Line1Bdy = ThisL1 & vbCrLf
        If (ThsBtnTyp = 2) And (g_LineChanges = 1) Then
            g_HTMLBdy1 = ThisL1 & vbCrLf
            g_HTMLBdy2 = ThisL2 & vbCrLf
        End If

        ' A remembered line that is still the single-space seed was never written to a body, so
        ' there is nothing to swap or remove for it.
        If (g_LineChanges <> 1) Then
            If (ThsBtnTyp = 1) Then
                ' Mode 2 replaces the remembered line with the new one and remembers the new one.
                ' Any other mode deletes it and clears the memory.
                If (g_LineChanges = 2) Then
                    If Trim(g_Line1Bdy) <> "" Then HoldBdy = Replace(HoldBdy, g_Line1Bdy, ThisL1 & vbCrLf)
                    g_Line1Bdy = ThisL1 & vbCrLf
                Else
                    If Trim(g_Line1Bdy) <> "" Then HoldBdy = Replace(HoldBdy, g_Line1Bdy, "")
                    g_Line1Bdy = ""
                End If
            End If
            If (ThsBtnTyp = 2) Then
                If (g_LineChanges = 2) Then
                    If Trim(g_HTMLBdy1) <> "" Then HoldBdy = Replace(HoldBdy, g_HTMLBdy1, ThisL1 & vbCrLf)
                    If Trim(g_HTMLBdy2) <> "" Then HoldBdy = Replace(HoldBdy, g_HTMLBdy2, ThisL2 & vbCrLf)
                    g_HTMLBdy1 = ThisL1 & vbCrLf
                    g_HTMLBdy2 = ThisL2 & vbCrLf
                Else
                    If Trim(g_HTMLBdy1) <> "" Then HoldBdy = Replace(HoldBdy, g_HTMLBdy1, "")
                    If Trim(g_HTMLBdy2) <> "" Then HoldBdy = Replace(HoldBdy, g_HTMLBdy2, "")
                    g_HTMLBdy1 = ""
                    g_HTMLBdy2 = ""
                End If
            End If
        End If

        ' Drops the placeholder anchor, so it never remains in the finished body.
        HoldBdy = Replace(HoldBdy, "RemoveThisFlag", "")

        ' The trimmed body is also stored in g_StaticBdy. The current lines are remembered per
        ' button so the next insert-mode call can swap them in place.
        HoldBdy = RTrim(HoldBdy)
        g_StaticBdy = HoldBdy
        OldL1(BtnIndx) = ThisL1
        OldL2(BtnIndx) = ThisL2
    End Sub

    Friend Sub EditHTMLBody(ByRef HoldBdy As String, ThisHdr As String, ThisMessage As String, ThisMsgLnk As String, ThisAltMsgTxt As String,
                            ThisLogo As String, ThisAltLogoTxt As String, ThisWebSite As String, BtnIndx As Integer, ThsBtnTyp As Integer,
                            Optional ThisMailItem As Microsoft.Office.Interop.Outlook.MailItem = Nothing)
        Static g_OldFndTxt(4), g_NewRplcTxt(4) As String
        Static g_HdrL1, g_Hdr2L1, g_HdrL2 As String
        Dim CmpThsLine As Integer
        Dim TxtBfrHTMLEnd, Bth, ThsButtonL1, ThsButtonL2 As String

        Dim ThsMailAttchmnts As Outlook.Attachments
        Dim ThsAttchmnt As Outlook.Attachment = Nothing
        Dim propertyAccessor As Outlook.PropertyAccessor
        Dim ClsThsMlItm As Object = Nothing

        ' Line breaks are stripped first, so markers and remembered texts are matched against a
        ' body with no CrLf. The CrLf pairs written below are stripped again on the next call.
        HoldBdy = Replace(HoldBdy, vbCrLf, "")
        ' When the DO_URL setting is "1", a line is the before-text, then a link showing the
        ' display text, then the after-text; otherwise it is only the before-text.
        If ParametersINI.CBButtonArray(CBB_INDX_L1_DO_URL, BtnIndx) = "1" Then
            ThsButtonL1 = ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, BtnIndx) & " <A href='" & ParametersINI.CBButtonArray(CBB_INDX_L1_URL_ADRS, BtnIndx) & "'>" &
                ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, BtnIndx) & "</A> " & ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_AFTR, BtnIndx)
        Else
            ThsButtonL1 = ParametersINI.CBButtonArray(CBB_INDX_L1_TXT_BFR, BtnIndx)
        End If
        If ParametersINI.CBButtonArray(CBB_INDX_L2_DO_URL, BtnIndx) = "1" Then
            ThsButtonL2 = ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, BtnIndx) & " <A href='" & ParametersINI.CBButtonArray(CBB_INDX_L2_URL_ADRS, BtnIndx) & "'>" &
                ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, BtnIndx) & "</A> " & ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_AFTR, BtnIndx)
        Else
            ThsButtonL2 = ParametersINI.CBButtonArray(CBB_INDX_L2_TXT_BFR, BtnIndx)
        End If

        ThsButtonL1 = RplcVrbls(ThsButtonL1, "HTML")
        ThsButtonL2 = RplcVrbls(ThsButtonL2, "HTML")
        ' A font-size setting of 1 wraps the line in a size-1 Times New Roman font tag; any other
        ' value leaves it unwrapped.
        If NumericOnly(CBButtonArray(CBB_INDX_L1_FNT_SZ, BtnIndx)) = 1 Then ThsButtonL1 = "<FONT SIZE=1 FACE='Times New Roman'>" & ThsButtonL1 & "</FONT>"
        If NumericOnly(CBButtonArray(CBB_INDX_L2_FNT_SZ, BtnIndx)) = 1 Then ThsButtonL2 = "<FONT SIZE=1 FACE='Times New Roman'>" & ThsButtonL2 & "</FONT>"

        ' The header block is added once, just before </BODY>, and its HOLD=ABOVE marker becomes
        ' the anchor for lines positioned above. The body must contain </BODY>: otherwise InStr
        ' gives 0, Left receives length -1 and raises. The same holds for the logo and message
        ' blocks.
        If (InStr(HoldBdy, "<!--==START=HEADER==-->", CompareMethod.Text) = 0) Then
            CmpThsLine = InStr(HoldBdy, "</BODY>", CompareMethod.Text)
            TxtBfrHTMLEnd = Mid(HoldBdy, CmpThsLine)
            If ThisHdr <> "" Then
                HoldBdy = Left(HoldBdy, CmpThsLine - 1) & vbCrLf & "<!--==START=HEADER==--><B>" & ThisHdr &
                    "</B>" & vbCrLf & "<BR><!--==HOLD=ABOVE==-->" & TxtBfrHTMLEnd
            Else
                HoldBdy = Left(HoldBdy, CmpThsLine - 1) & vbCrLf & "<!--==START=HEADER==-->" & vbCrLf & "<BR><!--==HOLD=ABOVE==-->" & TxtBfrHTMLEnd
            End If
        End If

        If (InStr(HoldBdy, "<!--==START=LOGO==-->", CompareMethod.Text) = 0) And (ThisLogo <> "") Then
            CmpThsLine = InStr(HoldBdy, "</BODY>", CompareMethod.Text)
            TxtBfrHTMLEnd = Mid(HoldBdy, CmpThsLine)
            ' When g_OLVrsn is 11, only empty logo markers are written. Otherwise the img src is
            ' cid:MyLogoImage, which matches the content ID set on the attachment further down.
            If (g_OLVrsn = 11) Then
                HoldBdy = Left(HoldBdy, CmpThsLine - 1) & vbCrLf & "<BR><!--==START=LOGO==--><!--==END=LOGO==-->" & vbCrLf & TxtBfrHTMLEnd
            Else
                HoldBdy = Left(HoldBdy, CmpThsLine - 1) & vbCrLf & "<BR><!--==START=LOGO==--> <A href='" & ThisWebSite & "'><IMG alt='" & ThisAltLogoTxt &
                    "' hspace=5 src='cid:MyLogoImage' ALIGN=left border=0></A><!--==END=LOGO==-->" & vbCrLf & TxtBfrHTMLEnd
            End If
        End If

        If (InStr(HoldBdy, "<!--==START=MESSAGE==-->", CompareMethod.Text) = 0) And (ThisMessage <> "") Then
            CmpThsLine = InStr(HoldBdy, "</BODY>", CompareMethod.Text)
            TxtBfrHTMLEnd = Mid(HoldBdy, CmpThsLine)
            HoldBdy = Left(HoldBdy, CmpThsLine - 1)
            ' For the same provider name and private-label case as in EditTextBody, only the
            ' HOLD=BELOW anchor is written and the message image is left out.
            If (g_Parameters.CSPName = "RENRAVEL Technologies, Inc.") And (g_Parameters.PrvtLbl = "1") Then
                HoldBdy = HoldBdy & vbCrLf & "<BR CLEAR=LEFT><!--==HOLD=BELOW==-->" & TxtBfrHTMLEnd
            Else
                HoldBdy = HoldBdy & vbCrLf & "<BR CLEAR=LEFT><!--==START=MESSAGE==--> <A href='" & ThisMsgLnk & "'><IMG alt='" & ThisAltMsgTxt &
                    "' src='" & ThisMessage & "' border=0></A><!--==END=MESSAGE==-->" & vbCrLf & "<BR><!--==HOLD=BELOW==-->" & TxtBfrHTMLEnd
            End If
        End If

        ' Inserts when this button's BTN marker is absent and the mode is 1; every other case
        ' falls to the swap and remove branch.
        If (InStr(HoldBdy, "<!--==BTN" & BtnIndx & "==-->", CompareMethod.Text) = 0) And (g_LineChanges = 1) Then
            If ThsButtonL1 <> "" Then
                If NumericOnly(CBButtonArray(CBB_INDX_L1_PSTN, BtnIndx)) = 0 Then Bth = "<!--==HOLD=ABOVE==-->" Else Bth = "<!--==HOLD=BELOW==-->"
                ' Example with BtnIndx 2: the anchor becomes CrLf & line & CrLf &
                ' "<!--==BTN2==--><BR>" & anchor. The anchor stays last, so later lines land after
                ' this one. Replace changes every copy of the anchor and changes nothing when it
                ' is absent.
                HoldBdy = Replace(HoldBdy, Bth, vbCrLf & ThsButtonL1 & vbCrLf & "<!--==BTN" & BtnIndx & "==--><BR>" & Bth)
            End If
            If ThsButtonL2 <> "" Then
                If NumericOnly(CBButtonArray(CBB_INDX_L2_PSTN, BtnIndx)) = 0 Then Bth = "<!--==HOLD=ABOVE==-->" Else Bth = "<!--==HOLD=BELOW==-->"
                HoldBdy = Replace(HoldBdy, Bth, vbCrLf & ThsButtonL2 & vbCrLf & "<!--==BTN" & BtnIndx & "==--><BR>" & Bth)
            End If
            ' Remembered so that later mode-2 and mode-3 calls can find the inserted text.
            If ThsBtnTyp = 1 Then g_HdrL1 = ThsButtonL1
            If ThsBtnTyp = 2 Then
                g_Hdr2L1 = ThsButtonL1
                g_HdrL2 = ThsButtonL2
            End If

        Else
            ' Type-0 buttons swap last call's texts for the new ones, ignoring case, whatever the
            ' mode.
            If ThsBtnTyp = 0 Then
                If InStr(HoldBdy, g_OldFndTxt(BtnIndx), CompareMethod.Text) <> 0 Then
                    HoldBdy = Replace(HoldBdy, g_OldFndTxt(BtnIndx), ThsButtonL1, 1, -1, CompareMethod.Text)
                End If
                If InStr(HoldBdy, g_NewRplcTxt(BtnIndx), CompareMethod.Text) <> 0 Then
                    HoldBdy = Replace(HoldBdy, g_NewRplcTxt(BtnIndx), ThsButtonL2, 1, -1, CompareMethod.Text)
                End If
            Else
                If (ThsBtnTyp = 1) And (g_LineChanges = 2) Then
                    HoldBdy = Replace(HoldBdy, g_HdrL1, ThsButtonL1, 1, -1, CompareMethod.Text)
                    g_HdrL1 = ThsButtonL1
                Else
                    ' Mode 3 removes the remembered text and the BTN marker; the <BR> written
                    ' after the marker stays in the body.
                    If (ThsBtnTyp = 1) And (g_LineChanges = 3) Then
                        HoldBdy = Replace(HoldBdy, g_HdrL1, "", 1, -1, CompareMethod.Text)
                        HoldBdy = Replace(HoldBdy, "<!--==BTN" & BtnIndx & "==-->", "", 1, -1, CompareMethod.Text)
                        g_HdrL1 = ""
                    Else
                        If (ThsBtnTyp = 2) And (g_LineChanges = 2) Then
                            HoldBdy = Replace(HoldBdy, g_Hdr2L1, ThsButtonL1, 1, -1, CompareMethod.Text)
                            g_Hdr2L1 = ThsButtonL1
                            HoldBdy = Replace(HoldBdy, g_HdrL2, ThsButtonL2, 1, -1, CompareMethod.Text)
                            g_HdrL2 = ThsButtonL2
                        Else
                            If (ThsBtnTyp = 2) And (g_LineChanges = 3) Then
                                HoldBdy = Replace(HoldBdy, g_Hdr2L1, "", 1, -1, CompareMethod.Text)
                                g_Hdr2L1 = ""
                                HoldBdy = Replace(HoldBdy, g_HdrL2, "", 1, -1, CompareMethod.Text)
                                g_HdrL2 = ""
                                HoldBdy = Replace(HoldBdy, "<!--==BTN" & BtnIndx & "==-->", "", 1, -1, CompareMethod.Text)
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' ThisMailItem must be supplied despite being optional. The logo file is attached again on
        ' every call; with no logo there is nothing to attach.
        If ThisLogo = "" Then GoTo NoLogo
        ' The logo file is added, then found again by comparing each attachment's PathName with
        ' the logo path.
        ThsMailAttchmnts = ThisMailItem.Attachments
        ThsAttchmnt = ThsMailAttchmnts.Add(ThisLogo)
        ThsAttchmnt = Nothing

        For Each ThsAttchmnt In ThsMailAttchmnts
            If ThsAttchmnt.PathName = ThisLogo Then Exit For
        Next
        ThsMailAttchmnts = Nothing

        propertyAccessor = ThsAttchmnt.PropertyAccessor

        ' Sets the attachment's MIME type to image/jpeg and its content ID to the name the
        ' cid:MyLogoImage src refers to, so the image shows inline.
        propertyAccessor.SetProperty(
            "http://schemas.microsoft.com/mapi/proptag/0x370E001E",
            "image/jpeg")
        propertyAccessor.SetProperty(
            "http://schemas.microsoft.com/mapi/proptag/0x3712001E",
            "MyLogoImage")
        propertyAccessor.SetProperty(
            "http://schemas.microsoft.com/mapi/proptag/0x7FFE000B",
            True)

        propertyAccessor = Nothing
        ThsAttchmnt = Nothing
        ClsThsMlItm = Nothing
NoLogo:

        ' Written on every call, including the insert path, so the next type-0 call replaces
        ' exactly what this call produced.
        g_OldFndTxt(BtnIndx) = ThsButtonL1
        g_NewRplcTxt(BtnIndx) = ThsButtonL2
    End Sub

    ''' <summary>
    ''' Returns the item's stored RENRAVELItemIndex if present, otherwise a computed one, and 0 for
    ''' items that are neither appointments nor mail. CInt raises if the stored value is not
    ''' numeric.
    ''' </summary>
    Friend Function getReference(ThsInspctr As Outlook.Inspector) As Integer
        Dim ClsThsItm As Outlook.AppointmentItem
        Dim ThsMlItm As Outlook.MailItem
        Dim ThsCnstncIndx As Integer

        ThsCnstncIndx = 0
        ' Each branch reads the stored index if there is one, falls back to computing it, and then
        ' runs that item kind's start routine before returning.
        If TypeOf ThsInspctr.CurrentItem Is Outlook.AppointmentItem Then
            ClsThsItm = ThsInspctr.CurrentItem
            If ClsThsItm.UserProperties("RENRAVELItemIndex") Is Nothing Then
                ThsCnstncIndx = GetApntmntIndx(ClsThsItm)
            Else
                ThsCnstncIndx = CInt(ClsThsItm.UserProperties("RENRAVELItemIndex").Value)
            End If
            ApntmntStrt(ClsThsItm, ThsInspctr)
            ClsThsItm = Nothing
        Else
            If TypeOf ThsInspctr.CurrentItem Is Outlook.MailItem Then
                ThsMlItm = ThsInspctr.CurrentItem
                If ThsMlItm.UserProperties("RENRAVELItemIndex") Is Nothing Then
                    ThsCnstncIndx = GetMailIndx(ThsMlItm)
                Else
                    ThsCnstncIndx = CInt(ThsMlItm.UserProperties("RENRAVELItemIndex").Value)
                End If
                EmlStrt(ThsInspctr.CurrentItem)
                ThsMlItm = Nothing
            End If
        End If

        Return (ThsCnstncIndx)
    End Function

End Module
