' Loads and saves the add-in's settings in a per-user INI file through the Win32 private-profile
' functions, keeping button definitions in the two-dimensional CBButtonArray and the other values
' in the shared g_Parameters object. GetIniFilePath fixes g_DataFolder and g_IniFileName under the
' user's application-data folder. ReadData resolves that path when it is still empty, parses the
' numbered "Button N" records of the Customizations section into the array, and then has
' g_Parameters read its values; UpdateData writes both back in the same order. IntlzINIFl,
' GetCstmINIFl and ReadCstmLogo seed or replace files in the data folder, taking them from the
' all-users application-data folder and from loose files in the application-data root. AddPrmtrs
' registers named parameters with their defaults by index. The button I/O, the custom INI move and
' the logo move all build on g_IniFileName and g_DataFolder, so GetIniFilePath, directly or
' through ReadData, has to run first.
Option Compare Text
Option Explicit On
Option Strict Off
Imports System.Environment
Imports System.Xml.Serialization
Imports System.IO

Module ParametersINI

Const ParametersINI_marker = "^*|mdlParametersINI.bas,$Revision: 82 $,$Date: 12/20/15 12:57a $|"

    Private Declare Function SHGetFolderPath Lib "shell32.dll" Alias "SHGetFolderPathA" _
                                             (ByVal hwndOwner As Integer, _
                                              ByVal nFolder As Integer, _
                                              ByVal hToken As Integer, _
                                              ByVal dwFlags As Integer, _
                                              ByVal lpszPath As String) As Integer

    Private Declare Function GetPrivateProfileString Lib "kernel32" _
                     Alias "GetPrivateProfileStringA" _
                     (ByVal SectionName As String, _
                      ByVal KeyName As String, _
                      ByVal DefaultValue As String, _
                      ByVal ReturnedString As String, _
                      ByVal StringSize As Integer, _
                      ByVal FileName As String) As Integer

    Private Declare Function WritePrivateProfileString Lib "kernel32" _
                     Alias "WritePrivateProfileStringA" _
                     (ByVal SectionName As String, _
                      ByVal KeyName As String, _
                      ByVal KeyValue As String, _
                      ByVal FileName As String) As Integer

Const CSIDL_APPDATA = 26
Const CSIDL_COMMON_APPDATA = 35

Const SHGFP_TYPE_CURRENT = 0         '  Current value.

Const SHGFP_TYPE_DEFAULT = 1         '  Default value.

''' <summary>
''' Empty until GetIniFilePath sets it. ReadData treats the empty value as "path not yet resolved",
''' and ReadButtons and UpdateButtons read and write the button records in this file.
''' </summary>
Public g_IniFileName As String = ""
''' <summary>
''' Set by GetIniFilePath. GetCstmINIFl and ReadCstmLogo build their target paths from it, so they
''' need it set before they run.
''' </summary>
Public g_DataFolder as String = ""

''' <summary>
''' Row indexes into the first dimension of CBButtonArray, which are also the field positions inside
''' a stored "Button N" record; the last, CBB_INDX_SBJCT at 24, equals g_MAX_BTN_PRMTRS.
''' </summary>
Public Const CBB_INDX_CPTN As Integer = 0
Public Const CBB_INDX_TLTP As Integer = 1
Public Const CBB_INDX_L1_TXT_BFR As Integer = 2
Public Const CBB_INDX_L1_DO_URL As Integer = 3
Public Const CBB_INDX_L1_URL_ADRS As Integer = 4
Public Const CBB_INDX_L1_TXT_TO_DSPLY As Integer = 5
Public Const CBB_INDX_L1_TXT_AFTR As Integer = 6
Public Const CBB_INDX_L2_TXT_BFR As Integer = 7
Public Const CBB_INDX_L2_DO_URL As Integer = 8
Public Const CBB_INDX_L2_URL_ADRS As Integer = 9
Public Const CBB_INDX_L2_TXT_TO_DSPLY As Integer = 10
Public Const CBB_INDX_L2_TXT_AFTR As Integer = 11
Public Const CBB_INDX_SHW_BTN As Integer = 12
Public Const CBB_INDX_TYP As Integer = 13
Public Const CBB_INDX_L1_PSTN As Integer = 14
Public Const CBB_INDX_L1_FNT_SZ As Integer = 15
Public Const CBB_INDX_L2_PSTN As Integer = 16
Public Const CBB_INDX_L2_FNT_SZ As Integer = 17
Public Const CBBIndxPrtcpntCd As Integer = 18
Public Const CBBIndxApntmntLctn As Integer = 19
Public Const CBBIndxSlctTyp As Integer = 20
Public Const CBBIndxEdtCptnTltp As Integer = 21
Public Const CBBIndxCspCstmID As Integer = 22
Public Const CBB_INDX_STYLE As Integer = 23
Public Const CBB_INDX_SBJCT As Integer = 24

