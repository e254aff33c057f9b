' Loads customization data from a cookie store and applies it to the add-in's parameters, current
' profile and button table. ReadCstmData is the entry point: GetCookies fills the module-level
' cookie text, then the per-button cookies, the Parameters cookie and the logo cookie are read in
' turn, button rows are normalized and UpdateData is called. Every reader parses g_Cookies, so
' GetCookies must run first. Cookie values are "%"-escaped runs of "name=value|" pairs, which
' UnEscape decodes before they are split by key. Option Compare Text makes comparisons and Select
' Case matching case-insensitive, so "language" matches "Language".
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Reflection
Imports CysaNex.CollaborationAddin.basOutlook
Imports CysaNex.CollaborationAddin.GlobalDeclarations


Module modCstmPrmtrs

    ' Custom Parameter Routines

    Private Const modCstmPrmtrs_marker As String = "^*|modCstmPrmtrs.bas,$Revision: 27 $,$Date: 12/20/15 12:57a $|"

    ''' <summary>
    ''' Raw cookie text from the cookie server, in "name=value;" entries. Only GetCookies sets it,
    ''' and it is left empty when there are no cookies or the request fails.
    ''' </summary>
    Private g_Cookies As String

    ''' <summary>
    ''' Maps a display name to the abbreviation used as a profile property or parameter name. On a
    ''' match it sets the ByRef argument and returns True. The CSPPRMTR and CSPLST names map to
    ''' themselves, so they are accepted unchanged.
    ''' </summary>
    Public Function VldCstmPrmtr(ByVal PrmtrNm As String, ByRef PrmtrAbrvtn As String) As Boolean

        Dim VldCstmPrmtr_Err As Boolean = True

        Select Case PrmtrNm
            Case "Alt Logo Displayed"
                PrmtrAbrvtn = "UseDsplyLogo"
            Case "Alt Logo Hyperlink"
                PrmtrAbrvtn = "DsplyLnk"
            Case "Alt Logo Name"
                PrmtrAbrvtn = "DsplyLogo"
            Case "Alt Logo Text"
                PrmtrAbrvtn = "DsplyTxt"
            Case "Control Caption"
                PrmtrAbrvtn = "CntrlBtnCptn"
            Case "Control Drop Down"
                PrmtrAbrvtn = "CntrlBtn"
            Case "Control Tooltip"
                PrmtrAbrvtn = "CntrlBtnTltp"
            Case "Edit Buttons"
                PrmtrAbrvtn = "EditAccess"
            Case "Logo Hyperlink"
                PrmtrAbrvtn = "CSPWebSite"
            Case "Logo Text"
                PrmtrAbrvtn = "AltLogoTxt"
            Case "Message Hyperlink"
                PrmtrAbrvtn = "MessageLink"
            Case "Message Text"
                PrmtrAbrvtn = "AltMsgTxt"
            Case "Message URL"
                PrmtrAbrvtn = "Message"
            Case "Outlook Command Bar Name"
                PrmtrAbrvtn = "OECmdBrNm"
            Case "Separator Text"
                PrmtrAbrvtn = "SeparatorTxt"
            Case "WD Brand Name"
                PrmtrAbrvtn = "BrndNm"
            Case "WD Host"
                PrmtrAbrvtn = "HstNm"
            Case "WD Service Provider"
                PrmtrAbrvtn = "SrvcPrvdr"
            Case "Word Command Bar Name"
                PrmtrAbrvtn = "WECmdBrNm"
            Case "Ribbon Tab Label"
                PrmtrAbrvtn = "CstmTbLbl"
            Case "Ribbon Group Label"
                PrmtrAbrvtn = "CstmGrpLbl"
            Case "Option Tab Label"
                PrmtrAbrvtn = "OptnCptn"
            Case "WS Host URL"
                PrmtrAbrvtn = "WbSrvcURL"
            Case "Show Welcome"
                PrmtrAbrvtn = "ShwWlcm"
            Case "Language"
                PrmtrAbrvtn = "Lngge"
            Case "Custom Parameter 1"
                PrmtrAbrvtn = "CstmPrmtr1"
            Case "Custom Parameter 2"
                PrmtrAbrvtn = "CstmPrmtr2"
            Case "Custom Parameter 3"
                PrmtrAbrvtn = "CstmPrmtr3"
            Case "Custom Parameter 4"
                PrmtrAbrvtn = "CstmPrmtr4"
            Case "CSPPRMTR0"
                PrmtrAbrvtn = "CSPPRMTR0"
            Case "CSPPRMTR1"
                PrmtrAbrvtn = "CSPPRMTR1"
            Case "CSPPRMTR2"
                PrmtrAbrvtn = "CSPPRMTR2"
            Case "CSPPRMTR3"
                PrmtrAbrvtn = "CSPPRMTR3"
            Case "CSPPRMTR4"
                PrmtrAbrvtn = "CSPPRMTR4"
            Case "CSPPRMTR5"
                PrmtrAbrvtn = "CSPPRMTR5"
            Case "CSPPRMTR6"
                PrmtrAbrvtn = "CSPPRMTR6"
            Case "CSPPRMTR7"
                PrmtrAbrvtn = "CSPPRMTR7"
            Case "CSPPRMTR8"
                PrmtrAbrvtn = "CSPPRMTR8"
            Case "CSPPRMTR9"
                PrmtrAbrvtn = "CSPPRMTR9"
            Case "CSPPRMTRLBL0"
                PrmtrAbrvtn = "CSPPRMTRLBL0"
            Case "CSPPRMTRLBL1"
                PrmtrAbrvtn = "CSPPRMTRLBL1"
            Case "CSPPRMTRLBL2"
                PrmtrAbrvtn = "CSPPRMTRLBL2"
            Case "CSPPRMTRLBL3"
                PrmtrAbrvtn = "CSPPRMTRLBL3"
            Case "CSPPRMTRLBL4"
                PrmtrAbrvtn = "CSPPRMTRLBL4"
            Case "CSPPRMTRLBL5"
                PrmtrAbrvtn = "CSPPRMTRLBL5"
            Case "CSPPRMTRLBL6"
                PrmtrAbrvtn = "CSPPRMTRLBL6"
            Case "CSPPRMTRLBL7"
                PrmtrAbrvtn = "CSPPRMTRLBL7"
            Case "CSPPRMTRLBL8"
                PrmtrAbrvtn = "CSPPRMTRLBL8"
            Case "CSPPRMTRLBL9"
                PrmtrAbrvtn = "CSPPRMTRLBL9"
            Case "CSPLST0"
                PrmtrAbrvtn = "CSPLST0"
            Case "CSPLST1"
                PrmtrAbrvtn = "CSPLST1"
            Case "CSPLSTLBL0"
                PrmtrAbrvtn = "CSPLSTLBL0"
            Case "CSPLSTLBL1"
                PrmtrAbrvtn = "CSPLSTLBL1"
            Case "Form Icon"
                PrmtrAbrvtn = "FrmIcn"
            Case "Welcome Text"
                PrmtrAbrvtn = "WlcmTxt"
            Case "Banner"
                PrmtrAbrvtn = "Bnr"
            Case "SetUp Form Instructions"
                PrmtrAbrvtn = "CSPStUpInstrctns"
            Case "Setup Form Title"
                PrmtrAbrvtn = "CSPStUpFrmTtl"
            Case "Run Once"
                PrmtrAbrvtn = "RanOnce"
            Case "Run Setup"
                PrmtrAbrvtn = "RnStUp"
            Case "Purchase Page"
                PrmtrAbrvtn = "RgstrtnPg"
            Case "Insertion Point"
                PrmtrAbrvtn = "Insert"
            Case "Use Profile Button"
                PrmtrAbrvtn = "ShwPrflBtn"
            Case "Profile Checkbox Label"
                PrmtrAbrvtn = "PrflOptnChkBxLbl"
            Case "User Can Choose Profile"
                PrmtrAbrvtn = "ShwPrflOptnChkBx"
            Case "Subject"
                PrmtrAbrvtn = "Subject"
            ' On no match PrmtrAbrvtn keeps whatever value it had. ChngPrmtrArray reuses one
            ' variable across pairs, so callers must check the return value before using it.
            Case Else
                VldCstmPrmtr_Err = False
        End Select

        Return VldCstmPrmtr_Err

    End Function

    ''' <summary>
    ''' Cookie names are 1-based while array columns are 0-based. With g_Max_Btn_Indx = 3, cookies
    ''' Button1 to Button4 fill columns 0 to 3. A missing cookie yields "" and leaves its column
    ''' unchanged.
    ''' </summary>
    Public Sub ReadCstmBtns()

        Dim BtnCkVlu As String
        Dim itmndx As Integer

        ' Read Button Cookies and put into arrays

        For itmndx = 0 To g_Max_Btn_Indx
            ' "&" binds more loosely than "+", so itmndx + 1 is computed first: itmndx 0 gives
            ' "Button1", not "Button01".
            BtnCkVlu = GetCookieStr("Button" & itmndx + 1)
            ChngBtnArray(itmndx, BtnCkVlu)
        Next itmndx

    End Sub

    ''' <summary>
    ''' Walks the cookie with ndx as a 1-based cursor, one "key=value|" pair at a time. For
    ''' "Caption=Send|Tooltip=Go|", "=" is found at 8, so the key is Mid(1, 7) = "Caption" and ndx
    ''' becomes 9. "|" is found at 13, so the value is Mid(9, 4) = "Send" and ndx becomes 14 for the
    ''' next pair. GetCookieStr guarantees the trailing "|" that ends the last pair.
    ''' </summary>
    Private Sub ChngBtnArray(ByVal Btn As Integer, ByVal ThisCookie As String)

        Dim ItmLngth As Integer
        Dim key, Vlu As String
        Dim ndx, ndx2, ndx3 As Integer

        If Not ThisCookie = "" Then
            ndx = 1

            Do Until ndx > Len(ThisCookie)
                ndx2 = InStr(ndx, ThisCookie, "=", CompareMethod.Text)

                ' Read Key
                ItmLngth = ndx2 - ndx
                key = Trim(Mid(ThisCookie, ndx, ItmLngth))
                ndx = ndx2 + 1
                ndx3 = InStr(ndx, ThisCookie, "|", CompareMethod.Text)
                ' A value with no closing "|" stops parsing this cookie. Pairs already applied
                ' stay applied, and the message shows the 0-based column, not the cookie's number.
                If ndx3 = 0 Then
                    MsgBoxMsg("Message ID 5000 - No value for Button " & CStr(Btn) & ", Name " & key, 48)
                    Exit Do
                End If
                ItmLngth = ndx3 - ndx

                Vlu = Trim(Mid(ThisCookie, ndx, ItmLngth))
                ndx = ndx3 + 1
                ' SetBtn trims the value again and reports names it does not know, so one bad name
                ' does not stop the loop.
                SetBtn(Btn, key, Vlu)
            Loop
        End If

    End Sub

    ''' <summary>
    ''' The order matters. The cookies must be loaded before anything parses them. Parameters are
    ''' read before the logo because ReadCstmLogo tests DsplyLogo and UseDsplyLogo, which the
    ''' Parameters cookie may just have changed. FxBtns runs after the buttons so it normalizes the
    ''' types that were just loaded. A blank or whitespace-only file name skips the whole process.
    ''' </summary>
    Public Sub ReadCstmData()

        Dim CookieFile As String

        ' Customization file location

        CookieFile = g_Parameters.CstmztnFlNm
        If Not Trim(CookieFile) = "" Then
            GetCookies(CookieFile)
            ReadCstmBtns()
            ReadCstmPrmtrs()
            ReadCstmLogo()
            FxBtns()
            UpdateData()
        End If

    End Sub

    ''' <summary>
    ''' All parameter pairs travel in one cookie named "Parameters".
    ''' </summary>
    Public Sub ReadCstmPrmtrs()

        Dim PrmtrCkVlu As String

        ' Read Parameter Cookies

        PrmtrCkVlu = GetCookieStr("Parameters")
        ChngPrmtrArray(PrmtrCkVlu)

    End Sub

    ''' <summary>
    ''' Uses the same cursor parse as ChngBtnArray. An empty string skips the loop. Because this
    ''' method is public, a direct caller must end the last pair with "|" itself, since only
    ''' GetCookieStr adds it.
    ''' </summary>
    Public Sub ChngPrmtrArray(ByVal ThisString As String)

        ' Change Parameter Array values from Cookies

        Dim key As String
        Dim PrmtrAbbrvtn As String = ""
        Dim ndx As Integer
        Dim ndx2 As Integer
        Dim ndx3 As Integer
        Dim ItmLngth As Integer
        Dim Vlu As String

        ' Separate out key value pairs
        ' keys are separated by "=" and values are separated by "|"

        ndx = 1

        Do Until ndx > Len(ThisString)
            ndx2 = InStr(ndx, ThisString, "=", CompareMethod.Text)

            ' Read Key
            ItmLngth = ndx2 - ndx
            key = Trim(Mid(ThisString, ndx, ItmLngth))
            ndx = ndx2 + 1
            ndx3 = InStr(ndx, ThisString, "|", CompareMethod.Text)
            ' A missing "|" ends the parse, so later pairs are not applied.
            If ndx3 = 0 Then
                MsgBoxMsg("Message ID 5001 - No value for Parameter Name " & key, MsgBoxStyle.Critical)
                Exit Do
            End If
            ItmLngth = ndx3 - ndx

            Vlu = Trim(Mid(ThisString, ndx, ItmLngth))
            ndx = ndx3 + 1
            ' An unknown name is reported and skipped, but parsing continues with the next pair,
            ' unlike the missing "|" case above.
            If VldCstmPrmtr(key, PrmtrAbbrvtn) Then
                ' The profile holds some of the parameters under their abbreviation. If
                ' setPropertyByName finds no such property, the abbreviation names a parameter of
                ' the parameters file.

                If Not g_objCurrentProfile.setPropertyByName(PrmtrAbbrvtn, Vlu) Then
                    g_Parameters.UpdateParameter(PrmtrAbbrvtn, Vlu)
                End If
            Else
                MsgBoxMsg("Message ID 5002 - Invalid Parameter Name " & key & ". The parameter has not been updated.", MsgBoxStyle.Critical)
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Acts only when the logo is licensed and enabled, a file name is set and g_Cookies contains
    ''' "Logo=". It Base64-decodes the cookie, writes the bytes to the data folder and stores their
    ''' CRC32 in DsplyLogoCRC. Any error jumps to ReadCstmLogo_Err.
    ''' </summary>
    Private Sub ReadCstmLogo()

        ' Files are Base64 encoded when saved as cookies.  They are
        ' decoded here.

        Dim b64 As CBase64
        Dim decodedBytes() As Byte
        Dim objCrC32 As CRC32
        Dim i, j As Integer
        Dim encodedLogo As String = ""
        Dim LogoFlnm As String = ""
        Dim writer As BinaryWriter
        Dim reader As FileStream

        On Error GoTo ReadCstmLogo_Err

        LogoFlnm = g_Parameters.DsplyLogo

        If g_Parameters.DsplyLogoLcns = "1" And g_Parameters.UseDsplyLogo = "1" And Not LogoFlnm = "" And _
           Not (InStr(g_Cookies, "Logo=", CompareMethod.Text) = 0) Then

            ' This reserved logo name is refused: UseDsplyLogo is turned off and no file is
            ' written.
            If g_Parameters.DsplyLogo = "JCSOAdIn.jpg" Then
                g_Parameters.UseDsplyLogo = "0"
                MsgBoxMsg("Message ID 5003 - The Customization process is trying to change the RENRAVEL Technologies Logo image." & System.Environment.NewLine & _
                          "This is not a valid option." & System.Environment.NewLine & _
                          "The Logo Customization Process is being aborted.", MsgBoxStyle.Critical)
            Else
                ' Extract the Logo cookie

                i = InStr(g_Cookies, "Logo=", CompareMethod.Text) + 5
                ' i points just past the 5 characters of "Logo=", and j finds the ";" that ends
                ' the entry. For "Logo=abcd|;", i = 6, j = 11 and Mid(6, 5) = "abcd|".
                j = InStr(i, g_Cookies, ";", CompareMethod.Text)
                encodedLogo = Mid(g_Cookies, i, j - i)

                ' Then decode it back to the original JPG file

                encodedLogo = UnEscape(encodedLogo)
                ' Drops the pair terminator, so "abcd|" becomes "abcd" before decoding.
                If Right(encodedLogo, 1) = "|" Then encodedLogo = Left(encodedLogo, Len(encodedLogo) - 1)

                b64 = New CBase64()
                decodedBytes = b64.Decode(encodedLogo)

                ' A name that resolves outside g_DataFolder, such as one containing "..\", fails
                ' IsInDataFolder. The throw goes to the error handler, so no file is written.
                LogoFlnm = g_DataFolder & "\" & LogoFlnm
                If Not IsInDataFolder(LogoFlnm) Then
                    Throw New IOException("The logo file name " & g_Parameters.DsplyLogo & " does not refer to a file in the data folder.")
                End If
                ' FileMode.Create overwrites any existing logo file of the same name.
                reader = New FileStream(LogoFlnm, FileMode.Create, FileAccess.Write)
                writer = New BinaryWriter(reader)
                writer.Write(decodedBytes)

                objCrC32 = New CRC32()
                ' The CRC is taken from the decoded bytes in memory, not read back from disk.
                g_Parameters.DsplyLogoCRC = objCrC32.GetCrc32String(New MemoryStream(decodedBytes))
                reader.Dispose()
            End If
        End If

        ' Skips the error message on success.
        GoTo readCstmLogo_exit

ReadCstmLogo_Err:
        MsgBoxMsg("Message ID 5004 - The Customization process could not create the custom logo." & System.Environment.NewLine & _
                            "The Logo Customization Process is being aborted." & System.Environment.NewLine & _
                            "Error Description: " & Err.Description, MsgBoxStyle.Critical)

readCstmLogo_exit:
        ' Cleanup runs on both paths, and Resume Next keeps it from raising a further error.
        On Error Resume Next
        b64 = Nothing

        objCrC32 = Nothing

    End Sub

    ''' <summary>
    ''' Both paths are normalized with GetFullPath before comparing. The forced trailing separator
    ''' stops "C:\Data2\x.jpg" from matching "C:\Data". The length test rejects the folder itself,
    ''' and the comparison ignores case. With g_DataFolder "C:\Data", "C:\Data\..\x.jpg" resolves to
    ''' "C:\x.jpg" and returns False.
    ''' </summary>
    Private Function IsInDataFolder(ByVal FlPth As String) As Boolean

        Dim DataDir As String = Path.GetFullPath(g_DataFolder & "\")
        If Not DataDir.EndsWith(Path.DirectorySeparatorChar) Then DataDir = DataDir & Path.DirectorySeparatorChar
        Dim FullFlPth As String = Path.GetFullPath(FlPth)

        Return FullFlPth.Length > DataDir.Length AndAlso FullFlPth.StartsWith(DataDir, StringComparison.OrdinalIgnoreCase)

    End Function

    ''' <summary>
    ''' Replaces each "%XX" with the character whose hex code is XX, so "a%7Cb" becomes "a|b". The
    ''' search resumes just after the inserted character, so "%2541" becomes "%41" and is not
    ''' decoded a second time.
    ''' </summary>
    Public Function UnEscape(ByVal ThisString As String) As String

        Dim udx As Integer

        udx = InStr(ThisString, "%", CompareMethod.Text)
        ' When a sequence such as "%zz" fails to convert, the assignment is skipped. The search
        ' then moves past it and leaves it unchanged.
        On Error Resume Next
        ' InStr returns 0 when nothing is found, which ends the loop. Any other position counts as
        ' True.
        While udx
            ThisString = Left(ThisString, udx - 1) & Chr(CInt("&H" & Mid(ThisString, udx + 1, 2))) & Mid(ThisString, udx + 3, Len(ThisString))
            udx = InStr(udx + 1, ThisString, "%", CompareMethod.Text)
        End While

        Return ThisString

    End Function

    ''' <summary>
    ''' Finds the first occurrence of the name, skips the name and its "=" (the +1) and reads up to
    ''' the next ";". The result is unescaped and normalized to end with exactly one trailing "|"
    ''' and to lose one leading "|". "Parameters=Language%3DEN;" yields "Language=EN|". An absent
    ''' name yields "".
    ''' </summary>
    Private Function GetCookieStr(ByVal CookieName As String) As String

        Dim LnItmVlu As Integer
        Dim CookieIndx As Integer
        Dim RtrnStrng As String

        CookieIndx = InStr(g_Cookies, CookieName, CompareMethod.Text)
        If CookieIndx Then
            CookieIndx = CookieIndx + Len(CookieName) + 1
            LnItmVlu = InStr(CookieIndx, g_Cookies, ";", CompareMethod.Text) - CookieIndx
            RtrnStrng = Mid(g_Cookies, CookieIndx, LnItmVlu)

            RtrnStrng = UnEscape(RtrnStrng)
            If Not Right(RtrnStrng, 1) = "|" Then RtrnStrng = RtrnStrng & "|"
            If Left(RtrnStrng, 1) = "|" Then RtrnStrng = Right(RtrnStrng, Len(RtrnStrng) - 1)

            GetCookieStr = RtrnStrng
        Else
            GetCookieStr = ""
        End If

    End Function

    ''' <summary>
    ''' Starts CookieServer.exe from the add-in's folder and reads the cookies for the URL through a
    ''' named-pipe client. Under protected mode on OS major version 6 or later, the server is first
    ''' started at low integrity. If that returns "NO COOKIES", a normal start is tried. Any
    ''' exception clears g_Cookies so the readers see no data.
    ''' </summary>
    Private Sub GetCookies(ByVal CookieURL As String)

        Dim CurrentExeFile As String

        Try

            ' Find the location of the COOKIESERVER.EXE file and use the same folder
            ' for the cookies file

            CurrentExeFile = Path.GetDirectoryName(Assembly.GetExecutingAssembly().GetName().CodeBase)
            ' CodeBase is a URI, so GetDirectoryName leaves a "file:\" prefix on the folder.
            ' Removing it leaves a plain path that can be joined with the executable's name.
            CurrentExeFile = Replace(CurrentExeFile, "file:\", "")

            If IsPrtctd(CookieURL) And g_OSVrsn >= 6 Then
                LowProcess.CreateLowIntegrityProcess(CurrentExeFile & "\CookieServer.exe")

                g_Cookies = SystemIONamedPipeClient.OpenClientPipe(CookieURL)
                If g_Cookies = "NO COOKIES" Then
                    Process.Start(CurrentExeFile & "\CookieServer.exe")
                    g_Cookies = SystemIONamedPipeClient.OpenClientPipe(CookieURL)
                End If
            Else
                Process.Start(CurrentExeFile & "\CookieServer.exe")
                g_Cookies = SystemIONamedPipeClient.OpenClientPipe(CookieURL)
            End If

            ' The server's "NO COOKIES" reply is turned into empty text, so the readers find no
            ' entries.
            If g_Cookies = "NO COOKIES" Then g_Cookies = String.Empty
        Catch ex As Exception
            MsgBoxMsg("ERROR REQUESTING COOKIES" & vbCrLf + ex.ToString, 16)
            g_Cookies = ""
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when IEIsProtectedModeURL returns 0, meaning the URL opens in protected
    ''' mode. tmpBool starts at 1, so if the call fails, Resume Next leaves it at 1 and the result
    ''' is False.
    ''' </summary>
    Public Function IsPrtctd(ByVal strCkURL As String) As Boolean

        Dim tmpBool As Integer = 1

        On Error Resume Next
        tmpBool = IEisProtectedModeURL(strCkURL)
        If tmpBool = 0 Then
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Platform-invoke declaration. The empty body is never run, and the URL is marshalled as a
    ''' wide-character string.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("ieframe.dll", EntryPoint:="IEIsProtectedModeURL")> _
    Public Function IEisProtectedModeURL(<System.Runtime.InteropServices.In(), _
           System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal lpszURL As String) As Integer
    End Function

    ''' <summary>
    ''' Writes the trimmed value into the row that GetBtnIndx gives for the name, in column Btn.
    ''' </summary>
    Private Sub SetBtn(ByVal Btn As Integer, ByVal BtnNm As String, ByVal BtnVlu As String)

        Dim BtnItmIndx As Integer
        If GetBtnIndx(BtnNm, BtnItmIndx) Then
            CBButtonArray(BtnItmIndx, Btn) = Trim(BtnVlu)
        Else
            MsgBoxMsg("Message ID 5003 - Invalid Name for Button " & Btn & ", Name " & BtnNm _
                      & ", and Value " & BtnVlu & ". The button has not been updated.", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Maps a button field name to its row in CBButtonArray and returns False for unknown names.
    ''' Rows 0 through 21 each have exactly one name, and matching is case-insensitive.
    ''' </summary>
    Private Function GetBtnIndx(ByVal BtnNm As String, ByRef BtnIndx As Integer) As Boolean

        Dim GetBtnIndx_Err As Boolean = True

        Select Case BtnNm
            Case "Button Type"
                BtnIndx = 13
            Case "Caption"
                BtnIndx = 0
            Case "Edit Caption Tooltip"
                BtnIndx = 21
            Case "Line1 Do Hyperlink"
                BtnIndx = 3
            Case "Line1 Font Size"
                BtnIndx = 15
            Case "Line1 Position"
                BtnIndx = 14
            Case "Line1 Text After"
                BtnIndx = 6
            Case "Line1 Text Before"
                BtnIndx = 2
            Case "Line1 Text To Display"
                BtnIndx = 5
            Case "Line1 URL"
                BtnIndx = 4

            Case "Line2 Do Hyperlink"
                BtnIndx = 8
            Case "Line2 Font Size"
                BtnIndx = 17
            Case "Line2 Position"
                BtnIndx = 16
            Case "Line2 Text After"
                BtnIndx = 11
            Case "Line2 Text Before"
                BtnIndx = 7
            Case "Line2 Text To Display"
                BtnIndx = 10
            Case "Line2 URL"
                BtnIndx = 9
            Case "Location"
                BtnIndx = 19
            Case "Participant Code"
                BtnIndx = 18
            Case "Select Button Type"
                BtnIndx = 20
            Case "Show Button"
                BtnIndx = 12
            Case "Tooltip"
                BtnIndx = 1
            Case Else
                GetBtnIndx_Err = False
        End Select

        Return GetBtnIndx_Err

    End Function

    ''' <summary>
    ''' Normalizes rows by button type. Type 2 zeroes only the positions and font sizes. Type 1 also
    ''' blanks the hyperlink and text fields, but keeps the caption, the tooltip and the Line1
    ''' text-before value. With Option Strict Off, the stored strings are compared with the numbers
    ''' 1 and 2 as numbers.
    ''' </summary>
    Private Sub FxBtns()

        Dim cstmbtnndx As Integer

        ' Make sure all empty button lines are blank

        For cstmbtnndx = 0 To g_Max_Btn_Indx

            ' Empty Buttons
            If CBButtonArray(CBB_INDX_TYP, cstmbtnndx) = 2 Then
                CBButtonArray(CBB_INDX_L1_PSTN, cstmbtnndx) = "0" ' Line1Figure
                CBButtonArray(CBB_INDX_L1_FNT_SZ, cstmbtnndx) = "0" ' Line1Font
                CBButtonArray(CBB_INDX_L2_PSTN, cstmbtnndx) = "0" ' Line2Figure
                CBButtonArray(CBB_INDX_L2_FNT_SZ, cstmbtnndx) = "0" ' Line2Font
            End If
            ' Separators or undefined buttons
            If CBButtonArray(CBB_INDX_TYP, cstmbtnndx) = 1 Then
                CBButtonArray(CBB_INDX_L1_DO_URL, cstmbtnndx) = "0" 'Line1Hyperlnk
                CBButtonArray(CBB_INDX_L1_URL_ADRS, cstmbtnndx) = "" 'Line1URL
                CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, cstmbtnndx) = "" 'Line1DsplyTxt
                CBButtonArray(CBB_INDX_L1_TXT_AFTR, cstmbtnndx) = "" 'Line1TxtAftr
                CBButtonArray(CBB_INDX_L1_PSTN, cstmbtnndx) = "0" ' Line1Figure
                CBButtonArray(CBB_INDX_L1_FNT_SZ, cstmbtnndx) = "0" ' Line1Font
                CBButtonArray(CBB_INDX_L2_TXT_BFR, cstmbtnndx) = "" 'Line2TxtBfr
                CBButtonArray(CBB_INDX_L2_DO_URL, cstmbtnndx) = "0" 'Line2Hyperlnk
                CBButtonArray(CBB_INDX_L2_URL_ADRS, cstmbtnndx) = "" 'Line2URL
                CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, cstmbtnndx) = "" 'Line2DsplyTxt
                CBButtonArray(CBB_INDX_L2_TXT_AFTR, cstmbtnndx) = "" 'Line2TxtAftr
                CBButtonArray(CBB_INDX_L2_PSTN, cstmbtnndx) = "0" ' Line2Figure
                CBButtonArray(CBB_INDX_L2_FNT_SZ, cstmbtnndx) = "0" ' Line2Font
            End If
        Next

    End Sub

End Module
