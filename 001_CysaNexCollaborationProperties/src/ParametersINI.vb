' Keeps the add-in's INI configuration in step with the shared CBButtonArray and g_Parameters.
' ReadData resolves the roaming-profile INI path, loads button rows from the Customizations
' section until the first empty key, shrinks the array to fit, then calls g_Parameters.Read.
' UpdateData encrypts the array in place, writes one pipe-delimited row per button, calls
' g_Parameters.Write and decrypts the array again. Raw INI access goes through the Win32
' profile-string calls. AddPrmtrs registers default names and values numbered 22 to 155, while
' IntlzINIFl and GetCstmINIFl place a seed or custom INI at the user's path.
Option Compare Text

Friend Module ParametersINI
  Private Const ParametersINI_marker As String = "^*|mdlParametersINI.bas,$Revision: 78 $,$Date: 3/21/15 11:42a $|"
  ''' <summary>
  ''' Row indices into the first dimension of CBButtonArray, each naming one field of a button, and
  ''' each button is one column. They also fix the field order of the pipe-delimited rows in the
  ''' INI, so renumbering one changes which stored field lands where when existing files are read.
  ''' CBB_INDX_SBJCT is the highest at 24 and sizes the array, giving 25 fields.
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
  ''' g_MAX_BTN_PRMTRS matches CBB_INDX_SBJCT. g_MxmPrmtr is the last number AddPrmtrs registers and
  ''' matches its final Case of 155.
  ''' </summary>
  Public Const g_MAX_BTN_PRMTRS As Integer = 24
  Public Const g_MxmPrmtr As Integer = 155

  Private Const CSIDL_APPDATA As Integer = 26
  Private Const CSIDL_COMMON_APPDATA As Integer = 35
  Private Const SHGFP_TYPE_CURRENT As Integer = 0
  Private Const SHGFP_TYPE_DEFAULT As Integer = 1

  Private Declare Function SHGetFolderPath Lib "shell32.dll" Alias "SHGetFolderPathA" (ByVal hwndOwner As Integer, ByVal nFolder As Integer, ByVal hToken As Integer, ByVal dwFlags As Integer, ByVal lpszPath As String) As Integer
  Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String, ByVal ReturnedString As String, ByVal StringSize As Integer, ByVal FileName As String) As Integer
  Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal SectionName As String, ByVal KeyName As String, ByVal KeyValue As String, ByVal FileName As String) As Integer

  Public Enum BtnStyle
    Standard = 0
    Profile = 1
  End Enum
  Private Enum PrflBtnSelection
    Standard = 0
    Profile = 1
    UserChoice = 2
  End Enum
  Public Enum ShowProfileChkBx
    DontShow = 0
    Show = 1
  End Enum
  ''' <summary>
  ''' Highest button column in use. It starts at 7, which is eight buttons, and ReadButtons lowers
  ''' it to the count it finds minus one. Every loop over buttons, including the encryption ones,
  ''' runs from 0 to this value, and ReadButtons never reads past it, so once lowered it cannot grow
  ''' again through a later ReadData.
  ''' </summary>
  Public g_Max_Btn_Indx As Integer = 7
  ''' <summary>
  ''' Fields by buttons, 25 rows by 8 columns at start. ReDim Preserve can change only the last
  ''' dimension, so only the button count can be resized.
  ''' </summary>
  Public CBButtonArray(CBB_INDX_SBJCT, g_Max_Btn_Indx) As String
  Public g_Parameters As New clsParameters
  Public g_IniFileName As String = ""
  Public g_DataFolder As String = ""
  ''' <summary>
  ''' Writes each button column as one INI key, "Button &lt;n&gt;", whose value is the trimmed
  ''' fields, each followed by a pipe. The first failed write returns False and leaves later buttons
  ''' unwritten. Keys beyond the current count are never removed from the INI.
  ''' </summary>
  Private Function UpdateButtons() As Boolean
    Dim ThisString As String
    Dim Indx As Integer
    Dim Entry As Integer

    For Entry = 0 To g_Max_Btn_Indx
      ThisString = ""
      For Indx = 0 To UBound(CBButtonArray)
        ' Fields must not contain a pipe: there is no escaping, and InsrtBtnArray would split such
        ' a field and shift every later one.
        ThisString = ThisString & Trim(CBButtonArray(Indx, Entry)) & "|"
      Next
      ' Each row has a "|" after every field, 25 separators in all. A row of only the
      ' separators, an all-empty button, is not written and leaves the existing INI entry untouched.
      If Len(ThisString) > UBound(CBButtonArray) + 1 Then
        If Not SaveSettingStr("Customizations", "Button " & Entry, ThisString, g_IniFileName) Then
          Return False
        End If
      End If
    Next

    Return True

  End Function
  ''' <summary>
  ''' Returns True only when every non-empty button row and g_Parameters.Write succeed; a failed
  ''' button write skips g_Parameters.Write entirely.
  ''' </summary>
  Public Function UpdateData() As Boolean
    Dim RtrnValue As Boolean = False

    ' Buttons are encrypted only for the write and decrypted afterwards, whether or not the
    ' writes succeed.
    Call CryptButtons()

    If Not UpdateButtons() Then
      GoTo EndFunction
    End If

    If Not g_Parameters.Write Then
      GoTo EndFunction
    End If

    RtrnValue = True

EndFunction:

    Call DeCryptButtons()

    Return RtrnValue

  End Function
  ''' <summary>
  ''' Loads buttons from "Button 0" upward and stops at the first key that is missing or blank, so
  ''' the INI numbering must be contiguous; a gap hides every button after it. It always returns
  ''' True, and the values go into the array exactly as stored, with no decryption here.
  ''' </summary>
  Private Function ReadButtons() As Boolean
    Dim ButtonString As String
    Dim Entry As Integer
    Dim RtrnValue As Boolean = True

    For Entry = 0 To g_Max_Btn_Indx
      ButtonString = GetSettingStr("Customizations", "Button " & Entry, "", g_IniFileName)
      If ButtonString.Trim = String.Empty Then
        Exit For
      End If
      Call InsrtBtnArray(Entry, ButtonString)
    Next
    ' After Exit For, Entry is the first missing key. With Button 0 to Button 2 present and Button
    ' 3 empty, Entry is 3 and the highest index becomes 2. When every key up to the old maximum is
    ' present, the For ends with Entry one past it and the value is unchanged. With Button 0 empty
    ' it becomes -1.
    g_Max_Btn_Indx = Entry - 1

    ' Keeps the fields of the loaded buttons and drops the rest. A value of -1 leaves zero
    ' columns, so later button loops run no iterations.
    ReDim Preserve CBButtonArray(CBB_INDX_SBJCT, g_Max_Btn_Indx)

    Return RtrnValue

  End Function
  ''' <summary>
  ''' GetIniFilePath sets g_IniFileName even when the file is missing and then returns False, so
  ''' this call fails. A later ReadData sees a non-empty name, skips the existence check and goes on
  ''' to read, where missing keys come back empty.
  ''' </summary>
  Public Function ReadData() As Boolean
    Dim RtrnValue As Boolean = False

    If (g_IniFileName = "") Then
      If Not GetIniFilePath() Then
        GoTo EndFunction
      End If
    End If

    If Not ReadButtons() Then
      GoTo EndFunction
    End If

    If Not g_Parameters.Read Then
      GoTo EndFunction
    End If

    RtrnValue = True

EndFunction:

    Return RtrnValue

  End Function
  ''' <summary>
  ''' Splits one stored row into column BtnIndx by walking pipe positions with 1-based InStr and
  ''' Mid. For "Join|Tip||" the pipes sit at 5, 9 and 10, giving field 0 "Join", field 1 "Tip" and
  ''' field 2 "". The search for field 3 starts at 11, past the end, so InStr gives 0, the length is
  ''' -11 and parsing stops with fields 3 to 24 unchanged.
  ''' </summary>
  Private Sub InsrtBtnArray(ByVal BtnIndx As Integer, ByVal ThisString As String)
    Dim Indx As Integer
    Dim StartPos As Integer
    Dim PrmtrLngth As Integer
    Dim FoundPosition As Integer

    If ThisString = "" Then
      Exit Sub
    End If

    StartPos = 1

    For Indx = 0 To UBound(CBButtonArray)
      FoundPosition = InStr(StartPos, ThisString, "|", CompareMethod.Text)
      PrmtrLngth = FoundPosition - StartPos
      ' A missing separator (InStr returns 0) ends parsing and leaves the remaining fields as
      ' they were; an empty field is stored as "".
      If PrmtrLngth < 0 Then
        Exit Sub
      End If
      CBButtonArray(Indx, BtnIndx) = Trim(Mid(ThisString, StartPos, PrmtrLngth))
      StartPos = FoundPosition + 1
    Next

  End Sub
  ''' <summary>
  ''' Sets g_DataFolder and g_IniFileName on every call, whether or not the file exists, and reports
  ''' only whether the INI is there; it creates neither the folder nor the file. GetCstmINIFl and
  ''' the read and write paths depend on these two globals.
  ''' </summary>
  Public Function GetIniFilePath() As Boolean
    Dim RtrnValue As Boolean
    Dim strAppFolder As String = ""

    RtrnValue = False

    'use a Roaming folder, so the ini will be carried over between windows instances on the same network
    g_DataFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Collaboration Addin"
    g_IniFileName = g_DataFolder & "\JCSOAdIn.ini"

    If My.Computer.FileSystem.FileExists(g_IniFileName) Then
      RtrnValue = True
    Else
      RtrnValue = False
    End If

    Return RtrnValue

  End Function
  ''' <summary>
  ''' Reads one INI value through GetPrivateProfileString, which returns the number of characters
  ''' copied, or the buffer size minus one when the value does not fit. iTempSize starts at that
  ''' truncation value so the body runs at least once. The loop retries with buffers of 8192 times
  ''' 1, 2, 3 and so on until the count differs from size minus one, at most 144 times. A
  ''' 10,000-character value returns 8191 from the 8192 buffer, then 10000 from the 16384 one, and
  ''' the loop stops.
  ''' </summary>
  Public Function GetSettingStr(ByVal Section As String, ByVal KeyName As String, ByVal DefaultValue As String, ByVal ThisINIFile As String) As String
    Dim strTemp As String
    Dim iTempSize As Integer
    Dim Indx As Integer

    Indx = 1
    Try
      strTemp = Space(8192)
      iTempSize = Len(strTemp) - 1
      Do Until iTempSize <> Len(strTemp) - 1
        strTemp = Space(8192 * Indx)
        iTempSize = GetPrivateProfileString(Section, KeyName, DefaultValue, strTemp, Len(strTemp), ThisINIFile)
        Indx = Indx + 1
        If Indx > 144 Then
          Exit Do
        End If
      Loop
      ' The result is everything before the first null the call wrote; the returned count is used
      ' only for the loop test.
      GetSettingStr = Left(strTemp, InStr(strTemp, Chr(0)) - 1)
    Catch ex As Exception
      GetSettingStr = ""
      MsgBox("Message ID 0022 - Failed loading the Configuration File. ", MsgBoxStyle.Exclamation)
      g_ThisError = "Message ID 0022 - Failed loading the Configuration File: " & vbNewLine
      My.Computer.FileSystem.WriteAllText(g_strLogFile, vbNewLine & System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": " & g_ThisError & ex.ToString, True)
    End Try

    Return GetSettingStr

  End Function
  Public Function SaveSettingStr(ByVal Section As String, ByVal KeyName As String, ByVal Setting As String, ByVal ThisINIFile As String) As Boolean
    Dim lngRet As Integer

    ' NOTE: The Write() method provides a better way to write an entire section or ini file.
    lngRet = WritePrivateProfileString(Section, KeyName, Setting, ThisINIFile)

    Return lngRet <> 0

  End Function
  ''' <summary>
  ''' Registers defaults with g_Parameters for every parameter number from StrtPrmtr through
  ''' g_MxmPrmtr, one AddParameter call per number, looping by GoTo. A number with no Case, such as
  ''' anything below 22, reuses the previous name and value, which start empty. A start above
  ''' g_MxmPrmtr still makes one call with empty strings, since the limit is tested after the call.
  ''' </summary>
  Public Sub AddPrmtrs(ByVal StrtPrmtr As Integer)
    Dim PrmtrNo As Integer
    Dim PrmtrNm As String
    Dim PrmtrVlu As String

    PrmtrNm = ""
    PrmtrVlu = ""

    PrmtrNo = StrtPrmtr