''' <summary>
''' Highest button column. It starts at 7, so the array begins with 8 buttons, and ReadButtons
''' lowers it to the last record it found; the button read and write loops both run only up to its
''' current value.
''' </summary>
Public g_Max_Btn_Indx As Integer = 7
''' <summary>
''' Highest field row. With zero-based bounds each button has 25 fields, which is the count
''' UpdateButtons writes per record.
''' </summary>
Public Const g_MAX_BTN_PRMTRS As Integer = 24
''' <summary>
''' Last parameter index handled by AddPrmtrs; its loop stops after this value.
''' </summary>
Public Const g_MxmPrmtr As Integer = 155

''' <summary>
''' Indexed (field, button), so each button is a column. ReadButtons resizes only the button
''' dimension, the last one, which is the only dimension ReDim Preserve may change.
''' </summary>
Public CBButtonArray(g_MAX_BTN_PRMTRS, g_Max_Btn_Indx) As String

''' <summary>
''' Single shared parameter store. ReadData and UpdateData have it read and write its values,
''' AddPrmtrs adds entries to it, and ReadCstmLogo sets its logo and link fields.
''' </summary>
Public g_Parameters As New clsParameters

Private Enum PrflBtnSelection
    Standard = 0
    Profile = 1
    UserChoice = 2
End Enum

Enum BtnStyle
    Standard = 0
    Profile = 1
End Enum

Enum ShowProfileChkBx
    DontShow = 0
    Show = 1
End Enum

''' <summary>
''' Writes each button to Customizations "Button N" as its 25 trimmed fields, each followed by "|".
''' Returns False when a write fails.
''' </summary>
Private Function UpdateButtons() As Boolean

Dim BtnPrmtr As Integer
Dim BtnIndx As Integer
Dim BtnString As String

    ' Runs only to the current g_Max_Btn_Indx. After ReadButtons has lowered it, higher-numbered
    ' entries already in the file are left untouched.
    For BtnIndx = 0 To g_Max_Btn_Indx
        
        BtnString = ""
    
        ' UBound of the first dimension is 24, so each record gets 25 fields and 25 separators.
        ' For example, a button holding only the caption "Go" becomes "Go|" followed by 24 more
        ' "|", a length of 27, which passes the length test below.
        For BtnPrmtr = 0 To UBound(CBButtonArray)
        
            BtnString = BtnString & Trim(CBButtonArray(BtnPrmtr, BtnIndx)) & "|"
        Next
    
        ' A record of only the 25 separators, an all-empty button, is not written, so the entry
        ' already in the file stays.
        If Len(BtnString) > UBound(CBButtonArray) + 1 Then
            If Not SaveSettingStr("Customizations", "Button " & CStr(BtnIndx), BtnString, g_IniFileName) Then
                ' Returns False, the function's default, and the remaining buttons are not
                ' written.
                Exit Function
            End If
        End If
    Next

    UpdateButtons = True
    
End Function

''' <summary>
''' Writes the button records and then the parameters. DeCryptButtons runs after the writes, also
''' when one of them fails.
''' </summary>
Public Function UpdateData() As Boolean

    Call CryptButtons()
    
    ' AndAlso skips g_Parameters.Write when UpdateButtons returns False, so the parameters are
    ' written only when no button write failed.
    UpdateData = UpdateButtons() AndAlso g_Parameters.Write
   
    Call DeCryptButtons()

End Function

''' <summary>
''' Reads "Button 0", "Button 1" and onward from Customizations until the first missing or blank
''' record, and parses each record into its column. It always returns True.
''' </summary>
Private Function ReadButtons() As Boolean

Dim BtnIndx As Integer
Dim BtnString As String

    ReadButtons = True

    For BtnIndx = 0 To g_Max_Btn_Indx
    
        BtnString = GetSettingStr("Customizations", "Button " & CStr(BtnIndx), "", _
                                   g_IniFileName)
    
        If BtnString.Trim = String.Empty Then
            ' Stops at the first gap, so a record stored after a blank or missing number is never
            ' read.
            Exit For
        End If
        
        Call InsrtBtnArray(BtnIndx, BtnString)
    Next
    
    ' After a full pass the For counter ends at g_Max_Btn_Indx + 1. With all 8 records present
    ' this gives 7 again; with "Button 3" missing it gives 2; with "Button 0" missing it gives -1.
    g_Max_Btn_Indx = BtnIndx - 1
                     
    ' Keeps the fields of the remaining columns and drops the rest; with -1 the button dimension
    ' has no columns. Because the loop bound was this same variable, a later ReadButtons reads no
    ' more buttons than this one kept.
    ReDim Preserve CBButtonArray(g_MAX_BTN_PRMTRS, g_Max_Btn_Indx)

