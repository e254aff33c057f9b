''' <summary>
''' Holds the customization settings as one case-insensitive string dictionary. Each public property
''' reads and writes a single dictionary key. Read fills the dictionary from the INI file and Write
''' saves all of it back in one value.
''' </summary>
Friend Class clsParameters
    ''' <summary>
    ''' Keys compare with OrdinalIgnoreCase everywhere: property keys, keys parsed from the file and
    ''' the lookup methods. This dictionary is the only thing Write saves, so a setting reaches the
    ''' file only if it is stored here.
    ''' </summary>
    Private m_colParameters As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private Const clsParameters_marker As String = "^*|clsParameters.vb,$Revision: 35 $,$Date: 3/21/15 11:05a $|"

#Region "Properties"
    ''' <summary>
    ''' The fields and private auto-properties in this region cache the value last returned by a
    ''' getter or passed to a setter. Write never reads them; only m_colParameters is saved.
    ''' </summary>
    Private m_strKey As String = Nothing
    ''' <summary>
    ''' DsplyLogo is the only setting cached in a plain field with an initializer, while the rest of
    ''' the region uses private auto-properties. Both start as Nothing and are read and assigned the
    ''' same way.
    ''' </summary>
    Private m_strDsplyLogo As String = Nothing
    ''' <summary>
    ''' Each private auto-property below has a hidden backing field and is assigned only inside one
    ''' public property further down. Changing or removing one affects only that property.
    ''' </summary>
    Private Property m_strDsplyLogoCRC As String
    Private Property m_strUseDsplyLogo As String
    Private Property m_strDsplyLnk As String
    Private Property m_strDsplyTxt As String
    Private Property m_strCstmztnFlNm As String
    Private Property m_strRmndrVlu As String
    Private Property m_strRmndrTm As String
    Private Property m_strAdTClndr As String
    Private Property m_strBrndNm As String
    Private Property m_strSrvcPrvdr As String
    Private Property m_strHstNm As String
    Private Property m_strEmlChkVlu As String
    Private Property m_strEmlAdrs As String
    Private Property m_strPrvtLbl As String
    Private Property m_strPrPdSprt As String
    Private Property m_strCstmTbLbl As String
    Private Property m_strCstmGrpLbl As String
    Private Property m_strOptnCptn As String
    Private Property m_strWbSrvcURL As String
    Private Property m_strShwWlcm As String
    Private Property m_strLngge As String
    ''' <summary>
    ''' The CstmPrmtr caches are numbered 1 to 4, while the CSPPRMTR caches that follow start at 0.
    ''' The digits only have to match the key literals used in the matching public properties.
    ''' </summary>
    Private Property m_strCstmPrmtr1 As String
    Private Property m_strCstmPrmtr2 As String
    Private Property m_strCstmPrmtr3 As String
    Private Property m_strCstmPrmtr4 As String
    Private Property m_strCSPPRMTR0 As String
    Private Property m_strCSPPRMTR1 As String
    Private Property m_strCSPPRMTR2 As String
    Private Property m_strCSPPRMTR3 As String
    Private Property m_strCSPPRMTR4 As String
    Private Property m_strCSPPRMTR5 As String
    Private Property m_strCSPPRMTR6 As String
    Private Property m_strCSPPRMTR7 As String
    Private Property m_strCSPPRMTR8 As String
    Private Property m_strCSPPRMTR9 As String
    Private Property m_strCSPPRMTRLBL0 As String
    Private Property m_strCSPPRMTRLBL1 As String
    Private Property m_strCSPPRMTRLBL2 As String
    Private Property m_strCSPPRMTRLBL3 As String
    Private Property m_strCSPPRMTRLBL4 As String
    Private Property m_strCSPPRMTRLBL5 As String
    Private Property m_strCSPPRMTRLBL6 As String
    Private Property m_strCSPPRMTRLBL7 As String
    Private Property m_strCSPPRMTRLBL8 As String
    Private Property m_strCSPPRMTRLBL9 As String
    ''' <summary>
    ''' There are only two list slots and two list labels, numbered 0 and 1. Each is backed by its
    ''' own dictionary key.
    ''' </summary>
    Private Property m_strCSPLST0 As String
    Private Property m_strCSPLST1 As String
    Private Property m_strCSPLSTLBL0 As String
    Private Property m_strCSPLSTLBL1 As String
    Private Property m_strFrmIcn As String
    Private Property m_strWlcmTxt As String
    Private Property m_strBnr As String
    Private Property m_strCSPStUpInstrctns As String
    Private Property m_strCSPStUpFrmTtl As String
    Private Property m_strRnOnc As String
    Private Property m_strRnStUp As String
    Private Property m_strPrxy As String
    Private Property m_strPrxyDmn As String
    Private Property m_strPrxyPrt As String
    Private Property m_strPrxySrvrNm As String
    Private Property m_strAnlLcns As String
    Private Property m_strLcnsExprtnDt As String
    Private Property m_strRgstrtnPg As String
    Private Property m_strStUpDAA As String
    Private Property m_strPrxyUid As String
    Private Property m_strPrdctLcnsd As String
    Private Property m_strRbnExplr As String
    Private Property m_strCBExplr As String
    Private Property m_strLcnsdLogoCRC As String
    Private Property m_strIniVrsn As String
    Private Property m_strInsert As String
    Private Property m_strShwPrflBtn As String
    Private Property m_strPrflOptnChkBxLbl As String
    Private Property m_strShwPrflOptnChkBx As String
    Private Property m_strPrflNmLbl As String
    Private Property m_strPrflmVlu As String
    Private Property m_strEmailHome As String
    Private Property m_strEmailCustom As String
    Private Property m_strAppointmentHome As String
    Private Property m_strAppointmentCustom As String
    Private Property m_strInboxHome As String
    Private Property m_strCalendarHome As String
    Private Property m_strExplorerCustom As String
    Private Property m_strGroup1Label As String
    Private Property m_strGroup2Label As String
    Private Property m_strGroup3Label As String
    Private Property m_strInboxOpenEmail As String
    Private Property m_strCalendarOpenEmail As String
    Private Property m_strPrflBtnRadio As String
    Private Property m_strUseCookies As String
    Private Property m_strExplorerCustomOpenEmail As String
    Private Property m_strStUpDAAText As String
    Private Property m_strCancelText As String
    Private Property m_strLogo As String
    Private Property m_strMessage As String
    Private Property m_strCSPWebSite As String
    Private Property m_strAltLogoTxt As String
    Private Property m_strAltMsgTxt As String
    Private Property m_strWECmdBrNm As String
    Private Property m_strSeparatorTxt As String
    Private Property m_strEditAccess As String
    Private Property m_strCSPName As String
    Private Property m_strRENRAVELLogo As String
    Private Property m_strTrialDate As String
    Private Property m_strLogoCRC As String
    Private Property m_strSystemId As String
    Private Property m_strRENRAVELLogoCRC As String
    Private Property m_strMessageLink As String
    Private Property m_strVersion As String
    Private Property m_strDsplyLogoLcns As String
    Private Property m_strOECmdBrNm As String
    Private Property m_strCntrlBtn As String
    Private Property m_strCntrlBtnCptn As String
    Private Property m_strCntrlBtnTltp As String
    Private Property m_strCheckForCustomLogo As String
    Private Property m_strSubject As String
    Private Property m_strCCAPIToken As String
    Private Property m_strCCAPIConfCode As String
    Private Property m_strUpgradeRmdrDt As String
    Private Property m_strUpgradeDAA As String
    Private Property m_strCountryPrmtr As String
    Private Property m_strPrtcpntCodePrmtr As String
    Private Property m_strPrflBtnLbl As String
    Private Property m_strPrflBtnTlTp As String
    Private Property m_strUserGuideURL As String
    Private Property m_strHdrFontSz As String
    Private Property m_strHdrBold As String
    Private Property m_strUI_Text_Language As String
    ''' <summary>
    ''' Five languages with four button caches each, twenty in all. Each cache pairs with a
    ''' dictionary key spelled like the field without its m_str prefix.
    ''' </summary>
    Private Property m_strDanskdaDKButton0 As String
    Private Property m_strDanskdaDKButton1 As String
    Private Property m_strDanskdaDKButton2 As String
    Private Property m_strDanskdaDKButton3 As String
    Private Property m_strDeutschdeDEButton0 As String
    Private Property m_strDeutschdeDEButton1 As String
    Private Property m_strDeutschdeDEButton2 As String
    Private Property m_strDeutschdeDEButton3 As String
    Private Property m_strEnglishenGBButton0 As String
    Private Property m_strEnglishenGBButton1 As String
    Private Property m_strEnglishenGBButton2 As String
    Private Property m_strEnglishenGBButton3 As String
    Private Property m_strNorsknbNOButton0 As String
    Private Property m_strNorsknbNOButton1 As String
    Private Property m_strNorsknbNOButton2 As String
    Private Property m_strNorsknbNOButton3 As String
    Private Property m_strSvenskasvSEButton0 As String
    Private Property m_strSvenskasvSEButton1 As String
    Private Property m_strSvenskasvSEButton2 As String
    Private Property m_strSvenskasvSEButton3 As String
    ''' <summary>
    ''' The last four caches back UseINI and three keys that keep a str prefix. m_strstrfrmStUpTtl
    ''' is m_str followed by the full key name strfrmStUpTtl.
    ''' </summary>
    Private Property m_strUseINI As String
    Private Property m_strstrfrmStUpTtl As String
    Private Property m_strRgstrDAA As String
    Private Property m_strRegistered As String
#End Region

    ''' <summary>
    ''' Every public property below follows this pattern. The getter reads the dictionary on each
    ''' call and refreshes the cached field, so it reflects Read and UpdateParameter. It throws
    ''' KeyNotFoundException when the key is absent. The string literal is what links the property
    ''' to the stored entry: renaming the property alone keeps existing files working, but changing
    ''' the literal does not. A setter writes the entry when IsNewParameterValue finds the value new;
    ''' the licence settings' setters (Key, TrialDate, strRegistered and the like) compare with their
    ''' cached field as below.
    ''' </summary>
    Public Property Key() As String
        Get
            ' When the lookup throws, the assignment never runs and m_strKey keeps its old value.
            ' When it succeeds, the field matches the dictionary again, and the setter's
            ' comparison relies on that.
            m_strKey = m_colParameters("Key") ' exception here !
            ' Returns the field just refreshed from the dictionary, so reads before and after an
            ' UpdateParameter("Key", ...) call give the old value and then the new one.
            Return m_strKey
        End Get

        Set(ByVal Value As String)
            ' The comparison is against the cached field, not the dictionary, so a value the field
            ' already holds is not written again. VB treats Nothing and "" as equal here.
            ' Assigning "" while the field is still Nothing therefore writes nothing, and an
            ' absent key stays absent.
            If (m_strKey <> Value) Then
                ' Field first, then entry. Both end up holding Value, and the next get reads the
                ' entry again anyway.
                m_strKey = Value
                ' If the file loaded this entry as "KEY" or another casing, the indexer replaces
                ' the value and keeps the stored casing, which Write then saves. An absent entry
                ' is added as "Key".
                Me.m_colParameters("Key") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This setter checks the dictionary through IsNewParameterValue, so unlike Key it does not
    ''' depend on the property having been read first.
    ''' </summary>
    Public Property Logo() As String
        Get
            m_strLogo = m_colParameters("Logo") ' exception here !
            Return m_strLogo
        End Get

        Set(ByVal Value As String)
            ' Example: with "Logo" stored as "a.bmp", assigning "a.bmp" skips both lines below and
            ' m_strLogo keeps whatever it last held. Assigning "b.bmp" updates both.
            If IsNewParameterValue("Logo", Value) Then
                m_strLogo = Value
                ' This line has no Me. qualifier, unlike most setters. Both forms reach the same
                ' dictionary.
                m_colParameters("Logo") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class links Message to MessageLink, AltMsgTxt or Subject. Each reads and
    ''' writes its own entry, and changing one leaves the others as stored.
    ''' </summary>
    Public Property Message() As String
        Get
            ' Throws when the loaded text had no "Message" entry. By contrast,
            ' GetStringParameterByKey("Message") returns "" and logs instead of throwing.
            m_strMessage = m_colParameters("Message") ' exception here !
            Return m_strMessage
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Message", Value) Then
                m_strMessage = Value
                m_colParameters("Message") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as plain text in memory, and this class does not check its form. Write passes it
    ''' through Crypt only on its way to the file.
    ''' </summary>
    Public Property CSPWebSite() As String
        Get
            ' Each call is a fresh dictionary lookup, so a caller that reads this repeatedly sees
            ' changes made through UpdateParameter in between.
            m_strCSPWebSite = m_colParameters("CSPWebSite") ' exception here !
            Return m_strCSPWebSite
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPWebSite", Value) Then
                m_strCSPWebSite = Value
                Me.m_colParameters("CSPWebSite") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Looked up separately from Logo. If "Logo" is present but "AltLogoTxt" is not, only this
    ''' getter throws.
    ''' </summary>
    Public Property AltLogoTxt() As String
        Get
            m_strAltLogoTxt = m_colParameters("AltLogoTxt") ' exception here !
            Return m_strAltLogoTxt
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("AltLogoTxt", Value) Then
                m_strAltLogoTxt = Value
                Me.m_colParameters("AltLogoTxt") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Independent of Message in the same way AltLogoTxt is independent of Logo. A missing
    ''' "AltMsgTxt" entry makes only this getter throw.
    ''' </summary>
    Public Property AltMsgTxt() As String
        Get
            m_strAltMsgTxt = m_colParameters("AltMsgTxt") ' exception here !
            Return m_strAltMsgTxt
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("AltMsgTxt", Value) Then
                m_strAltMsgTxt = Value
                Me.m_colParameters("AltMsgTxt") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' WECmdBrNm and OECmdBrNm are two separate keys. A value set on one is not copied to the
    ''' other.
    ''' </summary>
    Public Property WECmdBrNm() As String
        Get
            m_strWECmdBrNm = m_colParameters("WECmdBrNm") ' exception here !
            Return m_strWECmdBrNm
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("WECmdBrNm", Value) Then
                m_strWECmdBrNm = Value
                Me.m_colParameters("WECmdBrNm") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Spaces set here survive in memory and are handed to Crypt by Write. CreatePrmtrClctn trims
    ''' after decrypting, so after Write and then Read, " - " comes back as "-".
    ''' </summary>
    Public Property SeparatorTxt() As String
        Get
            m_strSeparatorTxt = m_colParameters("SeparatorTxt") ' exception here !
            Return m_strSeparatorTxt
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("SeparatorTxt", Value) Then
                m_strSeparatorTxt = Value
                Me.m_colParameters("SeparatorTxt") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returned exactly as stored. No value of this entry is treated specially anywhere in this
    ''' class.
    ''' </summary>
    Public Property EditAccess() As String
        Get
            m_strEditAccess = m_colParameters("EditAccess") ' exception here !
            Return m_strEditAccess
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("EditAccess", Value) Then
                m_strEditAccess = Value
                Me.m_colParameters("EditAccess") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Looked up by the literal "CSPName" only. An entry saved under a different spelling loads
    ''' into the dictionary but stays invisible to this getter.
    ''' </summary>
    Public Property CSPName() As String
        Get
            m_strCSPName = m_colParameters("CSPName") ' exception here !
            Return m_strCSPName
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPName", Value) Then
                m_strCSPName = Value
                Me.m_colParameters("CSPName") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' RENRAVELLogo and RENRAVELLogoCRC are independent entries. Setting the first does not
    ''' recompute or clear the second.
    ''' </summary>
    Public Property RENRAVELLogo() As String
        Get
            m_strRENRAVELLogo = m_colParameters("RENRAVELLogo") ' exception here !
            Return m_strRENRAVELLogo
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("RENRAVELLogo", Value) Then
                m_strRENRAVELLogo = Value
                Me.m_colParameters("RENRAVELLogo") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter compares with m_strTrialDate, which stays Nothing until the property is read or
    ''' set once. After Read, assigning "" before any read therefore leaves a loaded "TrialDate"
    ''' entry unchanged.
    ''' </summary>
    Public Property TrialDate() As String
        Get
            ' Stored and returned as text. Nothing here parses it as a date, so the format in the
            ' file comes back unchanged apart from trimming.
            m_strTrialDate = m_colParameters("TrialDate") ' exception here !
            Return m_strTrialDate
        End Get

        Set(ByVal Value As String)
            ' Field comparison: once the getter has run, this sees the stored value, so assigning
            ' the same text again writes nothing.
            If (m_strTrialDate <> Value) Then
                m_strTrialDate = Value
                Me.m_colParameters("TrialDate") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Independent of Logo: assigning a new Logo does not update this entry, and nothing here
    ''' computes it.
    ''' </summary>
    Public Property LogoCRC() As String
        Get
            m_strLogoCRC = m_colParameters("LogoCRC") ' exception here !
            Return m_strLogoCRC
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("LogoCRC", Value) Then
                m_strLogoCRC = Value
                m_colParameters("LogoCRC") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' UpdateParameter changes only the dictionary. So after UpdateParameter("SystemId", "B") while
    ''' m_strSystemId holds "A", assigning "A" writes nothing and the entry stays "B". Reading
    ''' SystemId first brings the field back in step.
    ''' </summary>
    Public Property SystemId() As String
        Get
            m_strSystemId = m_colParameters("SystemId") ' exception here !
            Return m_strSystemId
        End Get

        Set(ByVal Value As String)
            If (m_strSystemId <> Value) Then
                m_strSystemId = Value
                ' Written without Me., like a few other setters. The entry is added when absent
                ' and replaced when present.
                m_colParameters("SystemId") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' One of four separate entries with CRC in the name, along with LogoCRC, DsplyLogoCRC and
    ''' LcnsdLogoCRC. This class never compares them with each other.
    ''' </summary>
    Public Property RENRAVELLogoCRC() As String
        Get
            m_strRENRAVELLogoCRC = m_colParameters("RENRAVELLogoCRC") ' exception here !
            Return m_strRENRAVELLogoCRC
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("RENRAVELLogoCRC", Value) Then
                m_strRENRAVELLogoCRC = Value
                Me.m_colParameters("RENRAVELLogoCRC") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kept as the stored text. This class does no format checking on it.
    ''' </summary>
    Public Property MessageLink() As String
        Get
            m_strMessageLink = m_colParameters("MessageLink") ' exception here !
            Return m_strMessageLink
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("MessageLink", Value) Then
                m_strMessageLink = Value
                m_colParameters("MessageLink") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Version and IniVrsn are two distinct keys. Read neither compares them nor acts on either
    ''' one.
    ''' </summary>
    Public Property Version() As String
        Get
            m_strVersion = m_colParameters("Version") ' exception here !
            Return m_strVersion
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Version", Value) Then
                m_strVersion = Value
                m_colParameters("Version") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the DsplyLogo, DsplyLogoCRC and UseDsplyLogo setters, this one compares with its
    ''' cached field rather than the dictionary.
    ''' </summary>
    Public Property DsplyLogoLcns() As String
        Get
            m_strDsplyLogoLcns = m_colParameters("DsplyLogoLcns") ' exception here !
            Return m_strDsplyLogoLcns
        End Get

        Set(ByVal Value As String)
            ' VB string comparison treats Nothing and "" as equal, so assigning Nothing after ""
            ' or the reverse writes nothing.
            If (m_strDsplyLogoLcns <> Value) Then
                m_strDsplyLogoLcns = Value
                m_colParameters("DsplyLogoLcns") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same independent-key rule as WECmdBrNm. A missing "OECmdBrNm" entry makes only this getter
    ''' throw.
    ''' </summary>
    Public Property OECmdBrNm() As String
        Get
            m_strOECmdBrNm = m_colParameters("OECmdBrNm") ' exception here !
            Return m_strOECmdBrNm
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("OECmdBrNm", Value) Then
                m_strOECmdBrNm = Value
                m_colParameters("OECmdBrNm") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CntrlBtn, CntrlBtnCptn and CntrlBtnTltp are three keys that Read loads together, but any one
    ''' of them may be missing on its own.
    ''' </summary>
    Public Property CntrlBtn() As String
        Get
            m_strCntrlBtn = m_colParameters("CntrlBtn") ' exception here !
            Return m_strCntrlBtn
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CntrlBtn", Value) Then
                m_strCntrlBtn = Value
                Me.m_colParameters("CntrlBtn") = Value
            End If
        End Set
    End Property

    Public Property CntrlBtnCptn() As String
        Get
            m_strCntrlBtnCptn = m_colParameters("CntrlBtnCptn") ' exception here !
            Return m_strCntrlBtnCptn
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CntrlBtnCptn", Value) Then
                m_strCntrlBtnCptn = Value
                m_colParameters("CntrlBtnCptn") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A missing entry makes this getter throw, but the setter adds it, because IsNewParameterValue
    ''' returns True for an absent key.
    ''' </summary>
    Public Property CntrlBtnTltp() As String
        Get
            m_strCntrlBtnTltp = m_colParameters("CntrlBtnTltp") ' exception here !
            Return m_strCntrlBtnTltp
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CntrlBtnTltp", Value) Then
                m_strCntrlBtnTltp = Value
                Me.m_colParameters("CntrlBtnTltp") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Its cache is the one plain field in the region. Its behaviour matches the settings backed by
    ''' auto-properties.
    ''' </summary>
    Public Property DsplyLogo() As String
        Get
            m_strDsplyLogo = m_colParameters("DsplyLogo") ' exception here !
            Return m_strDsplyLogo
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("DsplyLogo", Value) Then
                m_strDsplyLogo = Value
                Me.m_colParameters("DsplyLogo") = Value
            End If
        End Set
    End Property

    Public Property DsplyLogoCRC() As String
        Get
            m_strDsplyLogoCRC = m_colParameters("DsplyLogoCRC") ' exception here !
            Return m_strDsplyLogoCRC
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("DsplyLogoCRC", Value) Then
                m_strDsplyLogoCRC = Value
                Me.m_colParameters("DsplyLogoCRC") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as a string, not a Boolean. Callers must interpret text such as "True" or "1"
    ''' themselves, since this class compares and stores it verbatim.
    ''' </summary>
    Public Property UseDsplyLogo() As String
        Get
            m_strUseDsplyLogo = m_colParameters("UseDsplyLogo") ' exception here !
            Return m_strUseDsplyLogo
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("UseDsplyLogo", Value) Then
                m_strUseDsplyLogo = Value
                Me.m_colParameters("UseDsplyLogo") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' DsplyLnk and DsplyTxt sit beside the DsplyLogo keys, but each stays independent. None is set
    ''' or cleared by another's setter.
    ''' </summary>
    Public Property DsplyLnk() As String
        Get
            m_strDsplyLnk = m_colParameters("DsplyLnk") ' exception here !
            Return m_strDsplyLnk
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("DsplyLnk", Value) Then
                m_strDsplyLnk = Value
                Me.m_colParameters("DsplyLnk") = Value
            End If
        End Set
    End Property

    Public Property DsplyTxt() As String
        Get
            m_strDsplyTxt = m_colParameters("DsplyTxt") ' exception here !
            Return m_strDsplyTxt
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("DsplyTxt", Value) Then
                m_strDsplyTxt = Value
                Me.m_colParameters("DsplyTxt") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored only as text. This class does not open or check whatever it names, and Read takes its
    ''' path from g_IniFileName, not from this entry.
    ''' </summary>
    Public Property CstmztnFlNm() As String
        Get
            m_strCstmztnFlNm = m_colParameters("CstmztnFlNm") ' exception here !
            Return m_strCstmztnFlNm
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CstmztnFlNm", Value) Then
                m_strCstmztnFlNm = Value
                Me.m_colParameters("CstmztnFlNm") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text in the dictionary. GetIntParameterByKey("RmndrVlu") turns "15" into 15 and "abc" into
    ''' 0, while this property returns the text unchanged.
    ''' </summary>
    Public Property RmndrVlu() As String
        Get
            m_strRmndrVlu = m_colParameters("RmndrVlu") ' exception here !
            Return m_strRmndrVlu
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("RmndrVlu", Value) Then
                m_strRmndrVlu = Value
                Me.m_colParameters("RmndrVlu") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' No time parsing happens here. A value such as "09:30" is stored, saved and returned as those
    ''' five characters.
    ''' </summary>
    Public Property RmndrTm() As String
        Get
            m_strRmndrTm = m_colParameters("RmndrTm") ' exception here !
            Return m_strRmndrTm
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("RmndrTm", Value) Then
                m_strRmndrTm = Value
                Me.m_colParameters("RmndrTm") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as the settings above: a missing entry throws in the getter, and the setter
    ''' adds or replaces it.
    ''' </summary>
    Public Property AdTClndr() As String
        Get
            m_strAdTClndr = m_colParameters("AdTClndr") ' exception here !
            Return m_strAdTClndr
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("AdTClndr", Value) Then
                m_strAdTClndr = Value
                Me.m_colParameters("AdTClndr") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' BrndNm, SrvcPrvdr and HstNm are three unrelated keys as far as this class is concerned. None
    ''' defaults to another when missing.
    ''' </summary>
    Public Property BrndNm() As String
        Get
            m_strBrndNm = m_colParameters("BrndNm") ' exception here !
            Return m_strBrndNm
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("BrndNm", Value) Then
                m_strBrndNm = Value
                Me.m_colParameters("BrndNm") = Value
            End If
        End Set
    End Property

    Public Property SrvcPrvdr() As String
        Get
            m_strSrvcPrvdr = m_colParameters("SrvcPrvdr") ' exception here !
            Return m_strSrvcPrvdr
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("SrvcPrvdr", Value) Then
                m_strSrvcPrvdr = Value
                Me.m_colParameters("SrvcPrvdr") = Value
            End If
        End Set
    End Property

    Public Property HstNm() As String
        Get
            m_strHstNm = m_colParameters("HstNm") ' exception here !
            Return m_strHstNm
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("HstNm", Value) Then
                m_strHstNm = Value
                Me.m_colParameters("HstNm") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Compared with the stored entry as text, so "1" and "01" count as different values and both
    ''' get written.
    ''' </summary>
    Public Property EmlChkVlu() As String
        Get
            m_strEmlChkVlu = m_colParameters("EmlChkVlu") ' exception here !
            Return m_strEmlChkVlu
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("EmlChkVlu", Value) Then
                m_strEmlChkVlu = Value
                Me.m_colParameters("EmlChkVlu") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' No format check is made on the text before it is stored.
    ''' </summary>
    Public Property EmlAdrs() As String
        Get
            m_strEmlAdrs = m_colParameters("EmlAdrs") ' exception here !
            Return m_strEmlAdrs
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("EmlAdrs", Value) Then
                m_strEmlAdrs = Value
                Me.m_colParameters("EmlAdrs") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Among the label properties, only PrvtLbl's setter compares with its cached field. After Read
    ''' or UpdateParameter it therefore needs a prior read, as Key does.
    ''' </summary>
    Public Property PrvtLbl() As String
        Get
            m_strPrvtLbl = m_colParameters("PrvtLbl") ' exception here !
            Return m_strPrvtLbl
        End Get

        Set(ByVal Value As String)
            If (m_strPrvtLbl <> Value) Then
                m_strPrvtLbl = Value
                Me.m_colParameters("PrvtLbl") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter never removes the entry. Assigning "" stores an empty value, which
    ''' GetStringParameterByKey cannot tell apart from a missing key.
    ''' </summary>
    Public Property PrPdSprt() As String
        Get
            m_strPrPdSprt = m_colParameters("PrPdSprt") ' exception here !
            Return m_strPrPdSprt
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrPdSprt", Value) Then
                m_strPrPdSprt = Value
                Me.m_colParameters("PrPdSprt") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CstmTbLbl and CstmGrpLbl are separate from Group1Label to Group3Label. None of them is
    ''' derived from another.
    ''' </summary>
    Public Property CstmTbLbl() As String
        Get
            m_strCstmTbLbl = m_colParameters("CstmTbLbl") ' exception here !
            Return m_strCstmTbLbl
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CstmTbLbl", Value) Then
                m_strCstmTbLbl = Value
                Me.m_colParameters("CstmTbLbl") = Value
            End If
        End Set
    End Property

    Public Property CstmGrpLbl() As String
        Get
            m_strCstmGrpLbl = m_colParameters("CstmGrpLbl") ' exception here !
            Return m_strCstmGrpLbl
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CstmGrpLbl", Value) Then
                m_strCstmGrpLbl = Value
                Me.m_colParameters("CstmGrpLbl") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same getter and setter pattern. Assigning Nothing when the entry is absent adds the key with
    ''' a Nothing value, because IsNewParameterValue returns True for any absent key.
    ''' </summary>
    Public Property OptnCptn() As String
        Get
            m_strOptnCptn = m_colParameters("OptnCptn") ' exception here !
            Return m_strOptnCptn
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("OptnCptn", Value) Then
                m_strOptnCptn = Value
                Me.m_colParameters("OptnCptn") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A trailing space in the file is removed by CreatePrmtrClctn's Trim before this getter ever
    ''' sees the value.
    ''' </summary>
    Public Property WbSrvcURL() As String
        Get
            m_strWbSrvcURL = m_colParameters("WbSrvcURL") ' exception here !
            Return m_strWbSrvcURL
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("WbSrvcURL", Value) Then
                m_strWbSrvcURL = Value
                Me.m_colParameters("WbSrvcURL") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A text flag that the class never converts. An absent entry throws here rather than falling
    ''' back to any default.
    ''' </summary>
    Public Property ShwWlcm() As String
        Get
            m_strShwWlcm = m_colParameters("ShwWlcm") ' exception here !
            Return m_strShwWlcm
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("ShwWlcm", Value) Then
                m_strShwWlcm = Value
                Me.m_colParameters("ShwWlcm") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lngge and UI_Text_Language are two separate keys. Nothing in this class uses either to
    ''' choose among the language button properties.
    ''' </summary>
    Public Property Lngge() As String
        Get
            m_strLngge = m_colParameters("Lngge") ' exception here !
            Return m_strLngge
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Lngge", Value) Then
                m_strLngge = Value
                Me.m_colParameters("Lngge") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CstmPrmtr1 to CstmPrmtr4 each read their own key. A file holding "CstmPrmtr0" or
    ''' "CstmPrmtr5" still loads that entry, but no property reaches it.
    ''' </summary>
    Public Property CstmPrmtr1() As String
        Get
            m_strCstmPrmtr1 = m_colParameters("CstmPrmtr1") ' exception here !
            Return m_strCstmPrmtr1
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CstmPrmtr1", Value) Then
                m_strCstmPrmtr1 = Value
                Me.m_colParameters("CstmPrmtr1") = Value
            End If
        End Set
    End Property

    Public Property CstmPrmtr2() As String
        Get
            m_strCstmPrmtr2 = m_colParameters("CstmPrmtr2") ' exception here !
            Return m_strCstmPrmtr2
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CstmPrmtr2", Value) Then
                m_strCstmPrmtr2 = Value
                Me.m_colParameters("CstmPrmtr2") = Value
            End If
        End Set
    End Property

    Public Property CstmPrmtr3() As String
        Get
            m_strCstmPrmtr3 = m_colParameters("CstmPrmtr3") ' exception here !
            Return m_strCstmPrmtr3
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CstmPrmtr3", Value) Then
                m_strCstmPrmtr3 = Value
                Me.m_colParameters("CstmPrmtr3") = Value
            End If
        End Set
    End Property

    Public Property CstmPrmtr4() As String
        Get
            m_strCstmPrmtr4 = m_colParameters("CstmPrmtr4") ' exception here !
            Return m_strCstmPrmtr4
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CstmPrmtr4", Value) Then
                m_strCstmPrmtr4 = Value
                Me.m_colParameters("CstmPrmtr4") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CSPPRMTR0 to CSPPRMTR9, and the label properties after them, are separate keys. This class
    ''' reaches each one only by its literal name, so adding another slot means adding another
    ''' property and field.
    ''' </summary>
    Public Property CSPPRMTR0() As String
        Get
            ' Index 0 is a real slot. This getter throws if the file has no "CSPPRMTR0" entry,
            ' even when CSPPRMTR1 is present.
            m_strCSPPRMTR0 = m_colParameters("CSPPRMTR0") ' exception here !
            Return m_strCSPPRMTR0
        End Get

        Set(ByVal Value As String)
            ' The IsNewParameterValue check runs on the dictionary, so setting CSPPRMTR0 to the
            ' value just loaded by Read writes nothing.
            If IsNewParameterValue("CSPPRMTR0", Value) Then
                m_strCSPPRMTR0 = Value
                Me.m_colParameters("CSPPRMTR0") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTR1() As String
        Get
            m_strCSPPRMTR1 = m_colParameters("CSPPRMTR1") ' exception here !
            Return m_strCSPPRMTR1
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR1", Value) Then
                m_strCSPPRMTR1 = Value
                Me.m_colParameters("CSPPRMTR1") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTR2() As String
        Get
            m_strCSPPRMTR2 = m_colParameters("CSPPRMTR2") ' exception here !
            Return m_strCSPPRMTR2
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR2", Value) Then
                m_strCSPPRMTR2 = Value
                Me.m_colParameters("CSPPRMTR2") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTR3() As String
        Get
            m_strCSPPRMTR3 = m_colParameters("CSPPRMTR3") ' exception here !
            Return m_strCSPPRMTR3
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR3", Value) Then
                m_strCSPPRMTR3 = Value
                Me.m_colParameters("CSPPRMTR3") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTR4() As String
        Get
            m_strCSPPRMTR4 = m_colParameters("CSPPRMTR4") ' exception here !
            Return m_strCSPPRMTR4
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR4", Value) Then
                m_strCSPPRMTR4 = Value
                Me.m_colParameters("CSPPRMTR4") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTR5() As String
        Get
            m_strCSPPRMTR5 = m_colParameters("CSPPRMTR5") ' exception here !
            Return m_strCSPPRMTR5
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR5", Value) Then
                m_strCSPPRMTR5 = Value
                Me.m_colParameters("CSPPRMTR5") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTR6() As String
        Get
            m_strCSPPRMTR6 = m_colParameters("CSPPRMTR6") ' exception here !
            Return m_strCSPPRMTR6
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR6", Value) Then
                m_strCSPPRMTR6 = Value
                Me.m_colParameters("CSPPRMTR6") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTR7() As String
        Get
            m_strCSPPRMTR7 = m_colParameters("CSPPRMTR7") ' exception here !
            Return m_strCSPPRMTR7
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR7", Value) Then
                m_strCSPPRMTR7 = Value
                Me.m_colParameters("CSPPRMTR7") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTR8() As String
        Get
            m_strCSPPRMTR8 = m_colParameters("CSPPRMTR8") ' exception here !
            Return m_strCSPPRMTR8
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR8", Value) Then
                m_strCSPPRMTR8 = Value
                Me.m_colParameters("CSPPRMTR8") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The last numbered slot. A "CSPPRMTR10" entry in the file would load but has no property
    ''' here.
    ''' </summary>
    Public Property CSPPRMTR9() As String
        Get
            m_strCSPPRMTR9 = m_colParameters("CSPPRMTR9") ' exception here !
            Return m_strCSPPRMTR9
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTR9", Value) Then
                m_strCSPPRMTR9 = Value
                Me.m_colParameters("CSPPRMTR9") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each CSPPRMTRLBL slot is an entry separate from the CSPPRMTR slot with the same digit, and
    ''' nothing here keeps the two in step.
    ''' </summary>
    Public Property CSPPRMTRLBL0() As String
        Get
            m_strCSPPRMTRLBL0 = m_colParameters("CSPPRMTRLBL0") ' exception here !
            Return m_strCSPPRMTRLBL0
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL0", Value) Then
                m_strCSPPRMTRLBL0 = Value
                Me.m_colParameters("CSPPRMTRLBL0") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL1() As String
        Get
            m_strCSPPRMTRLBL1 = m_colParameters("CSPPRMTRLBL1") ' exception here !
            Return m_strCSPPRMTRLBL1
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL1", Value) Then
                m_strCSPPRMTRLBL1 = Value
                Me.m_colParameters("CSPPRMTRLBL1") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL2() As String
        Get
            m_strCSPPRMTRLBL2 = m_colParameters("CSPPRMTRLBL2") ' exception here !
            Return m_strCSPPRMTRLBL2
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL2", Value) Then
                m_strCSPPRMTRLBL2 = Value
                Me.m_colParameters("CSPPRMTRLBL2") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL3() As String
        Get
            m_strCSPPRMTRLBL3 = m_colParameters("CSPPRMTRLBL3") ' exception here !
            Return m_strCSPPRMTRLBL3
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL3", Value) Then
                m_strCSPPRMTRLBL3 = Value
                Me.m_colParameters("CSPPRMTRLBL3") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL4() As String
        Get
            m_strCSPPRMTRLBL4 = m_colParameters("CSPPRMTRLBL4") ' exception here !
            Return m_strCSPPRMTRLBL4
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL4", Value) Then
                m_strCSPPRMTRLBL4 = Value
                Me.m_colParameters("CSPPRMTRLBL4") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL5() As String
        Get
            m_strCSPPRMTRLBL5 = m_colParameters("CSPPRMTRLBL5") ' exception here !
            Return m_strCSPPRMTRLBL5
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL5", Value) Then
                m_strCSPPRMTRLBL5 = Value
                Me.m_colParameters("CSPPRMTRLBL5") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL6() As String
        Get
            m_strCSPPRMTRLBL6 = m_colParameters("CSPPRMTRLBL6") ' exception here !
            Return m_strCSPPRMTRLBL6
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL6", Value) Then
                m_strCSPPRMTRLBL6 = Value
                Me.m_colParameters("CSPPRMTRLBL6") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL7() As String
        Get
            m_strCSPPRMTRLBL7 = m_colParameters("CSPPRMTRLBL7") ' exception here !
            Return m_strCSPPRMTRLBL7
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL7", Value) Then
                m_strCSPPRMTRLBL7 = Value
                Me.m_colParameters("CSPPRMTRLBL7") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL8() As String
        Get
            m_strCSPPRMTRLBL8 = m_colParameters("CSPPRMTRLBL8") ' exception here !
            Return m_strCSPPRMTRLBL8
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL8", Value) Then
                m_strCSPPRMTRLBL8 = Value
                Me.m_colParameters("CSPPRMTRLBL8") = Value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL9() As String
        Get
            m_strCSPPRMTRLBL9 = m_colParameters("CSPPRMTRLBL9") ' exception here !
            Return m_strCSPPRMTRLBL9
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPPRMTRLBL9", Value) Then
                m_strCSPPRMTRLBL9 = Value
                Me.m_colParameters("CSPPRMTRLBL9") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only slots 0 and 1 exist as properties. A file with "CSPLST2" still loads that entry, which
    ''' GetStringParameterByKey can then reach and Write saves again.
    ''' </summary>
    Public Property CSPLST0() As String
        Get
            m_strCSPLST0 = m_colParameters("CSPLST0") ' exception here !
            Return m_strCSPLST0
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPLST0", Value) Then
                m_strCSPLST0 = Value
                Me.m_colParameters("CSPLST0") = Value
            End If
        End Set
    End Property

    Public Property CSPLST1() As String
        Get
            m_strCSPLST1 = m_colParameters("CSPLST1") ' exception here !
            Return m_strCSPLST1
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPLST1", Value) Then
                m_strCSPLST1 = Value
                Me.m_colParameters("CSPLST1") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The list labels pair with CSPLST0 and CSPLST1 by digit only. Setting one does not touch the
    ''' other.
    ''' </summary>
    Public Property CSPLSTLBL0() As String
        Get
            m_strCSPLSTLBL0 = m_colParameters("CSPLSTLBL0") ' exception here !
            Return m_strCSPLSTLBL0
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPLSTLBL0", Value) Then
                m_strCSPLSTLBL0 = Value
                Me.m_colParameters("CSPLSTLBL0") = Value
            End If
        End Set
    End Property

    Public Property CSPLSTLBL1() As String
        Get
            m_strCSPLSTLBL1 = m_colParameters("CSPLSTLBL1") ' exception here !
            Return m_strCSPLSTLBL1
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPLSTLBL1", Value) Then
                m_strCSPLSTLBL1 = Value
                Me.m_colParameters("CSPLSTLBL1") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kept as text. This class does not load or check what it names.
    ''' </summary>
    Public Property FrmIcn() As String
        Get
            m_strFrmIcn = m_colParameters("FrmIcn") ' exception here !
            Return m_strFrmIcn
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("FrmIcn", Value) Then
                m_strFrmIcn = Value
                Me.m_colParameters("FrmIcn") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text is trimmed on load, so leading spaces or line breaks saved through Write do not come
    ''' back after Read.
    ''' </summary>
    Public Property WlcmTxt() As String
        Get
            m_strWlcmTxt = m_colParameters("WlcmTxt") ' exception here !
            Return m_strWlcmTxt
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("WlcmTxt", Value) Then
                m_strWlcmTxt = Value
                Me.m_colParameters("WlcmTxt") = Value
            End If
        End Set
    End Property

    Public Property Bnr() As String
        Get
            m_strBnr = m_colParameters("Bnr") ' exception here !
            Return m_strBnr
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Bnr", Value) Then
                m_strBnr = Value
                Me.m_colParameters("Bnr") = Value
            End If
        End Set
    End Property

    Public Property CSPStUpInstrctns() As String
        Get
            m_strCSPStUpInstrctns = m_colParameters("CSPStUpInstrctns") ' exception here !
            Return m_strCSPStUpInstrctns
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPStUpInstrctns", Value) Then
                m_strCSPStUpInstrctns = Value
                Me.m_colParameters("CSPStUpInstrctns") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Separate from the strfrmStUpTtl key further down. The two are not linked in this class.
    ''' </summary>
    Public Property CSPStUpFrmTtl() As String
        Get
            m_strCSPStUpFrmTtl = m_colParameters("CSPStUpFrmTtl") ' exception here !
            Return m_strCSPStUpFrmTtl
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CSPStUpFrmTtl", Value) Then
                m_strCSPStUpFrmTtl = Value
                Me.m_colParameters("CSPStUpFrmTtl") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' RnOnc and RnStUp are only stored here. Nothing in this class reads them to change its own
    ''' behaviour.
    ''' </summary>
    Public Property RnOnc() As String
        Get
            m_strRnOnc = m_colParameters("RnOnc") ' exception here !
            Return m_strRnOnc
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("RnOnc", Value) Then
                m_strRnOnc = Value
                Me.m_colParameters("RnOnc") = Value
            End If
        End Set
    End Property

    Public Property RnStUp() As String
        Get
            m_strRnStUp = m_colParameters("RnStUp") ' exception here !
            Return m_strRnStUp
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("RnStUp", Value) Then
                m_strRnStUp = Value
                Me.m_colParameters("RnStUp") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Prxy, PrxyDmn, PrxyPrt, PrxySrvrNm and PrxyUid are five independent keys, and a file can
    ''' hold some of them without the others.
    ''' </summary>
    Public Property Prxy() As String
        Get
            m_strPrxy = m_colParameters("Prxy") ' exception here !
            Return m_strPrxy
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Prxy", Value) Then
                m_strPrxy = Value
                Me.m_colParameters("Prxy") = Value
            End If
        End Set
    End Property

    Public Property PrxyDmn() As String
        Get
            m_strPrxyDmn = m_colParameters("PrxyDmn") ' exception here !
            Return m_strPrxyDmn
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrxyDmn", Value) Then
                m_strPrxyDmn = Value
                Me.m_colParameters("PrxyDmn") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as text. GetIntParameterByKey("PrxyPrt") turns "8080" into 8080, and a value past
    ''' Integer.MaxValue such as "99999999999" raises OverflowException.
    ''' </summary>
    Public Property PrxyPrt() As String
        Get
            m_strPrxyPrt = m_colParameters("PrxyPrt") ' exception here !
            Return m_strPrxyPrt
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrxyPrt", Value) Then
                m_strPrxyPrt = Value
                Me.m_colParameters("PrxyPrt") = Value
            End If
        End Set
    End Property

    Public Property PrxySrvrNm() As String
        Get
            m_strPrxySrvrNm = m_colParameters("PrxySrvrNm") ' exception here !
            Return m_strPrxySrvrNm
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrxySrvrNm", Value) Then
                m_strPrxySrvrNm = Value
                Me.m_colParameters("PrxySrvrNm") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter compares with m_strAnlLcns, not the dictionary, so reading the property first is
    ''' what makes the comparison reflect a value loaded by Read.
    ''' </summary>
    Public Property AnlLcns() As String
        Get
            m_strAnlLcns = m_colParameters("AnlLcns") ' exception here !
            Return m_strAnlLcns
        End Get

        Set(ByVal Value As String)
            If (m_strAnlLcns <> Value) Then
                m_strAnlLcns = Value
                Me.m_colParameters("AnlLcns") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kept as text and compared with the cached field. No date arithmetic happens in this class.
    ''' </summary>
    Public Property LcnsExprtnDt() As String
        Get
            m_strLcnsExprtnDt = m_colParameters("LcnsExprtnDt") ' exception here !
            Return m_strLcnsExprtnDt
        End Get

        Set(ByVal Value As String)
            If (m_strLcnsExprtnDt <> Value) Then
                m_strLcnsExprtnDt = Value
                m_colParameters("LcnsExprtnDt") = Value
            End If
        End Set
    End Property
    Public Property RgstrtnPg() As String
        Get
            m_strRgstrtnPg = m_colParameters("RgstrtnPg") ' exception here !
            Return m_strRgstrtnPg
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("RgstrtnPg", Value) Then
                m_strRgstrtnPg = Value
                Me.m_colParameters("RgstrtnPg") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' StUpDAA and StUpDAAText are separate keys, as are UpgradeDAA and strRgstrDAA further down.
    ''' </summary>
    Public Property StUpDAA() As String
        Get
            m_strStUpDAA = m_colParameters("StUpDAA") ' exception here !
            Return m_strStUpDAA
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("StUpDAA", Value) Then
                m_strStUpDAA = Value
                Me.m_colParameters("StUpDAA") = Value
            End If
        End Set
    End Property

    Public Property PrxyUid() As String
        Get
            m_strPrxyUid = m_colParameters("PrxyUid") ' exception here !
            Return m_strPrxyUid
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrxyUid", Value) Then
                m_strPrxyUid = Value
                Me.m_colParameters("PrxyUid") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cached-field comparison again. A value placed by UpdateParameter is not seen by this setter
    ''' until the getter runs.
    ''' </summary>
    Public Property PrdctLcnsd() As String
        Get
            m_strPrdctLcnsd = m_colParameters("PrdctLcnsd") ' exception here !
            Return m_strPrdctLcnsd
        End Get

        Set(ByVal Value As String)
            If (m_strPrdctLcnsd <> Value) Then
                m_strPrdctLcnsd = Value
                Me.m_colParameters("PrdctLcnsd") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' RbnExplr and CBExplr are two separate settings. CBExplr's setter omits Me., which changes
    ''' nothing.
    ''' </summary>
    Public Property RbnExplr() As String
        Get
            m_strRbnExplr = m_colParameters("RbnExplr") ' exception here !
            Return m_strRbnExplr
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("RbnExplr", Value) Then
                m_strRbnExplr = Value
                Me.m_colParameters("RbnExplr") = Value
            End If
        End Set
    End Property

    Public Property CBExplr() As String
        Get
            m_strCBExplr = m_colParameters("CBExplr") ' exception here !
            Return m_strCBExplr
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CBExplr", Value) Then
                m_strCBExplr = Value
                m_colParameters("CBExplr") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Compares with its cached field, unlike LogoCRC, DsplyLogoCRC and RENRAVELLogoCRC, whose
    ''' setters check the dictionary.
    ''' </summary>
    Public Property LcnsdLogoCRC() As String
        Get
            m_strLcnsdLogoCRC = m_colParameters("LcnsdLogoCRC") ' exception here !
            Return m_strLcnsdLogoCRC
        End Get

        Set(ByVal Value As String)
            If (m_strLcnsdLogoCRC <> Value) Then
                m_strLcnsdLogoCRC = Value
                Me.m_colParameters("LcnsdLogoCRC") = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read does not check this entry before parsing, so text is accepted whatever IniVrsn says.
    ''' </summary>
    Public Property IniVrsn() As String
        Get
            m_strIniVrsn = m_colParameters("IniVrsn") ' exception here !
            Return m_strIniVrsn
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("IniVrsn", Value) Then
                m_strIniVrsn = Value
                Me.m_colParameters("IniVrsn") = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The stored key is the word "Insert". Like every key, it is matched without regard to case.
    ''' </summary>
    Public Property Insert() As String
        Get
            m_strInsert = m_colParameters("Insert") ' exception here !
            Return m_strInsert
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Insert", Value) Then
                m_strInsert = Value
                Me.m_colParameters("Insert") = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' ShwPrflBtn and ShwPrflOptnChkBx are text flags stored independently. Neither changes
    ''' PrflBtnLbl or PrflOptnChkBxLbl.
    ''' </summary>
    Public Property ShwPrflBtn() As String
        Get
            m_strShwPrflBtn = m_colParameters("ShwPrflBtn") ' exception here !
            Return m_strShwPrflBtn
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("ShwPrflBtn", Value) Then
                m_strShwPrflBtn = Value
                Me.m_colParameters("ShwPrflBtn") = Value
            End If
        End Set
    End Property
    Public Property PrflOptnChkBxLbl() As String
        Get
            m_strPrflOptnChkBxLbl = m_colParameters("PrflOptnChkBxLbl") ' exception here !
            Return m_strPrflOptnChkBxLbl
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrflOptnChkBxLbl", Value) Then
                m_strPrflOptnChkBxLbl = Value
                Me.m_colParameters("PrflOptnChkBxLbl") = Value
            End If
        End Set
    End Property
    Public Property ShwPrflOptnChkBx() As String
        Get
            m_strShwPrflOptnChkBx = m_colParameters("ShwPrflOptnChkBx") ' exception here !
            Return m_strShwPrflOptnChkBx
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("ShwPrflOptnChkBx", Value) Then
                m_strShwPrflOptnChkBx = Value
                Me.m_colParameters("ShwPrflOptnChkBx") = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' PrflNmLbl and PrflNmVlu are separate entries, each needing its own line in the file.
    ''' </summary>
    Public Property PrflNmLbl() As String
        Get
            m_strPrflNmLbl = m_colParameters("PrflNmLbl") ' exception here !
            Return m_strPrflNmLbl
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrflNmLbl", Value) Then
                m_strPrflNmLbl = Value
                Me.m_colParameters("PrflNmLbl") = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The cache field is m_strPrflmVlu while the stored key is "PrflNmVlu". Only the key literal
    ''' has to match the file.
    ''' </summary>
    Public Property PrflNmVlu() As String
        Get
            ' If the file stores "PrflmVlu", spelled like the field, the entry loads but this
            ' getter still throws, because only "PrflNmVlu" is looked up.
            m_strPrflmVlu = m_colParameters("PrflNmVlu") ' exception here !
            Return m_strPrflmVlu
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrflNmVlu", Value) Then
                m_strPrflmVlu = Value
                Me.m_colParameters("PrflNmVlu") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' EmailHome, EmailCustom, AppointmentHome, AppointmentCustom, InboxHome, CalendarHome and
    ''' ExplorerCustom are seven keys loaded independently.
    ''' </summary>
    Public Property EmailHome() As String
        Get
            m_strEmailHome = m_colParameters("EmailHome") ' exception here !
            Return m_strEmailHome
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("EmailHome", Value) Then
                m_strEmailHome = Value
                Me.m_colParameters("EmailHome") = Value
            End If
        End Set
    End Property

    Public Property EmailCustom() As String
        Get
            m_strEmailCustom = m_colParameters("EmailCustom") ' exception here !
            Return m_strEmailCustom
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("EmailCustom", Value) Then
                m_strEmailCustom = Value
                Me.m_colParameters("EmailCustom") = Value
            End If
        End Set
    End Property

    Public Property AppointmentHome() As String
        Get
            m_strAppointmentHome = m_colParameters("AppointmentHome") ' exception here !
            Return m_strAppointmentHome
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("AppointmentHome", Value) Then
                m_strAppointmentHome = Value
                Me.m_colParameters("AppointmentHome") = Value
            End If
        End Set
    End Property

    Public Property AppointmentCustom() As String
        Get
            m_strAppointmentCustom = m_colParameters("AppointmentCustom") ' exception here !
            Return m_strAppointmentCustom
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("AppointmentCustom", Value) Then
                m_strAppointmentCustom = Value
                Me.m_colParameters("AppointmentCustom") = Value
            End If
        End Set
    End Property

    Public Property InboxHome() As String
        Get
            m_strInboxHome = m_colParameters("InboxHome") ' exception here !
            Return m_strInboxHome
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("InboxHome", Value) Then
                m_strInboxHome = Value
                Me.m_colParameters("InboxHome") = Value
            End If
        End Set
    End Property

    Public Property CalendarHome() As String
        Get
            m_strCalendarHome = m_colParameters("CalendarHome") ' exception here !
            Return m_strCalendarHome
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CalendarHome", Value) Then
                m_strCalendarHome = Value
                Me.m_colParameters("CalendarHome") = Value
            End If
        End Set
    End Property

    Public Property ExplorerCustom() As String
        Get
            m_strExplorerCustom = m_colParameters("ExplorerCustom") ' exception here !
            Return m_strExplorerCustom
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("ExplorerCustom", Value) Then
                m_strExplorerCustom = Value
                Me.m_colParameters("ExplorerCustom") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Three numbered label keys, 1 to 3, with no slot 0, unlike the CSPPRMTRLBL series.
    ''' </summary>
    Public Property Group1Label() As String
        Get
            m_strGroup1Label = m_colParameters("Group1Label") ' exception here !
            Return m_strGroup1Label
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Group1Label", Value) Then
                m_strGroup1Label = Value
                Me.m_colParameters("Group1Label") = Value
            End If
        End Set
    End Property

    Public Property Group2Label() As String
        Get
            m_strGroup2Label = m_colParameters("Group2Label") ' exception here !
            Return m_strGroup2Label
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Group2Label", Value) Then
                m_strGroup2Label = Value
                Me.m_colParameters("Group2Label") = Value
            End If
        End Set
    End Property

    Public Property Group3Label() As String
        Get
            m_strGroup3Label = m_colParameters("Group3Label") ' exception here !
            Return m_strGroup3Label
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("Group3Label", Value) Then
                m_strGroup3Label = Value
                Me.m_colParameters("Group3Label") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' InboxOpenEmail, CalendarOpenEmail and ExplorerCustomOpenEmail are separate from InboxHome,
    ''' CalendarHome and ExplorerCustom. Setting one leaves its partner unchanged.
    ''' </summary>
    Public Property InboxOpenEmail() As String
        Get
            m_strInboxOpenEmail = m_colParameters("InboxOpenEmail") ' exception here !
            Return m_strInboxOpenEmail
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("InboxOpenEmail", Value) Then
                m_strInboxOpenEmail = Value
                Me.m_colParameters("InboxOpenEmail") = Value
            End If
        End Set
    End Property

    Public Property CalendarOpenEmail() As String
        Get
            m_strCalendarOpenEmail = m_colParameters("CalendarOpenEmail") ' exception here !
            Return m_strCalendarOpenEmail
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CalendarOpenEmail", Value) Then
                m_strCalendarOpenEmail = Value
                Me.m_colParameters("CalendarOpenEmail") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A text value. The setter does not limit it to any set of choices.
    ''' </summary>
    Public Property PrflBtnRadio() As String
        Get
            m_strPrflBtnRadio = m_colParameters("PrflBtnRadio") ' exception here !
            Return m_strPrflBtnRadio
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("PrflBtnRadio", Value) Then
                m_strPrflBtnRadio = Value
                Me.m_colParameters("PrflBtnRadio") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A text setting only. Nothing in this class reads it to change how Read or Write work.
    ''' </summary>
    Public Property UseCookies() As String
        Get
            m_strUseCookies = m_colParameters("UseCookies") ' exception here !
            Return m_strUseCookies
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("UseCookies", Value) Then
                m_strUseCookies = Value
                Me.m_colParameters("UseCookies") = Value
            End If
        End Set
    End Property

    Public Property ExplorerCustomOpenEmail() As String
        Get
            m_strExplorerCustomOpenEmail = m_colParameters("ExplorerCustomOpenEmail") ' exception here !
            Return m_strExplorerCustomOpenEmail
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("ExplorerCustomOpenEmail", Value) Then
                m_strExplorerCustomOpenEmail = Value
                Me.m_colParameters("ExplorerCustomOpenEmail") = Value
            End If
        End Set
    End Property

    Public Property StUpDAAText() As String
        Get
            m_strStUpDAAText = m_colParameters("StUpDAAText") ' exception here !
            Return m_strStUpDAAText
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("StUpDAAText", Value) Then
                m_strStUpDAAText = Value
                Me.m_colParameters("StUpDAAText") = Value
            End If
        End Set
    End Property

    Public Property CancelText() As String
        Get
            m_strCancelText = m_colParameters("CancelText") ' exception here !
            Return m_strCancelText
        End Get

        Set(ByVal Value As String)
            If IsNewParameterValue("CancelText", Value) Then
                m_strCancelText = Value
                Me.m_colParameters("CancelText") = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter's parameter is named value rather than Value. VB names ignore case, so this is
    ''' the same parameter convention as above.
    ''' </summary>
    Public Property CheckForCustomLogo() As String
        Get
            m_strCheckForCustomLogo = m_colParameters("CheckForCustomLogo") ' exception here !
            Return m_strCheckForCustomLogo
        End Get
        Set(value As String)
            If IsNewParameterValue("CheckForCustomLogo", value) Then
                m_strCheckForCustomLogo = value
                Me.m_colParameters("CheckForCustomLogo") = value
            End If
        End Set
    End Property

    Public Property Subject() As String
        Get
            m_strSubject = m_colParameters("Subject") ' exception here !
            Return m_strSubject
        End Get
        Set(value As String)
            If IsNewParameterValue("Subject", value) Then
                m_strSubject = value
                Me.m_colParameters("Subject") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held in plain text in the dictionary and in the cache field while the object lives. Only the
    ''' copy that Write saves goes through Crypt.
    ''' </summary>
    Public Property CCAPIToken() As String
        Get
            m_strCCAPIToken = m_colParameters("CCAPIToken") ' exception here !
            Return m_strCCAPIToken
        End Get
        Set(value As String)
            If IsNewParameterValue("CCAPIToken", value) Then
                m_strCCAPIToken = value
                Me.m_colParameters("CCAPIToken") = value
            End If
        End Set
    End Property

    Public Property CCAPIConfCode() As String
        Get
            m_strCCAPIConfCode = m_colParameters("CCAPIConfCode") ' exception here !
            Return m_strCCAPIConfCode
        End Get
        Set(value As String)
            If IsNewParameterValue("CCAPIConfCode", value) Then
                m_strCCAPIConfCode = value
                Me.m_colParameters("CCAPIConfCode") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like UpgradeRmdrDt, strRgstrDAA and strRegistered, this setter compares with its cached
    ''' field instead of calling IsNewParameterValue.
    ''' </summary>
    Public Property UpgradeDAA() As String
        Get
            m_strUpgradeDAA = m_colParameters("UpgradeDAA") ' exception here !
            Return m_strUpgradeDAA
        End Get
        Set(value As String)
            If (m_strUpgradeDAA <> value) Then
                m_strUpgradeDAA = value
                Me.m_colParameters("UpgradeDAA") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text only, with no date conversion here. "Not yet set" is an absent key, which makes this
    ''' getter throw.
    ''' </summary>
    Public Property UpgradeRmdrDt() As String
        Get
            m_strUpgradeRmdrDt = m_colParameters("UpgradeRmdrDt") ' exception here !
            Return m_strUpgradeRmdrDt
        End Get
        Set(value As String)
            If (m_strUpgradeRmdrDt <> value) Then
                m_strUpgradeRmdrDt = value
                Me.m_colParameters("UpgradeRmdrDt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CountryPrmtr and PrtcpntCodePrmtr are plain text entries. Neither is checked against a list
    ''' here.
    ''' </summary>
    Public Property CountryPrmtr() As String
        Get
            m_strCountryPrmtr = m_colParameters("CountryPrmtr") ' exception here !
            Return m_strCountryPrmtr
        End Get
        Set(value As String)
            If IsNewParameterValue("CountryPrmtr", value) Then
                m_strCountryPrmtr = value
                Me.m_colParameters("CountryPrmtr") = value
            End If
        End Set
    End Property

    Public Property PrtcpntCodePrmtr() As String
        Get
            m_strPrtcpntCodePrmtr = m_colParameters("PrtcpntCodePrmtr") ' exception here !
            Return m_strPrtcpntCodePrmtr
        End Get
        Set(value As String)
            If IsNewParameterValue("PrtcpntCodePrmtr", value) Then
                m_strPrtcpntCodePrmtr = value
                Me.m_colParameters("PrtcpntCodePrmtr") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' PrflBtnLbl and PrflBtnTlTp are separate entries from PrflBtnRadio and ShwPrflBtn.
    ''' </summary>
    Public Property PrflBtnLbl() As String
        Get
            m_strPrflBtnLbl = m_colParameters("PrflBtnLbl") ' exception here !
            Return m_strPrflBtnLbl
        End Get
        Set(value As String)
            If IsNewParameterValue("PrflBtnLbl", value) Then
                m_strPrflBtnLbl = value
                Me.m_colParameters("PrflBtnLbl") = value
            End If
        End Set
    End Property

    Public Property PrflBtnTlTp() As String
        Get
            m_strPrflBtnTlTp = m_colParameters("PrflBtnTlTp") ' exception here !
            Return m_strPrflBtnTlTp
        End Get
        Set(value As String)
            If IsNewParameterValue("PrflBtnTlTp", value) Then
                m_strPrflBtnTlTp = value
                Me.m_colParameters("PrflBtnTlTp") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned as text. No link check is made.
    ''' </summary>
    Public Property UserGuideURL() As String
        Get
            m_strUserGuideURL = m_colParameters("UserGuideURL") ' exception here !
            Return m_strUserGuideURL
        End Get
        Set(value As String)
            If IsNewParameterValue("UserGuideURL", value) Then
                m_strUserGuideURL = value
                Me.m_colParameters("UserGuideURL") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as text like every other setting. GetIntParameterByKey with this key would turn a
    ''' non-numeric value into 0.
    ''' </summary>
    Public Property HdrFontSz() As String
        Get
            ' Returns "12" as the string "12". A caller needing a number converts it or uses
            ' GetIntParameterByKey("HdrFontSz"), where "12.5" rounds to 12.
            m_strHdrFontSz = m_colParameters("HdrFontSz") ' exception here !
            Return m_strHdrFontSz
        End Get
        Set(value As String)
            If IsNewParameterValue("HdrFontSz", value) Then
                m_strHdrFontSz = value
                Me.m_colParameters("HdrFontSz") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text rather than Boolean, in the same way as UseDsplyLogo.
    ''' </summary>
    Public Property HdrBold() As String
        Get
            m_strHdrBold = m_colParameters("HdrBold") ' exception here !
            Return m_strHdrBold
        End Get
        Set(value As String)
            If IsNewParameterValue("HdrBold", value) Then
                m_strHdrBold = value
                Me.m_colParameters("HdrBold") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Independent of Lngge. The two may hold different text at the same time.
    ''' </summary>
    Public Property UI_Text_Language() As String
        Get
            m_strUI_Text_Language = m_colParameters("UI_Text_Language") ' exception here !
            Return m_strUI_Text_Language
        End Get
        Set(value As String)
            If IsNewParameterValue("UI_Text_Language", value) Then
                m_strUI_Text_Language = value
                Me.m_colParameters("UI_Text_Language") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Four button texts per language, with keys numbered 0 to 3. Each is an independent entry, so
    ''' a file missing one of them makes only that getter throw.
    ''' </summary>
    Public Property DanskdaDKButton0() As String
        Get
            ' The key must be spelled "DanskdaDKButton0" apart from case. Any added separator,
            ' such as "DanskdaDK_Button0", makes a different key.
            m_strDanskdaDKButton0 = m_colParameters("DanskdaDKButton0") ' exception here !
            Return m_strDanskdaDKButton0
        End Get
        Set(value As String)
            If IsNewParameterValue("DanskdaDKButton0", value) Then
                m_strDanskdaDKButton0 = value
                Me.m_colParameters("DanskdaDKButton0") = value
            End If
        End Set
    End Property

    Public Property DanskdaDKButton1() As String
        Get
            m_strDanskdaDKButton1 = m_colParameters("DanskdaDKButton1") ' exception here !
            Return m_strDanskdaDKButton1
        End Get
        Set(value As String)
            If IsNewParameterValue("DanskdaDKButton1", value) Then
                m_strDanskdaDKButton1 = value
                Me.m_colParameters("DanskdaDKButton1") = value
            End If
        End Set
    End Property

    Public Property DanskdaDKButton2() As String
        Get
            m_strDanskdaDKButton2 = m_colParameters("DanskdaDKButton2") ' exception here !
            Return m_strDanskdaDKButton2
        End Get
        Set(value As String)
            If IsNewParameterValue("DanskdaDKButton2", value) Then
                m_strDanskdaDKButton2 = value
                Me.m_colParameters("DanskdaDKButton2") = value
            End If
        End Set
    End Property

    Public Property DanskdaDKButton3() As String
        Get
            m_strDanskdaDKButton3 = m_colParameters("DanskdaDKButton3") ' exception here !
            Return m_strDanskdaDKButton3
        End Get
        Set(value As String)
            If IsNewParameterValue("DanskdaDKButton3", value) Then
                m_strDanskdaDKButton3 = value
                Me.m_colParameters("DanskdaDKButton3") = value
            End If
        End Set
    End Property

    Public Property DeutschdeDEButton0() As String
        Get
            m_strDeutschdeDEButton0 = m_colParameters("DeutschdeDEButton0") ' exception here !
            Return m_strDeutschdeDEButton0
        End Get
        Set(value As String)
            If IsNewParameterValue("DeutschdeDEButton0", value) Then
                m_strDeutschdeDEButton0 = value
                Me.m_colParameters("DeutschdeDEButton0") = value
            End If
        End Set
    End Property

    Public Property DeutschdeDEButton1() As String
        Get
            m_strDeutschdeDEButton1 = m_colParameters("DeutschdeDEButton1") ' exception here !
            Return m_strDeutschdeDEButton1
        End Get
        Set(value As String)
            If IsNewParameterValue("DeutschdeDEButton1", value) Then
                m_strDeutschdeDEButton1 = value
                Me.m_colParameters("DeutschdeDEButton1") = value
            End If
        End Set
    End Property

    Public Property DeutschdeDEButton2() As String
        Get
            m_strDeutschdeDEButton2 = m_colParameters("DeutschdeDEButton2") ' exception here !
            Return m_strDeutschdeDEButton2
        End Get
        Set(value As String)
            If IsNewParameterValue("DeutschdeDEButton2", value) Then
                m_strDeutschdeDEButton2 = value
                Me.m_colParameters("DeutschdeDEButton2") = value
            End If
        End Set
    End Property

    Public Property DeutschdeDEButton3() As String
        Get
            m_strDeutschdeDEButton3 = m_colParameters("DeutschdeDEButton3") ' exception here !
            Return m_strDeutschdeDEButton3
        End Get
        Set(value As String)
            If IsNewParameterValue("DeutschdeDEButton3", value) Then
                m_strDeutschdeDEButton3 = value
                Me.m_colParameters("DeutschdeDEButton3") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each language block follows the same four-key shape. Adding a language means adding four
    ''' properties, four caches and four entries in the file.
    ''' </summary>
    Public Property EnglishenGBButton0() As String
        Get
            m_strEnglishenGBButton0 = m_colParameters("EnglishenGBButton0") ' exception here !
            Return m_strEnglishenGBButton0
        End Get
        Set(value As String)
            If IsNewParameterValue("EnglishenGBButton0", value) Then
                m_strEnglishenGBButton0 = value
                Me.m_colParameters("EnglishenGBButton0") = value
            End If
        End Set
    End Property

    Public Property EnglishenGBButton1() As String
        Get
            m_strEnglishenGBButton1 = m_colParameters("EnglishenGBButton1") ' exception here !
            Return m_strEnglishenGBButton1
        End Get
        Set(value As String)
            If IsNewParameterValue("EnglishenGBButton1", value) Then
                m_strEnglishenGBButton1 = value
                Me.m_colParameters("EnglishenGBButton1") = value
            End If
        End Set
    End Property

    Public Property EnglishenGBButton2() As String
        Get
            m_strEnglishenGBButton2 = m_colParameters("EnglishenGBButton2") ' exception here !
            Return m_strEnglishenGBButton2
        End Get
        Set(value As String)
            If IsNewParameterValue("EnglishenGBButton2", value) Then
                m_strEnglishenGBButton2 = value
                Me.m_colParameters("EnglishenGBButton2") = value
            End If
        End Set
    End Property

    Public Property EnglishenGBButton3() As String
        Get
            m_strEnglishenGBButton3 = m_colParameters("EnglishenGBButton3") ' exception here !
            Return m_strEnglishenGBButton3
        End Get
        Set(value As String)
            If IsNewParameterValue("EnglishenGBButton3", value) Then
                m_strEnglishenGBButton3 = value
                Me.m_colParameters("EnglishenGBButton3") = value
            End If
        End Set
    End Property

    Public Property NorsknbNOButton0() As String
        Get
            m_strNorsknbNOButton0 = m_colParameters("NorsknbNOButton0") ' exception here !
            Return m_strNorsknbNOButton0
        End Get
        Set(value As String)
            If IsNewParameterValue("NorsknbNOButton0", value) Then
                m_strNorsknbNOButton0 = value
                Me.m_colParameters("NorsknbNOButton0") = value
            End If
        End Set
    End Property

    Public Property NorsknbNOButton1() As String
        Get
            m_strNorsknbNOButton1 = m_colParameters("NorsknbNOButton1") ' exception here !
            Return m_strNorsknbNOButton1
        End Get
        Set(value As String)
            If IsNewParameterValue("NorsknbNOButton1", value) Then
                m_strNorsknbNOButton1 = value
                Me.m_colParameters("NorsknbNOButton1") = value
            End If
        End Set
    End Property

    Public Property NorsknbNOButton2() As String
        Get
            m_strNorsknbNOButton2 = m_colParameters("NorsknbNOButton2") ' exception here !
            Return m_strNorsknbNOButton2
        End Get
        Set(value As String)
            If IsNewParameterValue("NorsknbNOButton2", value) Then
                m_strNorsknbNOButton2 = value
                Me.m_colParameters("NorsknbNOButton2") = value
            End If
        End Set
    End Property

    Public Property NorsknbNOButton3() As String
        Get
            m_strNorsknbNOButton3 = m_colParameters("NorsknbNOButton3") ' exception here !
            Return m_strNorsknbNOButton3
        End Get
        Set(value As String)
            If IsNewParameterValue("NorsknbNOButton3", value) Then
                m_strNorsknbNOButton3 = value
                Me.m_colParameters("NorsknbNOButton3") = value
            End If
        End Set
    End Property

    Public Property SvenskasvSEButton0() As String
        Get
            m_strSvenskasvSEButton0 = m_colParameters("SvenskasvSEButton0") ' exception here !
            Return m_strSvenskasvSEButton0
        End Get
        Set(value As String)
            If IsNewParameterValue("SvenskasvSEButton0", value) Then
                m_strSvenskasvSEButton0 = value
                Me.m_colParameters("SvenskasvSEButton0") = value
            End If
        End Set
    End Property

    Public Property SvenskasvSEButton1() As String
        Get
            m_strSvenskasvSEButton1 = m_colParameters("SvenskasvSEButton1") ' exception here !
            Return m_strSvenskasvSEButton1
        End Get
        Set(value As String)
            If IsNewParameterValue("SvenskasvSEButton1", value) Then
                m_strSvenskasvSEButton1 = value
                Me.m_colParameters("SvenskasvSEButton1") = value
            End If
        End Set
    End Property

    Public Property SvenskasvSEButton2() As String
        Get
            m_strSvenskasvSEButton2 = m_colParameters("SvenskasvSEButton2") ' exception here !
            Return m_strSvenskasvSEButton2
        End Get
        Set(value As String)
            If IsNewParameterValue("SvenskasvSEButton2", value) Then
                m_strSvenskasvSEButton2 = value
                Me.m_colParameters("SvenskasvSEButton2") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The last button key. Nothing checks that all twenty button entries are present after Read.
    ''' </summary>
    Public Property SvenskasvSEButton3() As String
        Get
            m_strSvenskasvSEButton3 = m_colParameters("SvenskasvSEButton3") ' exception here !
            Return m_strSvenskasvSEButton3
        End Get
        Set(value As String)
            If IsNewParameterValue("SvenskasvSEButton3", value) Then
                m_strSvenskasvSEButton3 = value
                Me.m_colParameters("SvenskasvSEButton3") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read does not consult this entry. It always reads from the INI path, so the file is needed
    ''' before UseINI itself is available.
    ''' </summary>
    Public Property UseINI() As String
        Get
            m_strUseINI = m_colParameters("UseINI") ' exception here !
            Return m_strUseINI
        End Get
        Set(value As String)
            If IsNewParameterValue("UseINI", value) Then
                m_strUseINI = value
                Me.m_colParameters("UseINI") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This key and the next two keep the "str" prefix, so the stored entries must be named
    ''' "strfrmStUpTtl", "strRgstrDAA" and "strRegistered" exactly, apart from case.
    ''' </summary>
    Public Property strfrmStUpTtl() As String
        Get
            m_strstrfrmStUpTtl = m_colParameters("strfrmStUpTtl") ' exception here !
            Return m_strstrfrmStUpTtl
        End Get
        Set(value As String)
            ' The setter checks the dictionary under the exact literal "strfrmStUpTtl". A file
            ' entry without the str prefix is a different key.
            If IsNewParameterValue("strfrmStUpTtl", value) Then
                m_strstrfrmStUpTtl = value
                Me.m_colParameters("strfrmStUpTtl") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter compares with its cached field, so a value loaded by Read is only seen by that
    ''' comparison after this getter runs.
    ''' </summary>
    Public Property strRgstrDAA() As String
        Get
            m_strRgstrDAA = m_colParameters("strRgstrDAA") ' exception here !
            Return m_strRgstrDAA
        End Get
        Set(value As String)
            If (m_strRgstrDAA <> value) Then
                m_strRgstrDAA = value
                Me.m_colParameters("strRgstrDAA") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter throws when the file lacks "strRegistered".
    ''' GetStringParameterByKey("strRegistered") gives "" in that case instead.
    ''' </summary>
    Public Property strRegistered() As String
        Get
            m_strRegistered = m_colParameters("strRegistered") ' exception here !
            Return m_strRegistered
        End Get
        Set(value As String)
            If (m_strRegistered <> value) Then
                m_strRegistered = value
                Me.m_colParameters("strRegistered") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loads the dictionary from the "Parameters" value of the "Customizations" section. Returns
    ''' False only when that setting comes back empty. Exceptions raised while parsing are not
    ''' caught here.
    ''' </summary>
    Public Function Read() As Boolean
        ' Starts True and becomes False only on the empty-setting branch below.
        Dim REadSuccess As Boolean = True
        Dim IniStr As String = ""
        ' In VB the comparison with "" is also True when g_IniFileName is Nothing, so the path
        ' lookup runs in both cases.
        If g_IniFileName = "" Then
            ' Called as a statement, so nothing it might return is used here. The next line reads
            ' g_IniFileName itself.
            ParametersINI.GetIniFilePath()
        End If
        ' Section and key names are hard-coded and must match those in Write exactly, since the
        ' two methods share no constant.
        IniStr = ParametersINI.GetSettingStr("Customizations", "Parameters", "", g_IniFileName)

        ' When the setting is empty, CreatePrmtrClctn is skipped, so the dictionary keeps whatever
        ' it held before. On a new instance it stays empty and every property getter throws.
        If IniStr = "" Then
            REadSuccess = False
            Return REadSuccess
        End If

        ' Only reached with non-empty text. Text without any '|', such as "abc", splits into one
        ' token at position 0, which is skipped, so the dictionary ends empty while Read still
        ' returns True.
        CreatePrmtrClctn(IniStr)

        Return REadSuccess
    End Function

    ''' <summary>
    ''' Parses the text written by Write back into the dictionary. The text is a flat '|'-separated
    ''' list read in groups of three tokens: a plain index, the encrypted key, then the encrypted
    ''' value. Only the key and value tokens are used. The index is never checked, so gaps or
    ''' reordering in the numbering do not matter.
    ''' </summary>
    Private Sub CreatePrmtrClctn(ByVal strINIStr As String)
        ' One cls_Crypto instance decrypts every key and value token in the loop.
        Dim cCrypto As cls_Crypto
        ' Counts every token, index tokens included. The position modulo 3 decides each token's
        ' role.
        Dim intCounter As Integer = 0
        Dim Prmtrs() As String
        Dim strKey As String = ""
        Dim strValue As String = ""
        Dim strINI As String = strINIStr
        Dim strPrmtr As String
        ' A one-element separator array, so '|' is the only character Split treats as a delimiter.
        Dim arguments(0) As Char

        arguments(0) = New Char
        ' The element is overwritten here, so only this assignment decides the separator.
        arguments(0) = "|"c

        ' Write ends every entry with '|', so N entries split into 3*N+1 tokens, the last one
        ' empty. Example: "0|k|v|1|k|v|" gives 7 tokens. An empty key or value still occupies its
        ' own token, so positions stay aligned. Only an extra '|' inside a token shifts every
        ' later key and value by one place.
        Prmtrs = strINI.Split(arguments)
        ' Created after the split, so an empty split result still constructs it.
        cCrypto = New cls_Crypto

        ' Clearing before parsing means a second Read replaces everything loaded earlier. That
        ' includes values added through AddParameter or UpdateParameter that were never written.
        ' This method has no handler, so if Decrypt throws partway, the dictionary keeps only the
        ' pairs added before the failure and the exception reaches the caller of Read.
        m_colParameters.Clear()

        ' Tokens are processed strictly in file order, which is what makes the first of two
        ' duplicate keys the one kept.
        For Each strPrmtr In Prmtrs
            ' Positions 0, 3, 6 and so on hold the index tokens and the final empty token, and all
            ' of them are skipped.
            If ((intCounter Mod 3) = 0) Then
            ElseIf ((intCounter Mod 3) = 1) Then
                ' The key is held until the next token arrives, so a last key with no value token
                ' after it is never added.
                strKey = cCrypto.Decrypt(strPrmtr).Trim
            ElseIf ((intCounter Mod 3) = 2) Then
                ' Trim applies after decryption to both key and value, so a value saved with
                ' leading or trailing spaces comes back without them.
                strValue = cCrypto.Decrypt(strPrmtr).Trim
                ' The dictionary ignores case, so "Logo" and "LOGO" collide here. The first
                ' occurrence in the file wins and later ones are silently dropped, whereas
                ' AddParameter throws on the same duplicate.
                If m_colParameters.ContainsKey(strKey) Then
                    ' key is in dictionary
                Else
                    ' Add cannot meet a duplicate here because of the ContainsKey test above.
                    ' strKey is the key decrypted from the previous token.
                    m_colParameters.Add(strKey, strValue)
                End If
            End If

            ' Incremented for every token, including skipped ones, so after the loop it equals the
            ' token count.
            intCounter = intCounter + 1
        Next
        ' This drops only this method's reference. No other cleanup is done here.
        cCrypto = Nothing  ' release

        ' intCounter - 1 is the token count without the trailing empty token, and dividing by 3
        ' gives the number of entries in the file, including duplicates dropped above. Example: 7
        ' tokens leave intCounter at 7, and (7 - 1) / 3 = 2. The VB "/" operator yields a Double.
        ' For text without the trailing '|' the quotient is fractional and CInt rounds it: 3
        ' tokens give 0.667, which is passed as 1. When the count is above 155, AddPrmtrs is not
        ' called at all.
        If (((intCounter - 1) / 3) <= 155) Then
            ' Boundary example: 466 tokens give (465) / 3 = 155, and AddPrmtrs is called. 469
            ' tokens give 156, and it is not. Duplicates dropped above still count.
            AddPrmtrs(CInt(((intCounter - 1) / 3)))
        End If
    End Sub

    ''' <summary>
    ''' Serializes the whole dictionary into one string and stores it as the "Parameters" value of
    ''' the "Customizations" section, replacing whatever was there. Each entry is "index|encrypted
    ''' key|encrypted value|", with the index counting from 0 in dictionary enumeration order.
    ''' Returns True on success. Returns False after logging an exception thrown while building or
    ''' saving the string.
    ''' </summary>
    Friend Function Write() As Boolean
        ' Set only at the two return points, to False in the handler and True after the Try.
        Dim bolSuccess As Boolean
        Dim cCrypto As cls_Crypto
        Dim intCounter As Integer = 0
        ' Builds the whole text in memory before one save, so the stored value is replaced in a
        ' single call rather than entry by entry.
        Dim strINI As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim kvp As KeyValuePair(Of String, String)

        ' This is created before the Try, so an exception from the cls_Crypto constructor is not
        ' logged and leaves Write without a return value.
        cCrypto = New cls_Crypto

        ' Covers encryption and the save. An exception from either is logged and turned into a
        ' False result.
        Try

            ' An empty dictionary produces "", which SaveSettingStr then stores. A later Read sees
            ' "" and returns False, leaving its dictionary as it was.
            For Each kvp In m_colParameters
                ' The '|' after each value is what makes CreatePrmtrClctn see 3*N+1 tokens;
                ' without it the computed entry count changes. CreatePrmtrClctn splits on '|' with
                ' no escaping, so the encrypted key and value must never contain that character.
                ' Two entries look like "0|<key>|<value>|1|<key>|<value>|".
                strINI.Append(intCounter.ToString & "|" & cCrypto.Crypt(kvp.Key, 10) & "|" & cCrypto.Crypt(kvp.Value, 10) & "|")
                ' The index is written but never read back by CreatePrmtrClctn, which only counts
                ' tokens.
                intCounter += 1
            Next

            ' This is only reached after every entry was encrypted. An exception during encryption
            ' leaves the stored value as it was.
            ParametersINI.SaveSettingStr("Customizations", "Parameters", strINI.ToString, g_IniFileName)

        Catch ex As Exception
            ' Appends a local timestamp in yyyy-MM-dd HH:mm:ss form plus the exception text to
            ' g_strLogFile. This call is not guarded: if writing the log fails, that exception
            ' leaves Write instead of the False return.
            My.Computer.FileSystem.WriteAllText(g_strLogFile, vbCrLf & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": clsParameter.Write" & ex.ToString, True)

            ' False means nothing was saved if the failure came during encryption. The dictionary
            ' itself is unchanged either way.
            bolSuccess = False
            Return bolSuccess
        End Try
        ' Reached only when the loop and the save both finished without an exception.
        bolSuccess = True
        Return bolSuccess

    End Function

    ''' <summary>
    ''' Case-insensitive lookup that never throws for a missing key. Instead it sets g_ThisError,
    ''' appends the message to the log file and returns "". A result of "" therefore means either a
    ''' missing key or a stored empty value. A Nothing key also lands in the handler, as
    ''' ArgumentNullException.
    ''' </summary>
    Friend Function GetStringParameterByKey(ByVal strKey As String) As String
        ' This initial "" is what the method returns when the lookup fails, since the handler does
        ' not assign strValue.
        Dim strValue As String = ""

        Try
            ' Case-insensitive lookup, so "logo" finds an entry stored as "Logo".
            strValue = m_colParameters(strKey)
        Catch ex As Exception
            ' Overwritten on each failure, so g_ThisError holds only the latest missing key.
            g_ThisError = "Unable to retrieve value for Key " & strKey & vbCrLf
            ' Appends to g_strLogFile with no timestamp, unlike Write's log line.
            My.Computer.FileSystem.WriteAllText(g_strLogFile, vbCrLf & g_ThisError & ex.ToString, True)
        End Try
        Return strValue

    End Function

    ''' <summary>
    ''' Unlike GetStringParameterByKey, a missing key throws KeyNotFoundException to the caller, and
    ''' nothing is logged.
    ''' </summary>
    Friend Function GetIntParameterByKey(ByVal strKey As String) As Integer
        ' A missing key fails before any conversion is tried.
        Dim strValue As String
        Dim intValue As Integer

        ' Throws KeyNotFoundException for a missing key, or ArgumentNullException for a Nothing
        ' key.
        strValue = m_colParameters(strKey) 'Exception??
        ' The fallback returned for text IsNumeric rejects.
        intValue = 0
        ' Non-numeric text, including "", gives 0. IsNumeric accepts decimals, and CInt rounds
        ' halves to even: "2.5" gives 2 and "3.5" gives 4. A numeric string outside the Integer
        ' range, such as "3000000000", passes IsNumeric and then makes CInt throw
        ' OverflowException.
        If IsNumeric(strValue) Then
            intValue = CInt(strValue)
        End If

        ' Example: "42" gives 42, " 7 " gives 7, and "x" gives 0.
        Return intValue

    End Function

    ''' <summary>
    ''' Adds the key if it is absent and overwrites it otherwise, so duplicates never throw here.
    ''' Only the dictionary changes. The cached fields behind the properties are left as they were;
    ''' the property setters compare against the dictionary.
    ''' </summary>
    Friend Sub UpdateParameter(ByVal PrmtrNm As String, ByVal PrmtrVlu As String)
        ' Example: with "Logo" stored, UpdateParameter("LOGO", "b") replaces the value and keeps
        ' the key spelled "Logo", which Write then saves.
        m_colParameters(PrmtrNm) = PrmtrVlu
    End Sub

    ''' <summary>
    ''' The setters' test: True when the dictionary has no entry for strKey or holds another value
    ''' there. VB treats Nothing and "" as equal.
    ''' </summary>
    Private Function IsNewParameterValue(ByVal strKey As String, ByVal strValue As String) As Boolean
        ' OrElse stops when the key is absent, so the indexer on the right never runs for a
        ' missing key and cannot throw. Example: "Logo" absent gives True, stored "a" with "a"
        ' gives False, and stored "a" with "b" gives True.
        Return Not m_colParameters.ContainsKey(strKey) OrElse m_colParameters(strKey) <> strValue
    End Function

    ''' <summary>
    ''' Throws ArgumentException when the key already exists, compared ignoring case, and
    ''' ArgumentNullException for a Nothing key. UpdateParameter is the add-or-replace form.
    ''' </summary>
    Friend Sub AddParameter(ByVal strKey As String, ByVal strValue As String)

        ' Unlike the setters and UpdateParameter, this never replaces an entry and does not touch
        ' the cached fields.
        m_colParameters.Add(strKey, strValue)

    End Sub

End Class
