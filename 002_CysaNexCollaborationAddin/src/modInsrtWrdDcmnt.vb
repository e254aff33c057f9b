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
            strWrdDocNm = ParametersINI.g_DataFolder & "\documents\" & strTxtButtonTxt & ".docx"
            ' The .docx wins when both exist; the .doc is tried only when no .docx is found.
            If My.Computer.FileSystem.FileExists(strWrdDocNm) Then
                InsertFileName = strWrdDocNm
            Else
                strWrdDocNm = ParametersINI.g_DataFolder & "\documents\" & strTxtButtonTxt & ".doc"
                If My.Computer.FileSystem.FileExists(strWrdDocNm) Then
                    InsertFileName = strWrdDocNm
                Else
                    ' no static version of the word document to insert
                    blnReturn = False
                End If
            End If
            If blnReturn Then
                strTxtDocNm = ParametersINI.g_DataFolder & "\documents\" & strTxtButtonTxt & ".txt"
                ' A .txt file beside the Word file turns off the checksum check for that button.
                If Not My.Computer.FileSystem.FileExists(strTxtDocNm) Then
                    ' Compare the checksums of the doc or docx file as distributed and what's currently in the customization parameter file to verify the docx file has not been modified after installation
                    ' Get the CRC for the docx or doc file
                    strWrdVrsnCrcValue = objCRC32.GetCrc32(strWrdDocNm)
                    strCrcValue = g_colCRC.getTextString(strTxtButtonTxt & ".docx")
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
                    ' Closes the first occurrence after the name plus one character, the single
                    ' digit of names such as PRMTR_VARIABLE & "1", giving "#name1#".
                    strAdrs = Left(strAdrs, i + PRMTR_VARIABLE.Length + 1) & "#" & Mid(strAdrs, i + PRMTR_VARIABLE.Length + 2)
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
End Module