End Function

Public Function ReadData() As Boolean

    ReadData = False
    
    ' Resolves the path only while it is empty. GetIniFilePath sets g_IniFileName even when the
    ' file is missing, so a later call after a failed one skips the existence check.
    If g_IniFileName = "" Then
        If Not GetIniFilePath() Then
            Exit Function
        End If
    End If
    
    ' Buttons are read before parameters. A False from either step makes ReadData return False,
    ' and values already loaded stay in place.
    If Not ReadButtons() Then
        Exit Function
    End If

    If Not g_Parameters.Read Then
        Exit Function
    End If
   
    ReadData = True
   
End Function

''' <summary>
''' Splits one "|"-terminated record into the rows of column BtnIndx, trimming each field. For
''' example, "Cap|Tip|x" puts "Cap" in row 0 and "Tip" in row 1, then stops because no third
''' separator exists, so the trailing "x" is dropped. Fields beyond the 25th are ignored.
''' </summary>
Private Sub InsrtBtnArray(BtnIndx As Integer, _
                          ThisString As String)
    
Dim BtnPrmtrs As String
Dim BtnPrmtr As Integer
Dim SbStrngLngth As Integer
Dim TxtStrt As Integer
Dim Pos As Integer

         ' An empty record leaves the whole column unchanged.
         If ThisString = "" Then Exit Sub
    
         TxtStrt = 1
         
         For BtnPrmtr = 0 To UBound(CBButtonArray)
         
            Pos = InStr(TxtStrt, ThisString, "|", vbTextCompare)
            SbStrngLngth = Pos - TxtStrt
            
            ' Stops when no separator remains (Pos = 0 makes the length negative). Rows from there
            ' on keep their previous contents; an empty field is stored as "".
            If SbStrngLngth < 0 Then Exit Sub
            
            CBButtonArray(BtnPrmtr, BtnIndx) = Trim(Mid(ThisString, TxtStrt, SbStrngLngth))
            
            ' The next field starts just after this separator.
            TxtStrt = Pos + 1
         Next
 
End Sub

''' <summary>
''' Builds the data folder and the INI path under the roaming application-data folder and stores
''' both globals before checking existence, so they are set even when it returns False. The result
''' only says whether the INI file exists.
''' </summary>
Public Function GetIniFilePath() As Boolean

Dim strPath As String

    strPath = ""
    GetIniFilePath = False
    g_DataFolder = GetFolderPath(SpecialFolder.ApplicationData) & "\Collaboration Addin"
    g_IniFileName = g_DataFolder & "\JCSOAdIn.ini"

    If My.Computer.FileSystem.FileExists(g_IniFileName) Then
        GetIniFilePath = True
    Else
        GetIniFilePath = False
    End If
    
End Function

''' <summary>
''' Reads one key through GetPrivateProfileString, with DefaultValue returned by the API when the
''' key is absent, and grows the buffer until the value fits.
''' </summary>
Public Function GetSettingStr(Section As String, _
                              KeyName As String, _
                              DefaultValue As String, _
                              ThisINIFile As String) As String   ' Return Value

    Dim FnsdStrng As String
    Dim StrngLngth As Integer
    Dim BffrMltplr As Integer
    
    BffrMltplr = 1
    
    Try
   
       FnsdStrng = Space$(8192)

       StrngLngth = Len(FnsdStrng) - 1
   
       ' The API returns the buffer size minus one when it had to cut the value, and that result
       ' triggers a retry with a larger buffer. Presetting StrngLngth to 8191 forces the first
       ' pass; the passes then use 8192, 16384, 24576 and more characters.
       Do Until StrngLngth <> Len(FnsdStrng) - 1
    
           FnsdStrng = Space$(8192 * BffrMltplr)
    
           StrngLngth = GetPrivateProfileString(Section, _
                                                KeyName, _
                                                DefaultValue, _
                                                FnsdStrng, _
                                                Len(FnsdStrng), _
                                                ThisINIFile)
           BffrMltplr = BffrMltplr + 1
           
           ' Caps the growth: the pass with multiplier 144, a buffer of 1,179,648 characters, is
           ' the last. A value still cut at that size is returned truncated.
           If BffrMltplr > 144 Then
                Exit Do
           End If
       
       Loop
      
       ' Keeps the text before the first Chr(0) the API wrote after the value. If the buffer holds
       ' no Chr(0), Left$ is given a length of -1, which throws and leads into the Catch block.
       GetSettingStr = Left$(FnsdStrng, InStr(FnsdStrng, Chr(0)) - 1)
       
       Exit Try
       
        Catch ex As Exception
            ' On any exception the caller gets "" rather than its default. Before that, the user
            ' sees a message box and the full exception is appended with a timestamp to
            ' g_strLogFile.
            GetSettingStr = ""
            MsgBox("Message ID 0022 - Failed loading the Configuration File. ", vbExclamation)
            g_ThisError = "Message ID 0022 - Failed loading the Configuration File: " & vbNewLine
            My.Computer.FileSystem.WriteAllText(g_strLogFile, vbNewLine & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": " & g_ThisError & ex.ToString, True)
    End Try
  