Go_Back:

    Select Case StrtPrmtr
      Case 22
        PrmtrNm = "DsplyLogo"
        PrmtrVlu = ""
      Case 23
        PrmtrNm = "DsplyLogoCRC"
        PrmtrVlu = ""
      Case 24
        PrmtrNm = "UseDsplyLogo"
        PrmtrVlu = "0"
      Case 25
        PrmtrNm = "DsplyLnk"
        PrmtrVlu = ""
      Case 26
        PrmtrNm = "DsplyTxt"
        PrmtrVlu = ""
      Case 27
        PrmtrNm = "CstmztnFlNm"
        PrmtrVlu = ""
      Case 28
        PrmtrNm = "RmndrVlu"
        PrmtrVlu = "0"
      Case 29
        PrmtrNm = "RmndrTm"
        PrmtrVlu = "15 minutes"
      Case 30
        PrmtrNm = "AdTClndr"
        PrmtrVlu = "0"
      Case 31
        PrmtrNm = "BrndNm"
        ' Option Compare Text makes this name test case-insensitive; BrndNm and SrvcPrvdr each
        ' pick their default from the same test.
        If g_Parameters.CSPName = "RENRAVEL Technologies, Inc." Then
          PrmtrVlu = "CalvoDorExecutive"
        Else
          PrmtrVlu = "INF_CoBrand"
        End If
      Case 32
        PrmtrNm = "SrvcPrvdr"
        If g_Parameters.CSPName = "RENRAVEL Technologies, Inc." Then
          PrmtrVlu = "WD1"
        Else
          PrmtrVlu = "INF"
        End If
      Case 33
        PrmtrNm = "HstNm"
        PrmtrVlu = "http://wip.calvodor.example"
      Case 34
        PrmtrNm = "EmlChkVlu"
        PrmtrVlu = "0"
      Case 35
        PrmtrNm = "EmlAdrs"
        PrmtrVlu = ""
      Case 36
        PrmtrNm = "PrvtLbl"
        PrmtrVlu = "0"
      Case 37
        PrmtrNm = "PrPdSprt"
        PrmtrVlu = "2007-01-01"
      Case 38
        PrmtrNm = "CstmTbLbl"
        PrmtrVlu = "Collaboration"
      Case 39
        PrmtrNm = "CstmGrpLbl"
        PrmtrVlu = "Setup"
      Case 40
        PrmtrNm = "OptnCptn"
        PrmtrVlu = "Collaboration"
      Case 41
        PrmtrNm = "WbSrvcURL"
        PrmtrVlu = ""
      Case 42
        PrmtrNm = "ShwWlcm"
        PrmtrVlu = "1"
      Case 43
        PrmtrNm = "Lngge"
        PrmtrVlu = "0"
      Case 44
        PrmtrNm = "CstmPrmtr1"
        PrmtrVlu = ""
      Case 45
        PrmtrNm = "CstmPrmtr2"
        PrmtrVlu = ""
      Case 46
        PrmtrNm = "CstmPrmtr3"
        PrmtrVlu = ""
      Case 47
        PrmtrNm = "CstmPrmtr4"
        PrmtrVlu = ""
      Case 48
        PrmtrNm = "CSPPRMTR0"
        PrmtrVlu = ""
      Case 49
        PrmtrNm = "CSPPRMTR1"
        PrmtrVlu = ""
      Case 50
        PrmtrNm = "CSPPRMTR2"
        PrmtrVlu = ""
      Case 51
        PrmtrNm = "CSPPRMTR3"
        PrmtrVlu = ""
      Case 52
        PrmtrNm = "CSPPRMTR4"
        PrmtrVlu = ""
      Case 53
        PrmtrNm = "CSPPRMTR5"
        PrmtrVlu = ""
      Case 54
        PrmtrNm = "CSPPRMTR6"
        PrmtrVlu = ""
      Case 55
        PrmtrNm = "CSPPRMTR7"
        PrmtrVlu = ""
      Case 56
        PrmtrNm = "CSPPRMTR8"
        PrmtrVlu = ""
      Case 57
        PrmtrNm = "CSPPRMTR9"
        PrmtrVlu = ""
      Case 58
        PrmtrNm = "CSPPRMTRLBL0"
        PrmtrVlu = ""
      Case 59
        PrmtrNm = "CSPPRMTRLBL1"
        PrmtrVlu = ""
      Case 60
        PrmtrNm = "CSPPRMTRLBL2"
        PrmtrVlu = ""
      Case 61
        PrmtrNm = "CSPPRMTRLBL3"
        PrmtrVlu = ""
      Case 62
        PrmtrNm = "CSPPRMTRLBL4"
        PrmtrVlu = ""
      Case 63
        PrmtrNm = "CSPPRMTRLBL5"
        PrmtrVlu = ""
      Case 64
        PrmtrNm = "CSPPRMTRLBL6"
        PrmtrVlu = ""
      Case 65
        PrmtrNm = "CSPPRMTRLBL7"
        PrmtrVlu = ""
      Case 66
        PrmtrNm = "CSPPRMTRLBL8"
        PrmtrVlu = ""
      Case 67
        PrmtrNm = "CSPPRMTRLBL9"
        PrmtrVlu = ""
      Case 68
        PrmtrNm = "CSPLST0"
        PrmtrVlu = ""
      Case 69
        PrmtrNm = "CSPLST1"
        PrmtrVlu = ""
      Case 70
        PrmtrNm = "CSPLSTLBL0"
        PrmtrVlu = ""
      Case 71
        PrmtrNm = "CSPLSTLBL1"
        PrmtrVlu = ""
      Case 72
        PrmtrNm = "FrmIcn"
        PrmtrVlu = ""
      Case 73
        PrmtrNm = "WlcmTxt"
        PrmtrVlu = ""
      Case 74
        PrmtrNm = "Bnr"
        PrmtrVlu = ""
      Case 75
        PrmtrNm = "CSPStUpInstrctns"
        PrmtrVlu = "Enter your Collaboration Plug-in Setup Information."
      Case 76
        PrmtrNm = "CSPStUpFrmTtl"
        PrmtrVlu = "Plug-in Setup"
      Case 77
        PrmtrNm = "RnOnc"
        PrmtrVlu = "0"
      Case 78
        PrmtrNm = "RnStUp"
        PrmtrVlu = "0"
      Case 79
        PrmtrNm = "Prxy"
        PrmtrVlu = "0"
      Case 80
        PrmtrNm = "PrxyDmn"
        PrmtrVlu = ""
      Case 81
        PrmtrNm = "PrxyPrt"
        PrmtrVlu = "0"
      Case 82
        PrmtrNm = "PrxySrvrNm"
        PrmtrVlu = ""
      Case 83
        PrmtrNm = "AnlLcns"
        PrmtrVlu = "0"
      Case 84
        PrmtrNm = "LcnsExprtnDt"
        PrmtrVlu = "3000-01-01"
      Case 85
        PrmtrNm = "RgstrtnPg"
        PrmtrVlu = "CollabAddin.htm"
      Case 86
        PrmtrNm = "StUpDAA"
        PrmtrVlu = "0" 'This is the Don't Ask Again for those CSPs who are prompted with a setup window
      Case 87
        PrmtrNm = "PrxyUid"
        PrmtrVlu = ""
      Case 88
        PrmtrNm = "PrxyPswrd"
        PrmtrVlu = ""
      Case 89
        PrmtrNm = "RghtsRsrvd"
        PrmtrVlu = "All rights reserved."
      Case 90
        PrmtrNm = "PrdctLcnsd"
        PrmtrVlu = "This product is licensed to:"
      Case 91
        PrmtrNm = "RbnExplr"
        PrmtrVlu = "0"
      Case 92
        PrmtrNm = "CBExplr"
        PrmtrVlu = "0"
      Case 93
        PrmtrNm = "LcnsdLogoCRC"
        ' Taken from g_Parameters at call time, so this default reflects whatever LogoCRC holds
        ' when AddPrmtrs runs.
        PrmtrVlu = g_Parameters.LogoCRC
      Case 94
        PrmtrNm = "IniVrsn"
        PrmtrVlu = "I1.1en-US"
      Case 95
        PrmtrNm = "Insert"
        PrmtrVlu = "\EndOfDoc"
        Case 96
            PrmtrNm = "ShwPrflBtn"
            PrmtrVlu = "0"
        Case 97
            PrmtrNm = "PrflOptnChkBxLbl"
            PrmtrVlu = "Show Profile DropDown"
        Case 98
            PrmtrNm = "ShwPrflOptnChkBx"
            PrmtrVlu = "0"
        Case 99
            PrmtrNm = "PrflNmLbl"
            PrmtrVlu = "Profile Name:"
        Case 100
            PrmtrNm = "PrflNmVlu"
            PrmtrVlu = ""
        Case 101
            PrmtrNm = "EmailHome"
            PrmtrVlu = "0"
        Case 102
            PrmtrNm = "EmailCustom"
            PrmtrVlu = "0"
        Case 103
            PrmtrNm = "AppointmentHome"
            PrmtrVlu = "0"
        Case 104
            PrmtrNm = "AppointmentCustom"
            PrmtrVlu = "0"
        Case 105
            PrmtrNm = "InboxHome"
            PrmtrVlu = "0"
        Case 106
            PrmtrNm = "CalendarHome"
            PrmtrVlu = "0"
        Case 107
            PrmtrNm = "ExplorerCustom"
            PrmtrVlu = "0"
        Case 108
            PrmtrNm = "Group1Label"
            PrmtrVlu = "Email"
        Case 109
            PrmtrNm = "Group2Label"
            PrmtrVlu = "Appointment"
        Case 110
            PrmtrNm = "Group3Label"
            PrmtrVlu = "Custom"
          Case 111
            PrmtrNm = "InboxOpenEmail"
            PrmtrVlu = "1"
        Case 112
            PrmtrNm = "CalendarOpenEmail"
            PrmtrVlu = "0"
        Case 113
            PrmtrNm = "PrflBtnRadio"
            PrmtrVlu = "0"
        Case 114
            PrmtrNm = "UseCookies"
            PrmtrVlu = "0"
        Case 115
            PrmtrNm = "ExplorerCustomOpenEmail"
            PrmtrVlu = "0"
        Case 116
            PrmtrNm = "StUpDAAText"
            PrmtrVlu = "Don't ask me this again"
          Case 117
              PrmtrNm = "CancelText"
              PrmtrVlu = "Cancel"

          Case 118
              PrmtrNm = "CheckForCustomLogo"
              PrmtrVlu = "0"

          Case 119
              PrmtrNm = "Subject"
              PrmtrVlu = ""

          Case 120
              PrmtrNm = "CCAPIToken"
              PrmtrVlu = ""

          Case 121
              PrmtrNm = "CCAPIConfCode"
              PrmtrVlu = ""

          Case 122
              PrmtrNm = "UpgradeDAA"
              PrmtrVlu = "False"

          Case 123
              PrmtrNm = "UpgradeRmdrDt"
              PrmtrVlu = "2010-01-01"

          Case 124
              PrmtrNm = "CountryPrmtr"
              PrmtrVlu = ""

          Case 125
              PrmtrNm = "PrtcpntCodePrmtr"
              PrmtrVlu = ""

          Case 126
              PrmtrNm = "PrflBtnLbl"
              PrmtrVlu = "Active Profile:"

          Case 127
              PrmtrNm = "PrflBtnTlTp"
              PrmtrVlu = "Select the profile for the user/project being scheduled"

          Case 128
              PrmtrNm = "UserGuideURL"
              PrmtrVlu = ""

          Case 129
              PrmtrNm = "HdrFontSz"
              PrmtrVlu = "Auto"
          Case 130
              PrmtrNm = "HdrBold"
              PrmtrVlu = "1"
          Case 131
              PrmtrNm = "UI_Text_Language"
              PrmtrVlu = ""
          Case 132
              PrmtrNm = "DanskdaDKButton0"
              PrmtrVlu = ""
          Case 133
              PrmtrNm = "DanskdaDKButton1"
              PrmtrVlu = ""
          Case 134
              PrmtrNm = "DanskdaDKButton2"
              PrmtrVlu = ""
          Case 135
              PrmtrNm = "DanskdaDKButton3"
              PrmtrVlu = ""
          Case 136
              PrmtrNm = "DeutschdeDEButton0"
              PrmtrVlu = ""
          Case 137
              PrmtrNm = "DeutschdeDEButton1"
              PrmtrVlu = ""
          Case 138
              PrmtrNm = "DeutschdeDEButton2"
              PrmtrVlu = ""
          Case 139
              PrmtrNm = "DeutschdeDEButton3"
              PrmtrVlu = ""
          Case 140
              PrmtrNm = "EnglishenGBButton0"
              PrmtrVlu = ""
          Case 141
              PrmtrNm = "EnglishenGBButton1"
              PrmtrVlu = ""
          Case 142
              PrmtrNm = "EnglishenGBButton2"
              PrmtrVlu = ""
          Case 143
              PrmtrNm = "EnglishenGBButton3"
              PrmtrVlu = ""
          Case 144
              PrmtrNm = "NorsknbNOButton0"
              PrmtrVlu = ""
          Case 145
              PrmtrNm = "NorsknbNOButton1"
              PrmtrVlu = ""
          Case 146
              PrmtrNm = "NorsknbNOButton2"
              PrmtrVlu = ""
          Case 147
              PrmtrNm = "NorsknbNOButton3"
              PrmtrVlu = ""
          Case 148
              PrmtrNm = "SvenskasvSEButton0"
              PrmtrVlu = ""
          Case 149
              PrmtrNm = "SvenskasvSEButton1"
              PrmtrVlu = ""
          Case 150
              PrmtrNm = "SvenskasvSEButton2"
              PrmtrVlu = ""
          Case 151
              PrmtrNm = "SvenskasvSEButton3"
              PrmtrVlu = ""
          Case 152
              PrmtrNm = "UseINI"
              PrmtrVlu = "1"
          Case 153
              PrmtrNm = "strfrmStUpTtl"
              PrmtrVlu = "Edit Profile Information"
          Case 154
              PrmtrNm = "strRgstrDAA"
              PrmtrVlu = "0"
          Case 155
              PrmtrNm = "strRegistered"
              PrmtrVlu = "1"


    End Select

    g_Parameters.AddParameter(PrmtrNm, PrmtrVlu)

    StrtPrmtr = StrtPrmtr + 1

    ' The number is incremented after the call, so g_MxmPrmtr itself is included. Adding a
    ' parameter means adding a new Case and raising g_MxmPrmtr together.
    If StrtPrmtr <= g_MxmPrmtr Then
      GoTo Go_Back
    End If

  End Sub
  ''' <summary>
  ''' Seeds the user's roaming folder from the CommonApplicationData copy when that folder holds the
  ''' INI, copying the whole folder and overwriting same-named files; without that INI it returns
  ''' False and touches nothing. A failure to create the target folder is ignored here, while errors
  ''' from CopyDirectory propagate to the caller. It sets neither g_DataFolder nor g_IniFileName,
  ''' though strIniFolder is the same path GetIniFilePath uses.
  ''' </summary>
  Public Function IntlzINIFl() As Boolean
    Dim strIniFolder As String
    Dim strAppFolder As String
    Dim strCommAppFolder As String

    strAppFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    strCommAppFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Collaboration Addin"
    strIniFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Collaboration Addin"
    If My.Computer.FileSystem.FileExists(strCommAppFolder & "\JCSOAdIn.ini") Then
      If Not My.Computer.FileSystem.DirectoryExists(strIniFolder) Then
        Try
          My.Computer.FileSystem.CreateDirectory(strIniFolder)
        Catch ex As Exception

        End Try
      End If
      My.Computer.FileSystem.CopyDirectory(strCommAppFolder, strIniFolder, True)
      Return True
    Else
      Return False
    End If

  End Function
  ''' <summary>
  ''' Moves a custom JCSOAdInCstm.ini over g_IniFileName, replacing it, first from g_DataFolder and
  ''' then from the root of the roaming application-data folder; when both exist, the second move
  ''' wins. It relies on GetIniFilePath having set both globals, and returns True if either file was
  ''' moved.
  ''' </summary>
  Public Function GetCstmINIFl() As Boolean
    Dim strAppFolder As String
    Dim RtrnValue As Boolean = False

    If My.Computer.FileSystem.FileExists(g_DataFolder & "\JCSOAdInCstm.ini") Then
      My.Computer.FileSystem.MoveFile(g_DataFolder & "\JCSOAdInCstm.ini", g_IniFileName, True)
      RtrnValue = True
    End If

    strAppFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    If My.Computer.FileSystem.FileExists(strAppFolder & "\JCSOAdInCstm.ini") Then
      My.Computer.FileSystem.MoveFile(strAppFolder & "\JCSOAdInCstm.ini", g_IniFileName, True)
      RtrnValue = True
    End If

    Return RtrnValue

  End Function
End Module
