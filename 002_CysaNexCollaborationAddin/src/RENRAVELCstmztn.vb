' Fills the named bookmarks of a Word document with values from the current profile and the
' current schedule, and holds the variable-name constants the Word insertion code matches on.
' WordRplcBdyVrbls walks the document's bookmarks and picks each value by the bookmark's name. It
' reads g_objCurrentProfile and g_objSchdl, so both must be set before it is called. Option
' Compare Text makes every name comparison here case-insensitive, so a bookmark "cspprmtr3"
' matches too.
Option Compare Text
Imports Microsoft.Office.Interop
Module RENRAVELCstmztn
    Const RENRAVELCstmztn_marker As String = "^*|RENRAVELCstmztn.bas,$Revision: 8 $,$Date: 11/11/15 10:47p $|"
    ' Constants required by code from UTIL035
    ''' <summary>
    ''' Name prefixes of the profile's custom parameters (CSPPRMTR0 to 9) and lists (CSPLST0 to 1),
    ''' as bookmarks and hyperlink variables in the Word documents.
    ''' </summary>
    Friend Const PRMTR_VARIABLE As String = "CSPPRMTR"
    ''' <summary>
    ''' RplcLnkVrbls treats a hyperlink SubAddress as a variable when it holds this prefix or
    ''' PRMTR_VARIABLE.
    ''' </summary>
    Friend Const LIST_VARIABLE As String = "CSPLST"
    ''' <summary>
    ''' Makes "CSPPRMTR0", the profile property and bookmark for the participant code.
    ''' </summary>
    Friend Const CNST_PRTCPNT_CD As String = PRMTR_VARIABLE & "0"
    ''' <summary>
    ''' Profile property holding the language; GetInsrtDocNm builds the per-language document name
    ''' from it.
    ''' </summary>
    Friend Const CNST_LANGUAGE As String = "CstmPrmtr1"
    ''' <summary>
    ''' Makes "CSPLST0"; the list constant on the next line makes "CSPLST1".
    ''' </summary>
    Friend Const CNST_DL_NMBR_PRMTR_NM As String = LIST_VARIABLE & "0"
    Friend Const CNST_CITY_MBL_NMBR_PRMTR_NM As String = LIST_VARIABLE & "1"
    ''' <summary>
    ''' GetInsrtDocNm writes this into the profile when CstmPrmtr1 is empty, and saves the profile.
    ''' </summary>
    Friend Const CNST_DEFAULT_LANGUAGE As String = "English en-US"
    Private Const CNST_NO_NETWORK As String = "You must be connected to a network and Outlook must be Online to use this function."
    '*************************************************************
    ' Replace Body Variables
    '
    ' Functions:
    '       Set bookmarks in the body of the word document to
    '       substitution values
    '
    ' In Parameters: 
    '       Word Document
    '
    ' Out Parameters: 
    '       Word Document with bookmark values replaced
    '
    '*************************************************************
    Friend Sub WordRplcBdyVrbls(ByRef oWrdDoc As Word.Document)
        Dim oWrdBookmarks As Word.Bookmarks = oWrdDoc.Bookmarks
        Dim oWrdBkMrk As Word.Bookmark = Nothing
        Dim strBkMrkNm As String
        Dim strDLNmbr As String
        Dim strCityMblNmbr As String
        Dim strDrtn As String
        Dim i As Integer
        ' Counts down because setting a bookmark's Range.Text removes that bookmark from the
        ' collection; counting up would shift later indexes and skip entries.
        For i = oWrdBookmarks.Count To 1 Step -1
            oWrdBkMrk = oWrdBookmarks(i)
            strBkMrkNm = oWrdBkMrk.Name
            ' The first matching branch wins. Bookmarks whose names match no branch are left as
            ' they are.
            If strBkMrkNm = CNST_PRTCPNT_CD Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(CNST_PRTCPNT_CD)
            ElseIf strBkMrkNm = CNST_DL_NMBR_PRMTR_NM Then
                strDLNmbr = g_objCurrentProfile.getPropertyByName(CNST_DL_NMBR_PRMTR_NM)
                ' List values go through RplcVrbls first, so variables inside them are filled in;
                ' the parameter branches below insert the profile value as it stands.
                strDLNmbr = RplcVrbls(strDLNmbr, "Text")
                oWrdBkMrk.Range.Text = strDLNmbr
            ElseIf strBkMrkNm = CNST_CITY_MBL_NMBR_PRMTR_NM Then
                strCityMblNmbr = g_objCurrentProfile.getPropertyByName(CNST_CITY_MBL_NMBR_PRMTR_NM)
                strCityMblNmbr = RplcVrbls(strCityMblNmbr, "Text")
                oWrdBkMrk.Range.Text = strCityMblNmbr
            ElseIf strBkMrkNm = CNST_PRTCPNT_CD Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(CNST_PRTCPNT_CD)
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "1" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "1")
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "2" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "2")
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "3" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "3")
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "4" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "4")
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "5" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "5")
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "6" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "6")
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "7" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "7")
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "8" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "8")
            ElseIf strBkMrkNm = PRMTR_VARIABLE & "9" Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(PRMTR_VARIABLE & "9")
            ElseIf strBkMrkNm = CNST_DL_NMBR_PRMTR_NM Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(CNST_DL_NMBR_PRMTR_NM)
            ElseIf strBkMrkNm = CNST_CITY_MBL_NMBR_PRMTR_NM Then
                oWrdBkMrk.Range.Text = g_objCurrentProfile.getPropertyByName(CNST_CITY_MBL_NMBR_PRMTR_NM)
            ElseIf strBkMrkNm = "LOCATION" Then
                oWrdBkMrk.Range.Text = g_objSchdl.Lctn
            ElseIf strBkMrkNm = "STARTDATE" Then
                ' Dates use the system's short date format; the times below use the schedule's own
                ' TmFrmt format string.
                oWrdBkMrk.Range.Text = g_objSchdl.StrtDtTm.ToShortDateString
            ElseIf strBkMrkNm = "STARTTIME" Then
                oWrdBkMrk.Range.Text = g_objSchdl.StrtDtTm.ToString(g_objSchdl.TmFrmt)
            ElseIf strBkMrkNm = "ENDDATE" Then
                oWrdBkMrk.Range.Text = g_objSchdl.EndDtTm.Date.ToShortDateString
            ElseIf strBkMrkNm = "ENDTIME" Then
                oWrdBkMrk.Range.Text = g_objSchdl.EndDtTm.ToString(g_objSchdl.TmFrmt)
            ElseIf strBkMrkNm = "TIMEZONE" Then
                oWrdBkMrk.Range.Text = g_objSchdl.TmZnNm
            ElseIf strBkMrkNm = "DURATION" Then
                ' The duration is turned into text by CalculateHrsMnts before it is written.
                strDrtn = CalculateHrsMnts(g_objSchdl.Drtn)
                oWrdBkMrk.Range.Text = strDrtn
            End If
        Next
        ' After the loop only the last bookmark fetched is still referenced here, so it and the
        ' collection are released.
        ReleaseComObject(oWrdBkMrk)
        oWrdBkMrk = Nothing
        ReleaseComObject(oWrdBookmarks)
        oWrdBookmarks = Nothing
    End Sub
End Module