End Function

''' <summary>
''' Unlike GetSettingStr, this has no exception handler and shows no message; callers act only on
''' the returned Boolean.
''' </summary>
Public Function SaveSettingStr(Section As String, _
                          KeyName As String, _
                          Setting As String, _
                          ThisINIFile As String) As Boolean
   
    Dim ApiResult As Integer
  
    ' The API returns 0 when the write fails; that is passed on as False.
    ApiResult = WritePrivateProfileString(Section, _
                                          KeyName, _
                                          Setting, _
                                          ThisINIFile)

    Return ApiResult <> 0

End Function

''' <summary>
''' Registers parameters StrtPrmtr through g_MxmPrmtr with g_Parameters, each under the fixed name
''' and default set in its Case. For example, AddPrmtrs(153) adds strfrmStUpTtl, strRgstrDAA and
''' strRegistered. Do...Loop While runs the body at least once. An index with no Case, below 22 or a
''' start above 155, passes on the name and value left from the previous pass, which are "" on the
''' first pass.
''' </summary>
Public Sub AddPrmtrs(StrtPrmtr As Integer)

Dim PrmtrNm As String
Dim PrmtrVl As String
Dim Prmtr As Integer

    PrmtrNm = ""
    PrmtrVl = ""
    
    Prmtr = StrtPrmtr
    
    Do
        Select Case StrtPrmtr
            Case 22
                PrmtrNm = "DsplyLogo"
                PrmtrVl = ""
            Case 23
                PrmtrNm = "DsplyLogoCRC"
                PrmtrVl = ""
            Case 24
                PrmtrNm = "UseDsplyLogo"
                PrmtrVl = "0"
            Case 25
                PrmtrNm = "DsplyLnk"
                PrmtrVl = ""
            Case 26
                PrmtrNm = "DsplyTxt"
                PrmtrVl = ""
            Case 27
                PrmtrNm = "CstmztnFlNm"
                PrmtrVl = ""
            Case 28
                PrmtrNm = "RmndrVlu"
                PrmtrVl = "0"
            Case 29
                PrmtrNm = "RmndrTm"
                PrmtrVl = "15 minutes"
            Case 30
                PrmtrNm = "AdTClndr"
                PrmtrVl = "0"
            Case 31
                PrmtrNm = "BrndNm"
                ' CSPName must be set before AddPrmtrs runs. Under Option Compare Text this match
                ' against the fixed provider name ignores case, and any other name takes the
                ' second default, as in the next case too.
                If g_Parameters.CSPName = "RENRAVEL Technologies, Inc." Then
                    PrmtrVl = "WebDialogsExecutive"
                Else
                    PrmtrVl = "INF_CoBrand"
                End If
            Case 32
                PrmtrNm = "SrvcPrvdr"
                If g_Parameters.CSPName = "RENRAVEL Technologies, Inc." Then
                    PrmtrVl = "WD1"
                Else
                    PrmtrVl = "INF"
                End If
            Case 33
                PrmtrNm = "HstNm"
                PrmtrVl = "http://wip.webdialogs.com"
            Case 34
                PrmtrNm = "EmlChkVlu"
                PrmtrVl = "0"
            Case 35
                PrmtrNm = "EmlAdrs"
                PrmtrVl = ""
            Case 36
                PrmtrNm = "PrvtLbl"
                PrmtrVl = "0"
            Case 37
                PrmtrNm = "PrPdSprt"
                PrmtrVl = "2007-01-01"
            Case 38
                PrmtrNm = "CstmTbLbl"
                PrmtrVl = "Collaboration"
            Case 39
                PrmtrNm = "CstmGrpLbl"
                PrmtrVl = "Setup"
            Case 40
                PrmtrNm = "OptnCptn"
                PrmtrVl = "Collaboration"
            Case 41
                PrmtrNm = "WbSrvcURL"
                PrmtrVl = ""
            Case 42
                PrmtrNm = "ShwWlcm"
                PrmtrVl = "1"
            Case 43
                PrmtrNm = "Lngge"
                PrmtrVl = "0"
            Case 44
                PrmtrNm = "CstmPrmtr1"
                PrmtrVl = ""
            Case 45
                PrmtrNm = "CstmPrmtr2"
                PrmtrVl = ""
            Case 46
                PrmtrNm = "CstmPrmtr3"
                PrmtrVl = ""
            Case 47
                PrmtrNm = "CstmPrmtr4"
                PrmtrVl = ""
            Case 48
                PrmtrNm = "CSPPRMTR0"
                PrmtrVl = ""
            Case 49
                PrmtrNm = "CSPPRMTR1"
                PrmtrVl = ""
            Case 50
                PrmtrNm = "CSPPRMTR2"
                PrmtrVl = ""
            Case 51
                PrmtrNm = "CSPPRMTR3"
                PrmtrVl = ""
            Case 52
                PrmtrNm = "CSPPRMTR4"
                PrmtrVl = ""
            Case 53
                PrmtrNm = "CSPPRMTR5"
                PrmtrVl = ""
            Case 54
                PrmtrNm = "CSPPRMTR6"
                PrmtrVl = ""
            Case 55
                PrmtrNm = "CSPPRMTR7"
                PrmtrVl = ""
            Case 56
                PrmtrNm = "CSPPRMTR8"
                PrmtrVl = ""
            Case 57
                PrmtrNm = "CSPPRMTR9"
                PrmtrVl = ""
            Case 58
                PrmtrNm = "CSPPRMTRLBL0"
                PrmtrVl = ""
            Case 59
                PrmtrNm = "CSPPRMTRLBL1"
                PrmtrVl = ""
            Case 60
                PrmtrNm = "CSPPRMTRLBL2"
                PrmtrVl = ""
            Case 61
                PrmtrNm = "CSPPRMTRLBL3"
                PrmtrVl = ""
            Case 62
                PrmtrNm = "CSPPRMTRLBL4"
                PrmtrVl = ""
            Case 63
                PrmtrNm = "CSPPRMTRLBL5"
                PrmtrVl = ""
            Case 64
                PrmtrNm = "CSPPRMTRLBL6"
                PrmtrVl = ""
            Case 65
                PrmtrNm = "CSPPRMTRLBL7"
                PrmtrVl = ""
            Case 66
                PrmtrNm = "CSPPRMTRLBL8"
                PrmtrVl = ""
            Case 67
                PrmtrNm = "CSPPRMTRLBL9"
                PrmtrVl = ""
            Case 68
                PrmtrNm = "CSPLST0"
                PrmtrVl = ""
            Case 69
                PrmtrNm = "CSPLST1"
                PrmtrVl = ""
            Case 70
                PrmtrNm = "CSPLSTLBL0"
                PrmtrVl = ""
            Case 71
                PrmtrNm = "CSPLSTLBL1"
                PrmtrVl = ""
            Case 72
                PrmtrNm = "FrmIcn"
                PrmtrVl = ""
            Case 73
                PrmtrNm = "WlcmTxt"
                PrmtrVl = ""
            Case 74
                PrmtrNm = "Bnr"
                PrmtrVl = ""
            Case 75
                PrmtrNm = "CSPStUpInstrctns"
                PrmtrVl = "Enter your Collaboration Plug-in Setup Information."
            Case 76
                PrmtrNm = "CSPStUpFrmTtl"
                PrmtrVl = "Plug-in Setup"
            Case 77
                PrmtrNm = "RanOnce"
                PrmtrVl = "0"
            Case 78
                PrmtrNm = "RnStUp"
                PrmtrVl = "0"
            Case 79
                PrmtrNm = "Prxy"
                PrmtrVl = "0"
            Case 80
                PrmtrNm = "PrxyDmn"
                PrmtrVl = ""
            Case 81
                PrmtrNm = "PrxyPrt"
                PrmtrVl = "0"
            Case 82
                PrmtrNm = "PrxySrvrNm"
                PrmtrVl = ""
            Case 83
                PrmtrNm = "AnlLcns"
                PrmtrVl = "0"
            Case 84
                PrmtrNm = "LcnsExprtnDt"
                PrmtrVl = "3000-01-01"
            Case 85
                PrmtrNm = "RgstrtnPg"
                PrmtrVl = "CollabAddin.htm"
            Case 86
                PrmtrNm = "StUpDAA"
                PrmtrVl = "0"
            Case 87
                PrmtrNm = "PrxyUid"
                PrmtrVl = ""
            Case 88
                PrmtrNm = "PrxyPswrd"
                PrmtrVl = ""
            Case 89
                PrmtrNm = "RghtsRsrvd"
                PrmtrVl = "All rights reserved."
            Case 90
                PrmtrNm = "PrdctLcnsd"
                PrmtrVl = "This product is licensed to:"
            Case 91
                PrmtrNm = "RbnExplr"
                PrmtrVl = "0"
            Case 92
                PrmtrNm = "CBExplr"
                PrmtrVl = "0"
            Case 93
                PrmtrNm = "LcnsdLogoCRC"
                ' Copies g_Parameters.LogoCRC as it stands at the moment AddPrmtrs runs.
                PrmtrVl = g_Parameters.LogoCRC
            Case 94
                PrmtrNm = "IniVrsn"
                PrmtrVl = "I1.1en-US"   'This MUST be set to the Revision/Language of the DEFAULT.ini file
            Case 95
                PrmtrNm = "Insert"
                PrmtrVl = "\EndOfDoc"
            Case 96
                PrmtrNm = "ShwPrflBtn"
                PrmtrVl = "0"
            Case 97
                PrmtrNm = "PrflOptnChkBxLbl"
                PrmtrVl = "Show Profile DropDown"
            Case 98
                PrmtrNm = "ShwPrflOptnChkBx"
                PrmtrVl = "0"
            Case 99
                PrmtrNm = "PrflNmLbl"
                PrmtrVl = "Profile Name:"
            Case 100
                PrmtrNm = "PrflNmVlu"
                PrmtrVl = ""
            Case 101
                PrmtrNm = "EmailHome"
                PrmtrVl = "0"
            Case 102
                PrmtrNm = "EmailCustom"
                PrmtrVl = "0"
            Case 103
                PrmtrNm = "AppointmentHome"
                PrmtrVl = "0"
            Case 104
                PrmtrNm = "AppointmentCustom"
                PrmtrVl = "0"
            Case 105
                PrmtrNm = "InboxHome"
                PrmtrVl = "0"
            Case 106
                PrmtrNm = "CalendarHome"
                PrmtrVl = "0"
            Case 107
                PrmtrNm = "ExplorerCustom"
                PrmtrVl = "0"
            Case 108
                PrmtrNm = "Group1Label"
                PrmtrVl = "Email"
            Case 109
                PrmtrNm = "Group2Label"
                PrmtrVl = "Appointment"
            Case 110
                PrmtrNm = "Group3Label"
                PrmtrVl = "Custom"
            Case 111
                PrmtrNm = "InboxOpenEmail"
                PrmtrVl = "1"
            Case 112
                PrmtrNm = "CalendarOpenEmail"
                PrmtrVl = "0"
            Case 113
                PrmtrNm = "PrflBtnRadio"
                PrmtrVl = "0"
            Case 114
                PrmtrNm = "UseCookies"
                PrmtrVl = "0"   'Cookies are not currently supported
            Case 115
                PrmtrNm = "ExplorerCustomOpenEmail"
                PrmtrVl = "0"
            Case 116
                PrmtrNm = "StUpDAAText"
                PrmtrVl = "Don't ask me this again"
            Case 117
                PrmtrNm = "CancelText"
                PrmtrVl = "Cancel"
            Case 118
                PrmtrNm = "CheckForCustomLogo"
                PrmtrVl = "0"
            Case 119
                PrmtrNm = "Subject"
                PrmtrVl = ""
            Case 120
                PrmtrNm = "CCAPIToken"
                PrmtrVl = ""
            Case 121
                PrmtrNm = "CCAPIConfCode"
                PrmtrVl = ""
            Case 122
                PrmtrNm = "UpgradeDAA"
                PrmtrVl = "False"
            Case 123
                PrmtrNm = "UpgradeRmdrDt"
                PrmtrVl = "2010-01-01"
            Case 124
                PrmtrNm = "CountryPrmtr"
                PrmtrVl = ""
            Case 125
                PrmtrNm = "PrtcpntCodePrmtr"
                PrmtrVl = ""
            Case 126
                PrmtrNm = "PrflBtnLbl"
                PrmtrVl = "Active Profile:"
            Case 127
                PrmtrNm = "PrflBtnTlTp"
                PrmtrVl = "Select the profile for the user/project being scheduled"
            Case 128
                PrmtrNm = "UserGuideURL"
                PrmtrVl = ""
            Case 129
                PrmtrNm = "HdrFontSz"
                PrmtrVl = "Auto"
            Case 130
                PrmtrNm = "HdrBold"
                PrmtrVl = "1"  'Default is Bold
            Case 131
                PrmtrNm = "DanskdaDKButton0"
                PrmtrVl = ""
            Case 132
                PrmtrNm = "DanskdaDKButton1"
                PrmtrVl = ""
            Case 133
                PrmtrNm = "DanskdaDKButton2"
                PrmtrVl = ""
            Case 134
                PrmtrNm = "DanskdaDKButton3"
                PrmtrVl = ""
            Case 135
                PrmtrNm = "DeutschdeDEButton0"
                PrmtrVl = ""
            Case 136
                PrmtrNm = "DeutschdeDEButton1"
                PrmtrVl = ""
            Case 137
                PrmtrNm = "DeutschdeDEButton2"
                PrmtrVl = ""
            Case 138
                PrmtrNm = "DeutschdeDEButton3"
                PrmtrVl = ""
            Case 139
                PrmtrNm = "EnglishenGBButton0"
                PrmtrVl = ""
            Case 140
                PrmtrNm = "EnglishenGBButton1"
                PrmtrVl = ""
            Case 141
                PrmtrNm = "EnglishenGBButton2"
                PrmtrVl = ""
            Case 142
                PrmtrNm = "EnglishenGBButton3"
                PrmtrVl = ""
            Case 143
                PrmtrNm = "NorsknbNOButton0"
                PrmtrVl = ""
            Case 144
                PrmtrNm = "NorsknbNOButton1"
                PrmtrVl = ""
            Case 145
                PrmtrNm = "NorsknbNOButton2"
                PrmtrVl = ""
            Case 146
                PrmtrNm = "NorsknbNOButton3"
                PrmtrVl = ""
            Case 147
                PrmtrNm = "SvenskasvSEButton0"
                PrmtrVl = ""
            Case 148
                PrmtrNm = "SvenskasvSEButton1"
                PrmtrVl = ""
            Case 149
                PrmtrNm = "SvenskasvSEButton2"
                PrmtrVl = ""
            Case 150
                PrmtrNm = "SvenskasvSEButton3"
                PrmtrVl = ""
            Case 151
                PrmtrNm = "UI_Text_Language"
                PrmtrVl = ""
            Case 152
                PrmtrNm = "UseINI"
                PrmtrVl = "1"
            Case 153
                PrmtrNm = "strfrmStUpTtl"
                PrmtrVl = "Edit Profile Information"
            Case 154
                PrmtrNm = "strRgstrDAA"
                PrmtrVl = "0"
            Case 155
                PrmtrNm = "strRegistered"
                PrmtrVl = "0"
           
        End Select

        ' Called once per index, in ascending order from StrtPrmtr.
        g_Parameters.AddParameter(PrmtrNm, PrmtrVl)
        
        StrtPrmtr = StrtPrmtr + 1
        
    Loop While StrtPrmtr <= g_MxmPrmtr
   
End Sub

''' <summary>
''' Seeds the per-user data folder from the all-users application-data folder. Only when that common
''' folder holds JCSOAdIn.ini is the whole folder, subfolders included, copied over, overwriting
''' same-named files, and True returned. It computes the folder paths itself and does not set
''' g_DataFolder.
''' </summary>
Public Function IntlzINIFl() As Boolean

Dim CmmnDtaFolder As String
Dim CmnDsktpFolder As String
Dim DataFolder As String

    CmnDsktpFolder = GetFolderPath(SpecialFolder.ApplicationData)
    CmmnDtaFolder = GetFolderPath(SpecialFolder.CommonApplicationData) & "\Collaboration Addin"
    DataFolder = GetFolderPath(SpecialFolder.ApplicationData) & "\Collaboration Addin"
    
    If My.Computer.FileSystem.FileExists(CmmnDtaFolder & "\JCSOAdIn.ini") Then
        ' Errors from CreateDirectory are swallowed here. CopyDirectory has no handler, so its
        ' exceptions reach the caller.
        If Not My.Computer.FileSystem.DirectoryExists(DataFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(DataFolder)
            Catch ex As Exception

            End Try
        End If
            
        My.Computer.FileSystem.CopyDirectory(CmmnDtaFolder, DataFolder, True)
        
        IntlzINIFl = True
    Else
        IntlzINIFl = False
    End If
    
End Function

''' <summary>
''' Replaces the INI file with a JCSOAdInCstm.ini from the data folder or the application-data root;
''' the move removes the source. The two places are checked in that order, so when both hold the
''' file, the root copy is moved last and is the one kept. Returns True if either file was moved.
''' </summary>
Public Function GetCstmINIFl() As Boolean

    GetCstmINIFl = False
      
    If My.Computer.FileSystem.FileExists(g_DataFolder & "\JCSOAdInCstm.ini") Then
        My.Computer.FileSystem.MoveFile((g_DataFolder & "\JCSOAdInCstm.ini"), g_IniFileName, True)
        GetCstmINIFl = True
    End If
    
    Dim strOldPath As String = GetFolderPath(SpecialFolder.ApplicationData)
    
    If My.Computer.FileSystem.FileExists(strOldPath & "\JCSOAdInCstm.ini") Then
        My.Computer.FileSystem.MoveFile((strOldPath & "\JCSOAdInCstm.ini"), g_IniFileName, True)
        GetCstmINIFl = True
    End If
    
