Option Compare Text
Imports System.Reflection
Imports Microsoft.Office.Interop
Module modInsrtWrdDcmnt
    Const modInsrtWrdDcmnt_marker As String = "^*|modInsrtWrdDcmnt.bas,$Revision: 27 $,$Date: 11/11/15 10:47p $|"
    '******************************************************************************
    ' Get Insert Document Name
    ' Get the name of the Word document that contains the text to be inserted for
    ' this Customization Parameter (language) and Button Index, if it exists, and
    ' verify that it is the version that was distributed.
    '******************************************************************************
    Private Function GetInsrtDocNm(ByVal strBtnIndx As String, ByRef InsertFileName As String) As Boolean
        ' Returns True only when a .docx or .doc named for the profile language and button exists
        ' and, unless a .txt of the same base name is present, its CRC matches the stored value.
        ' For language "English en-US" and index "3" the base name is "English en-US Button3".
        Dim strCrcValue As String
        Dim strTxtButtonTxt As String
        Dim strWrdVrsnCrcValue As String
        Dim strWrdDocNm As String = String.Empty
        Dim strTmp As String
        Dim strTxtDocNm As String = String.Empty
        Dim blnReturn As Boolean = True
        Dim objCRC32 As New CRC32
        If "CstmPrmtr1" = "" Then
            blnReturn = False
            ' this can happen if customization parameter file was deleted and not restored before the customized social media button is clicked
        Else
            ' make sure the customization parameter (language) is populated
            If g_objCurrentProfile.getPropertyByName("CstmPrmtr1") = String.Empty Then
                ' An empty language falls back to the default and is saved to the profile
                ' collection, so the file name built below and later calls see the same value.
                g_objCurrentProfile.setPropertyByName("CstmPrmtr1", CNST_DEFAULT_LANGUAGE) ' English
                g_colProfiles.updateProfile(g_objCurrentProfile.ProfilePrmtrName, g_objCurrentProfile)
            End If
            ' Check if there is a docx static file that is related to the button that was clicked. 
            ' If there is supposed to be one, make sure it exists.
            ' The button index must be in the file name so the correct file is used
            ' It's a per-language, per-button file, so the language and button number must be in its name.
            ' Build and get the base name of the file
            strTxtButtonTxt = g_objCurrentProfile.getPropertyByName("CstmPrmtr1") & " Button" & strBtnIndx
            ' Create a version of the text that has no blanks or dashes
            strTmp = strTxtButtonTxt.Replace(" ", "")
            strTmp = strTmp.Replace("-", "")
            ' Build the full DOCX file name so that we can recompute its Crc value for comparison below
            strWrdDocNm = ParametersINI.g_DataFolder & "\Documents\" & strTxtButtonTxt & ".docx"
            ' The .docx wins when both exist; the .doc is tried only when no .docx is found.
            If My.Computer.FileSystem.FileExists(strWrdDocNm) Then
                InsertFileName = strWrdDocNm
            Else
                strWrdDocNm = ParametersINI.g_DataFolder & "\Documents\" & strTxtButtonTxt & ".doc"
                If My.Computer.FileSystem.FileExists(strWrdDocNm) Then
                    InsertFileName = strWrdDocNm
                Else
                    ' no static version of the word document to insert
                    blnReturn = False
                End If
            End If
            If blnReturn Then
                strTxtDocNm = ParametersINI.g_DataFolder & "\Documents\" & strTxtButtonTxt & ".txt"
                ' A .txt file beside the Word file turns off the checksum check for that button.
                If Not My.Computer.FileSystem.FileExists(strTxtDocNm) Then
                    ' Compare the checksums of the doc or docx file as distributed and what's currently in the customization parameter file to verify the docx file has not been modified after installation
                    ' Get the CRC for the docx or doc file
                    strWrdVrsnCrcValue = objCRC32.GetCrc32(strWrdDocNm)
                    strCrcValue = g_colCRC.getTextString(strTxtButtonTxt & System.IO.Path.GetExtension(strWrdDocNm))
                    If strWrdVrsnCrcValue <> strCrcValue Then
                        ' InsertFileName was already set above, so on a mismatch the caller gets
                        ' False together with a file name.
                        g_ThisError = strTxtButtonTxt & " is not the correct version." & vbNewLine & _
                                      "Uninstall and re-install the addin to restore the correct version." & vbNewLine & _
                                      "An English text version of the button text will be inserted into the invite."
                        Call LogException("", g_ThisError, True)
                        blnReturn = False
                    End If
                End If
            End If
            objCRC32 = Nothing
        End If
        ' When no Word file exists, InsertFileName is left as the caller passed it.
        GetInsrtDocNm = blnReturn
    End Function
    '**********************************************************************
    ' RplcLnkVrbls
    '
    ' Replace hyperlink variables that exist in the body of the document
    '
    ' In OpenXML, the hyperlink address cannot exist without a relationship id
    ' So, when OpenXML is used to create the word document, the hyperlink is 
    ' created with the relationship id
    ' 
    ' If a variable name follows the text of a hyperlink and is attached to the text
    ' of the hyperlink with NO space, then when Word tries to update the word
    ' document it trys to resolve the variable name which should be an 
    ' a bookmark and fails.  This error also can occur in the footer.
    '
    '**********************************************************************
    Private Sub RplcLnkVrbls(ByVal oSrcDoc As Word.Document)
        ' Rewrites each hyperlink whose address or sub-address holds a parameter or list variable,
        ' so that RplcVrbls receives the variable set off by "#".
        Dim oWrdHyprlnks As Word.Hyperlinks
        Dim oWrdLnk As Word.Hyperlink
        Dim strAdrs As String
        Dim i As Integer
        Dim strNewLink As String = String.Empty
        oWrdHyprlnks = oSrcDoc.Hyperlinks
        For Each oWrdLnk In oWrdHyprlnks
            strAdrs = oWrdLnk.Address
            If oWrdLnk.SubAddress = vbNullString Then
                i = InStr(strAdrs, PRMTR_VARIABLE, CompareMethod.Text)
                If i > 0 Then
                    ' Every occurrence of the variable name gets a leading "#"; i still points at
                    ' the first one, which is now the inserted "#".
                    strAdrs = Replace(strAdrs, PRMTR_VARIABLE, "#" & PRMTR_VARIABLE, 1, -1, vbTextCompare)
                    ' Closes each occurrence after the name plus one character, the single
                    ' digit of names such as PRMTR_VARIABLE & "1", giving "#name1#".
                    Do While i > 0
                        strAdrs = Left(strAdrs, i + PRMTR_VARIABLE.Length + 1) & "#" & Mid(strAdrs, i + PRMTR_VARIABLE.Length + 2)
                        i = InStr(i + PRMTR_VARIABLE.Length + 3, strAdrs, "#" & PRMTR_VARIABLE, CompareMethod.Text)
                    Loop
                    strNewLink = RplcVrbls(strAdrs, "Text")
                    oWrdLnk.Address = strNewLink
                End If
            ElseIf oWrdLnk.SubAddress.IndexOf(PRMTR_VARIABLE) >= 0 Or oWrdLnk.SubAddress.IndexOf(LIST_VARIABLE) >= 0 Then
                ' isolate the free floating variable name from its prefix
                strAdrs = strAdrs & "#" & oWrdLnk.SubAddress & "#"
                ' replace the variable name with its substitution value
                strNewLink = RplcVrbls(strAdrs, "Text")
                ' The former sub-address is now part of the substituted text, so it is cleared and
                ' the whole result goes into Address.
                oWrdLnk.SubAddress = String.Empty
                ' assign the hyperlink from the substituted value
                oWrdLnk.Address = strNewLink
            End If
        Next
        oWrdHyprlnks = Nothing
    End Sub

    ''' <summary>
    ''' The empty bookmarks that EditWordBody leaves above the logo and below the alternative
    ''' message. A line placed above the logo ("H") goes in at HOLD_ABOVE, one placed below it ("L") at
    ''' HOLD_BELOW; the bookmark then moves on past the new line, so the next line stacks below it.
    ''' </summary>
    Private Const BKMRK_ABOVE As String = "HOLD_ABOVE"
    Private Const BKMRK_BELOW As String = "HOLD_BELOW"

    ''' <summary>
    ''' The Word counterpart of EditTextBody and EditHTMLBody. The first call appends the separator,
    ''' the logo picture linked to ThisWebSite (in a plain text mail its alternative text instead) and
    ''' the alternative message. Each call then adds, changes or deletes (g_LineChanges) the button's
    ''' lines in their bookmarks: the profile-language document of the button when GetInsrtDocNm
    ''' finds it, else the INI lines through AddINIDoc. Last, CSPRplcBdyVrbls fills the bookmarks.
    ''' </summary>
    Friend Sub EditWordBody(ByVal WdDoc As Word.Document, ByVal MyBodyFormat As Integer, ByVal BtnIndx As Integer, ByVal ThisHdrTxt As String,
                            ByVal ThisL1 As String, ByVal ThisL2 As String, ByVal ThisLogo As String, ByVal ThisWebSite As String,
                            ByVal ThisAltLogoTxt As String, ByVal ThisMessage As String, ByVal ThisAltMsgTxt As String, ByVal ThisMsgLnk As String,
                            ByVal ThsBtnTyp As Integer, ByVal ThsBdyTyp As Integer)
        Dim rng As Word.Range
        Dim oShp As Word.InlineShape
        Dim lngAbv As Integer
        Dim strInsrtFl As String = String.Empty
        Dim strBkMrkNm As String

        If Not WdDoc.Bookmarks.Exists(BKMRK_ABOVE) Then
            ' As in EditTextBody: an empty line, then the separator on a line of its own.
            rng = WdDoc.Range(WdDoc.Content.End, WdDoc.Content.End)
            If ThisHdrTxt <> "" Then rng.Text = vbCr & vbCr & ThisHdrTxt & vbCr Else rng.Text = vbCr
            lngAbv = rng.End
            rng = WdDoc.Range(lngAbv, lngAbv)
            If MyBodyFormat = g_olFormatPlain Then
                ' A plain text mail holds no picture.
                If ThisAltLogoTxt <> "" Then rng.Text = ThisAltLogoTxt & vbCr
            ElseIf ThisLogo <> "" Then
                oShp = WdDoc.InlineShapes.AddPicture(ThisLogo, False, True, rng)
                oShp.AlternativeText = ThisAltLogoTxt
                WdDoc.Hyperlinks.Add(oShp, ThisWebSite)
                rng = WdDoc.Range(oShp.Range.End, oShp.Range.End)
                rng.Text = vbCr
            End If
            If (ThisAltMsgTxt <> "") And Not ((g_Parameters.CSPName = "RENRAVEL Technologies, Inc.") And (g_Parameters.PrvtLbl = "1")) Then
                rng = WdDoc.Range(rng.End, rng.End)
                rng.Text = ThisAltMsgTxt & vbCr
            End If
            WdDoc.Bookmarks.Add(BKMRK_ABOVE, WdDoc.Range(lngAbv, lngAbv))
            WdDoc.Bookmarks.Add(BKMRK_BELOW, WdDoc.Range(rng.End, rng.End))
        End If

        If GetInsrtDocNm(BtnIndx, strInsrtFl) Then
            ' The document stands for both lines of the button, in line 1's place.
            If NumericOnly(CBButtonArray(CBB_INDX_L1_PSTN, BtnIndx)) = 0 Then strBkMrkNm = "H" Else strBkMrkNm = "L"
            AddBkMrkLnLocation(BtnIndx, "L1", strBkMrkNm, WdDoc)
            strBkMrkNm = "Btn" & BtnIndx & "L1" & strBkMrkNm
            If g_LineChanges = g_DELETE Then
                ' Takes the document out as it does a line.
                AddBtnTxtToWrdBody(MyBodyFormat, "", "", "", "", "", WdDoc, "", strBkMrkNm)
            Else
                rng = WdDoc.Bookmarks(strBkMrkNm).Range
                rng.InsertFile(strInsrtFl)
                WdDoc.Bookmarks.Add(strBkMrkNm, rng)
                RplcLnkVrbls(WdDoc)
            End If
        Else
            AddINIDoc(BtnIndx, WdDoc, MyBodyFormat, ThisL1, ThisL2)
        End If

        CSPRplcBdyVrbls(WdDoc)
    End Sub

    ''' <summary>
    ''' Makes the empty bookmark Btn&lt;BtnIndx&gt;&lt;LineNumber&gt;&lt;HL&gt; on a new line where the line
    ''' goes: at HOLD_ABOVE for "H", at HOLD_BELOW for "L". A line that has its bookmark keeps it, and a
    ''' delete makes none.
    ''' </summary>
    Friend Sub AddBkMrkLnLocation(ByVal BtnIndx As Integer, ByVal LineNumber As String, ByVal HL As String, ByVal MyWordDoc As Word.Document)
        Dim strBkMrkNm As String = "Btn" & BtnIndx & LineNumber & HL
        Dim strHld As String
        Dim lngPos As Integer

        If MyWordDoc.Bookmarks.Exists(strBkMrkNm) Or (g_LineChanges = g_DELETE) Then Exit Sub
        If HL = "H" Then strHld = BKMRK_ABOVE Else strHld = BKMRK_BELOW
        lngPos = MyWordDoc.Bookmarks(strHld).Range.Start
        MyWordDoc.Range(lngPos, lngPos).Text = vbCr
        MyWordDoc.Bookmarks.Add(strBkMrkNm, MyWordDoc.Range(lngPos, lngPos))
        MyWordDoc.Bookmarks.Add(strHld, MyWordDoc.Range(lngPos + 1, lngPos + 1))
    End Sub

    ''' <summary>
    ''' Writes a button line into its bookmark BkMrkNm, as EditHTMLBody builds it: BfrTxt, then when
    ''' DoURL is "1" DsplyTxt linked to URL (in a plain text mail the address itself) and AftrTxt, the
    ''' variables replaced; small when FntSz is 1. A delete takes the line out with its line end.
    ''' </summary>
    Friend Sub AddBtnTxtToWrdBody(ByVal MyBodyFormat As Integer, ByVal DoURL As String, ByVal BfrTxt As String, ByVal URL As String, ByVal DsplyTxt As String,
                                  ByVal AftrTxt As String, ByVal MyWordDoc As Word.Document, ByVal FntSz As String, ByVal BkMrkNm As String)
        Dim rng As Word.Range
        Dim rngLnk As Word.Range

        If Not MyWordDoc.Bookmarks.Exists(BkMrkNm) Then Exit Sub
        rng = MyWordDoc.Bookmarks(BkMrkNm).Range
        If g_LineChanges = g_DELETE Then
            MyWordDoc.Range(rng.Start, rng.End + 1).Text = ""
            Exit Sub
        End If

        If DoURL = "1" Then
            rng.Text = RplcVrbls(BfrTxt, "Text") & " "
            rngLnk = MyWordDoc.Range(rng.End, rng.End)
            URL = RplcVrbls(URL, "Text")
            If MyBodyFormat = g_olFormatPlain Then
                rngLnk.Text = URL
            Else
                rngLnk.Text = RplcVrbls(DsplyTxt, "Text")
                MyWordDoc.Hyperlinks.Add(rngLnk, URL)
            End If
            rngLnk = MyWordDoc.Range(rngLnk.End, rngLnk.End)
            rngLnk.Text = " " & RplcVrbls(AftrTxt, "Text")
        Else
            rng.Text = RplcVrbls(BfrTxt, "Text")
            rngLnk = rng
        End If
        rng = MyWordDoc.Range(rng.Start, rngLnk.End)
        MyWordDoc.Bookmarks.Add(BkMrkNm, rng)
        If NumericOnly(FntSz) = 1 Then rng.Font.Size = 8
    End Sub
End Module