End Function
''' <summary>
''' Picks up a custom logo and custom text dropped into the application-data root. Only the first
''' logo found, checking .jpg, then .gif, then .png, is moved into g_DataFolder as Logo with the
''' same extension, replacing any existing file; its name and CRC are stored in g_Parameters, and
''' any other logo files stay where they are.
''' </summary>
Friend Sub ReadCstmLogo()

Dim CstmztnFolder As String
Dim oLogoCRC As New CRC32

    CstmztnFolder = GetFolderPath(SpecialFolder.ApplicationData)

    With g_Parameters
    
    If My.Computer.FileSystem.FileExists(CstmztnFolder & "\CustomLogo.jpg") Then
        My.Computer.FileSystem.MoveFile(CstmztnFolder & "\CustomLogo.jpg", g_DataFolder & "\Logo.jpg", True)
        .DsplyLogo = "Logo.jpg"
        ' The CRC is computed from the file at its new location, after the move.
        .DsplyLogoCRC = oLogoCRC.GetCrc32(g_DataFolder & "\Logo.jpg")
    ElseIf My.Computer.FileSystem.FileExists(CstmztnFolder & "\CustomLogo.gif") Then
        My.Computer.FileSystem.MoveFile(CstmztnFolder & "\CustomLogo.gif", g_DataFolder & "\Logo.gif", True)
        g_Parameters.DsplyLogo = "Logo.gif"
        .DsplyLogoCRC = oLogoCRC.GetCrc32(g_DataFolder & "\Logo.gif")
    ElseIf My.Computer.FileSystem.FileExists(CstmztnFolder & "\CustomLogo.png") Then
        My.Computer.FileSystem.MoveFile(CstmztnFolder & "\CustomLogo.png", g_DataFolder & "\Logo.png", True)
        g_Parameters.DsplyLogo = "Logo.png"
        .DsplyLogoCRC = oLogoCRC.GetCrc32(g_DataFolder & "\Logo.png")
    End If
    
    ' The XML must deserialize as clsLogoLink. Its AppointmentText and Link go both to the
    ' g_LogoTxt and g_LogoLink globals and to the matching parameters. There is no Catch here, so
    ' malformed XML throws to the caller before the delete and the file stays.
    If My.Computer.FileSystem.FileExists(CstmztnFolder & "\CustomText.xml") Then

        Dim xser As New XmlSerializer(GetType(clsLogoLink))
        
        Dim AppndText As New clsLogoLink
        
        Dim xmlText As String = My.Computer.FileSystem.ReadAllText(CstmztnFolder & "\CustomText.xml")

        ' Under Option Strict Off, the Object that Deserialize returns is assigned to AppndText
        ' without a cast.
        Using reader As New StringReader(xmlText)

            ' Use the Deserialize method to restore the object's state.
            AppndText = xser.Deserialize(reader)
            
            g_LogoTxt = AppndText.AppointmentText
            g_Parameters.DsplyTxt = g_LogoTxt
            g_LogoLink = AppndText.Link
            g_Parameters.DsplyLnk = g_LogoLink

        End Using

        ' Clean up the variables.
        AppndText = Nothing
        xser = Nothing
            
        ' Sent to the Recycle Bin only after a successful read, so a later call does not apply the
        ' text again. These values reach the INI file only when g_Parameters is written later, for
        ' example by UpdateData.
        My.Computer.FileSystem.DeleteFile(CstmztnFolder & "\CustomText.xml", _
          Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
          Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
    End If
        
    End With
    
    oLogoCRC = Nothing
    
End Sub

End Module
