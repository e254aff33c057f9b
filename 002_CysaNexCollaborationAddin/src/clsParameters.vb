Option Compare Text
Option Explicit On
Option Strict On

Imports System.Text
Imports System.Security.Cryptography
Imports System.IO

''' <summary>
''' Settings store for the add-in. Every public property reads and writes one entry of
''' m_colParameters, under a key spelled like the property. Read and Write move that whole
''' dictionary to and from one encrypted INI value. Option Compare Text is set for this file, so
''' every string = and &lt;&gt; below ignores case.
''' </summary>
Friend Class clsParameters
    ''' <summary>
    ''' Keys ignore case, so "Logo" and "LOGO" name the same entry. Loading keeps the first of two
    ''' such spellings, and AddParameter throws on the second. Values keep their case.
    ''' </summary>
    Private m_colParameters As New System.Collections.Generic.Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private Const clsParameters_marker As String = "^*|clsParameters.vb,$Revision: 38 $,$Date: 12/20/15 12:57a $|"
    ''' <summary>
    ''' These private fields and the private auto-properties below only cache the last value read or
    ''' written through the matching public property. The dictionary holds the stored value, and it
    ''' is the only thing Write saves.
    ''' </summary>
    Private m_strKey As String = Nothing
    ''' <summary>
    ''' This is a plain field while the caches after it are auto-properties. Both start as Nothing,
    ''' and the DsplyLogo setter compares with the dictionary rather than with this field, so the
    ''' difference does not change behaviour.
    ''' </summary>
    Private m_strDsplyLogo As String = Nothing
    ''' <summary>
    ''' Each private auto-property has a hidden backing field and is reached only through the public
    ''' property with the same root name. Write and IsNewParameterValue never read these caches.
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
    Private Property m_strCSPLST0 As String
    Private Property m_strCSPLST1 As String
    Private Property m_strCSPLSTLBL0 As String
    Private Property m_strCSPLSTLBL1 As String
    Private Property m_strFrmIcn As String
    Private Property m_strWlcmTxt As String
    Private Property m_strBnr As String
    Private Property m_strCSPStUpInstrctns As String
    Private Property m_strCSPStUpFrmTtl As String
    Private Property m_strRanOnce As String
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

    ''' <summary>
    ''' Same cache pattern as above. Each field pairs with one public property further down, and the
    ''' dictionary key is spelled like that property.
    ''' </summary>
    Private Property m_strCountryPrmtr As String
    Private Property m_strPrtcpntCodePrmtr As String
    Private Property m_strPrflBtnLbl As String
    Private Property m_strPrflBtnTlTp As String
    Private Property m_strUserGuideURL As String
    Private Property m_strHdrFontSz As String
    Private Property m_strHdrBold As String
    Private Property m_strUI_Text_Language As String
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
    Private Property m_strUseINI As String

    ''' <summary>
    ''' The doubled "str" comes from adding the m_str prefix to the property name strfrmStUpTtl. The
    ''' dictionary key itself is "strfrmStUpTtl".
    ''' </summary>
    Private Property m_strstrfrmStUpTtl As String
    Private Property m_strRgstrDAA As String
    Private Property m_strRegistered As String


    ''' <summary>
    ''' Pattern shared by every public property below. Get reads through the dictionary indexer,
    ''' which throws KeyNotFoundException when the key is absent, and refreshes the cached field as
    ''' a side effect. Set writes through the indexer, which adds the key when missing and replaces
    ''' the value otherwise, when IsNewParameterValue finds the value new; the licence settings'
    ''' setters (Key, TrialDate, strRegistered and the like) compare with their cached field as below.
    ''' </summary>
    Public Property Key As String
        Get
            ' The dictionary starts empty, so this throws until Read loads a "Key" entry or the
            ' setter adds one. Every read also overwrites m_strKey, which is what the setter's
            ' guard compares against.
            m_strKey = m_colParameters.Item("Key")
            ' Returns the value just cached. A later UpdateParameter or Read changes the entry but
            ' not m_strKey, and the cache stays behind until this getter runs again.
            Return m_strKey
        End Get
        Set(ByVal value As String)
            ' The guard compares with the cached field, not with the dictionary entry. Under
            ' Option Compare Text the comparison ignores case, and VB treats Nothing and "" as
            ' equal. So setting "" on a property never read or written leaves the dictionary
            ' unchanged, and so does a value that differs only in case. Reading the property first
            ' brings the cache in line with the stored entry.
            If Not m_strKey = value Then
                ' The cache is updated first and the dictionary on the next line. No call sits
                ' between them, so within this setter the two change together or not at all.
                m_strKey = value
                ' The indexer adds "Key" when it is missing. When the INI held another spelling
                ' such as "KEY", that entry keeps its spelling and only its value changes, so
                ' Write saves it as "KEY" again.
                m_colParameters.Item("Key") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The guard compares with the dictionary. Assigning "ABC" over a stored "abc" counts as no
    ''' change: the entry keeps "abc" and m_strLogo keeps whatever it held before.
    ''' </summary>
    Public Property Logo As String
        Get
            m_strLogo = m_colParameters.Item("Logo")
            Return m_strLogo
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Logo", value) Then
                m_strLogo = value
                m_colParameters.Item("Logo") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' If the entry holds "", assigning Nothing is no change and the entry keeps "". If the entry
    ''' is absent, the same assignment adds it with a Nothing value, and Get then returns Nothing.
    ''' </summary>
    Public Property Message As String
        Get
            m_strMessage = m_colParameters.Item("Message")
            Return m_strMessage
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Message", value) Then
                m_strMessage = value
                m_colParameters.Item("Message") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Keys match without case, so an entry loaded as "cspwebsite" is the one read and written
    ''' here. The setter replaces its value but keeps that key spelling, and Write saves that
    ''' spelling.
    ''' </summary>
    Public Property CSPWebSite As String
        Get
            m_strCSPWebSite = m_colParameters.Item("CSPWebSite")
            Return m_strCSPWebSite
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPWebSite", value) Then
                m_strCSPWebSite = value
                m_colParameters.Item("CSPWebSite") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Values are trimmed only on load. Setting " x " keeps both spaces in memory and Write saves
    ''' them, but after the next Read this getter returns "x".
    ''' </summary>
    Public Property AltLogoTxt As String
        Get
            m_strAltLogoTxt = m_colParameters.Item("AltLogoTxt")
            Return m_strAltLogoTxt
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("AltLogoTxt", value) Then
                m_strAltLogoTxt = value
                m_colParameters.Item("AltLogoTxt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' When the guard finds the value unchanged, the cache is skipped as well. It keeps whatever
    ''' the last Get or last accepted Set left there.
    ''' </summary>
    Public Property AltMsgTxt As String
        Get
            m_strAltMsgTxt = m_colParameters.Item("AltMsgTxt")
            Return m_strAltMsgTxt
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("AltMsgTxt", value) Then
                m_strAltMsgTxt = value
                m_colParameters.Item("AltMsgTxt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get throws KeyNotFoundException until the key exists. Assigning any value to a missing key,
    ''' even "", adds it, because IsNewParameterValue returns True whenever ContainsKey fails.
    ''' </summary>
    Public Property WECmdBrNm As String
        Get
            m_strWECmdBrNm = m_colParameters.Item("WECmdBrNm")
            Return m_strWECmdBrNm
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("WECmdBrNm", value) Then
                m_strWECmdBrNm = value
                m_colParameters.Item("WECmdBrNm") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A value set here lives only in the dictionary until Write runs. A Read before that, with a
    ''' non-empty stored value, clears the dictionary and reloads, so the change is lost.
    ''' </summary>
    Public Property SeparatorTxt As String
        Get
            m_strSeparatorTxt = m_colParameters.Item("SeparatorTxt")
            Return m_strSeparatorTxt
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("SeparatorTxt", value) Then
                m_strSeparatorTxt = value
                m_colParameters.Item("SeparatorTxt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetIntParameterByKey("EditAccess") reads the same entry as a number: "1" gives 1, while
    ''' "yes" or "" gives 0.
    ''' </summary>
    Public Property EditAccess As String
        Get
            m_strEditAccess = m_colParameters.Item("EditAccess")
            Return m_strEditAccess
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EditAccess", value) Then
                m_strEditAccess = value
                m_colParameters.Item("EditAccess") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetStringParameterByKey("CSPName") reads the same entry without throwing. Where this getter
    ''' raises KeyNotFoundException, it returns "" and writes a log line.
    ''' </summary>
    Public Property CSPName As String
        Get
            m_strCSPName = m_colParameters.Item("CSPName")
            Return m_strCSPName
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPName", value) Then
                m_strCSPName = value
                m_colParameters.Item("CSPName") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Write saves this entry together with all the others. There is no way to save a single
    ''' property on its own.
    ''' </summary>
    Public Property RENRAVELLogo As String
        Get
            m_strRENRAVELLogo = m_colParameters.Item("RENRAVELLogo")
            Return m_strRENRAVELLogo
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("RENRAVELLogo", value) Then
                m_strRENRAVELLogo = value
                m_colParameters.Item("RENRAVELLogo") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The guard uses the cache. Trace: Get returns "A" and caches it, then Read loads "B".
    ''' Assigning "A" now matches the stale cache, so the dictionary keeps "B" and Write saves "B".
    ''' </summary>
    Public Property TrialDate As String
        Get
            m_strTrialDate = m_colParameters.Item("TrialDate")
            Return m_strTrialDate
        End Get
        Set(ByVal value As String)
            If Not m_strTrialDate = value Then
                m_strTrialDate = value
                m_colParameters.Item("TrialDate") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' UpdateParameter("LogoCRC", v) changes the same entry without touching m_strLogoCRC. Because
    ''' this setter asks the dictionary, the stale cache cannot make it skip a real change.
    ''' </summary>
    Public Property LogoCRC As String
        Get
            m_strLogoCRC = m_colParameters.Item("LogoCRC")
            Return m_strLogoCRC
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("LogoCRC", value) Then
                m_strLogoCRC = value
                m_colParameters.Item("LogoCRC") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cache-guarded. With m_strSystemId holding "A", UpdateParameter("SystemId", "B") changes the
    ''' entry only. A following assignment of "A" then matches the cache and is skipped, so "B"
    ''' remains stored.
    ''' </summary>
    Public Property SystemId As String
        Get
            m_strSystemId = m_colParameters.Item("SystemId")
            Return m_strSystemId
        End Get
        Set(ByVal value As String)
            If Not m_strSystemId = value Then
                m_strSystemId = value
                m_colParameters.Item("SystemId") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' If the INI value contains this key twice, in any casing, CreatePrmtrClctn keeps the first
    ''' value, and this getter returns that one.
    ''' </summary>
    Public Property RENRAVELLogoCRC As String
        Get
            m_strRENRAVELLogoCRC = m_colParameters.Item("RENRAVELLogoCRC")
            Return m_strRENRAVELLogoCRC
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("RENRAVELLogoCRC", value) Then
                m_strRENRAVELLogoCRC = value
                m_colParameters.Item("RENRAVELLogoCRC") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Read that finds an empty stored value returns False without clearing the dictionary. This
    ''' property then keeps returning what was loaded or set before.
    ''' </summary>
    Public Property MessageLink As String
        Get
            m_strMessageLink = m_colParameters.Item("MessageLink")
            Return m_strMessageLink
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("MessageLink", value) Then
                m_strMessageLink = value
                m_colParameters.Item("MessageLink") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The "Version" entry is independent of "IniVrsn": each has its own key, cache and guard.
    ''' </summary>
    Public Property Version As String
        Get
            m_strVersion = m_colParameters.Item("Version")
            Return m_strVersion
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Version", value) Then
                m_strVersion = value
                m_colParameters.Item("Version") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike DsplyLogo and DsplyLogoCRC, whose setters ask IsNewParameterValue, this guard is the
    ''' cache. A Read or UpdateParameter between a Get and a Set can make it skip a real change.
    ''' </summary>
    Public Property DsplyLogoLcns As String
        Get
            m_strDsplyLogoLcns = m_colParameters.Item("DsplyLogoLcns")
            Return m_strDsplyLogoLcns
        End Get
        Set(ByVal value As String)
            If Not m_strDsplyLogoLcns = value Then
                m_strDsplyLogoLcns = value
                m_colParameters.Item("DsplyLogoLcns") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assigning the same value twice writes once. The second call finds the dictionary entry equal
    ''' and returns with no effect on the entry or the cache.
    ''' </summary>
    Public Property OECmdBrNm As String
        Get
            m_strOECmdBrNm = m_colParameters.Item("OECmdBrNm")
            Return m_strOECmdBrNm
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("OECmdBrNm", value) Then
                m_strOECmdBrNm = value
                m_colParameters.Item("OECmdBrNm") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Through GetIntParameterByKey("CntrlBtn") this entry reads as a number: "1" gives 1, "2.5"
    ''' gives 2 because CInt rounds half to even, and "" gives 0.
    ''' </summary>
    Public Property CntrlBtn As String
        Get
            m_strCntrlBtn = m_colParameters.Item("CntrlBtn")
            Return m_strCntrlBtn
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CntrlBtn", value) Then
                m_strCntrlBtn = value
                m_colParameters.Item("CntrlBtn") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any string, including "" or Nothing, with no checks on content. Write
    ''' passes it to Crypt unchanged.
    ''' </summary>
    Public Property CntrlBtnCptn As String
        Get
            m_strCntrlBtnCptn = m_colParameters.Item("CntrlBtnCptn")
            Return m_strCntrlBtnCptn
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CntrlBtnCptn", value) Then
                m_strCntrlBtnCptn = value
                m_colParameters.Item("CntrlBtnCptn") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter replaces m_strCntrlBtnTltp with the stored value on every call, so Nothing comes
    ''' back whenever Nothing was stored under this key.
    ''' </summary>
    Public Property CntrlBtnTltp As String
        Get
            m_strCntrlBtnTltp = m_colParameters.Item("CntrlBtnTltp")
            Return m_strCntrlBtnTltp
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CntrlBtnTltp", value) Then
                m_strCntrlBtnTltp = value
                m_colParameters.Item("CntrlBtnTltp") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Trace on a fresh instance: assigning "x" finds no entry, adds "x" and caches it. Assigning
    ''' "X" then counts as equal under Option Compare Text, so "x" stays.
    ''' </summary>
    Public Property DsplyLogo As String
        Get
            m_strDsplyLogo = m_colParameters.Item("DsplyLogo")
            Return m_strDsplyLogo
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DsplyLogo", value) Then
                m_strDsplyLogo = value
                m_colParameters.Item("DsplyLogo") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loaded values are trimmed, so a stored " 5 " comes back here as "5". A value set in memory
    ''' keeps any spaces until it has been written and read back.
    ''' </summary>
    Public Property DsplyLogoCRC As String
        Get
            m_strDsplyLogoCRC = m_colParameters.Item("DsplyLogoCRC")
            Return m_strDsplyLogoCRC
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DsplyLogoCRC", value) Then
                m_strDsplyLogoCRC = value
                m_colParameters.Item("DsplyLogoCRC") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' AddParameter("UseDsplyLogo", v) throws if this entry already exists, whatever the casing.
    ''' The setter, or UpdateParameter, works whether or not it exists.
    ''' </summary>
    Public Property UseDsplyLogo As String
        Get
            m_strUseDsplyLogo = m_colParameters.Item("UseDsplyLogo")
            Return m_strUseDsplyLogo
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("UseDsplyLogo", value) Then
                m_strUseDsplyLogo = value
                m_colParameters.Item("UseDsplyLogo") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Neither getter nor setter touches the INI. Only Read, through CreatePrmtrClctn, and Write
    ''' move this entry between memory and storage.
    ''' </summary>
    Public Property DsplyLnk As String
        Get
            m_strDsplyLnk = m_colParameters.Item("DsplyLnk")
            Return m_strDsplyLnk
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DsplyLnk", value) Then
                m_strDsplyLnk = value
                m_colParameters.Item("DsplyLnk") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' An INI value that ends on a key with no value after it drops that key. If this was the last
    ''' key, the getter throws after such a load.
    ''' </summary>
    Public Property DsplyTxt As String
        Get
            m_strDsplyTxt = m_colParameters.Item("DsplyTxt")
            Return m_strDsplyTxt
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DsplyTxt", value) Then
                m_strDsplyTxt = value
                m_colParameters.Item("DsplyTxt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' An entry added here on an instance that had no such key is saved by the next Write. The
    ''' following Read then loads it like any other entry.
    ''' </summary>
    Public Property CstmztnFlNm As String
        Get
            m_strCstmztnFlNm = m_colParameters.Item("CstmztnFlNm")
            Return m_strCstmztnFlNm
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CstmztnFlNm", value) Then
                m_strCstmztnFlNm = value
                m_colParameters.Item("CstmztnFlNm") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetIntParameterByKey("RmndrVlu") gives 15 for a stored "15" and 0 for "15m", because
    ''' IsNumeric rejects the second.
    ''' </summary>
    Public Property RmndrVlu As String
        Get
            m_strRmndrVlu = m_colParameters.Item("RmndrVlu")
            Return m_strRmndrVlu
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("RmndrVlu", value) Then
                m_strRmndrVlu = value
                m_colParameters.Item("RmndrVlu") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' When Read clears and reloads the dictionary, m_strRmndrTm is not reset. This setter never
    ''' consults it, so only the getter refreshes it.
    ''' </summary>
    Public Property RmndrTm As String
        Get
            m_strRmndrTm = m_colParameters.Item("RmndrTm")
            Return m_strRmndrTm
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("RmndrTm", value) Then
                m_strRmndrTm = value
                m_colParameters.Item("RmndrTm") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Keys are compared with OrdinalIgnoreCase. "adtclndr" and "ADTCLNDR" in the INI value both
    ''' resolve to this property's entry.
    ''' </summary>
    Public Property AdTClndr As String
        Get
            m_strAdTClndr = m_colParameters.Item("AdTClndr")
            Return m_strAdTClndr
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("AdTClndr", value) Then
                m_strAdTClndr = value
                m_colParameters.Item("AdTClndr") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter treats Nothing and "" alike when the key exists. Once present, the entry cannot
    ''' be switched between the two through this property; UpdateParameter can do it.
    ''' </summary>
    Public Property BrndNm As String
        Get
            m_strBrndNm = m_colParameters.Item("BrndNm")
            Return m_strBrndNm
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("BrndNm", value) Then
                m_strBrndNm = value
                m_colParameters.Item("BrndNm") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reading before any load throws, because no constructor or initializer fills the dictionary.
    ''' Callers must run Read or set the value first.
    ''' </summary>
    Public Property SrvcPrvdr As String
        Get
            m_strSrvcPrvdr = m_colParameters.Item("SrvcPrvdr")
            Return m_strSrvcPrvdr
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("SrvcPrvdr", value) Then
                m_strSrvcPrvdr = value
                m_colParameters.Item("SrvcPrvdr") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The value is stored as text. Any meaning given to it belongs to the callers; this class only
    ''' stores, encrypts and trims it.
    ''' </summary>
    Public Property HstNm As String
        Get
            m_strHstNm = m_colParameters.Item("HstNm")
            Return m_strHstNm
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("HstNm", value) Then
                m_strHstNm = value
                m_colParameters.Item("HstNm") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetIntParameterByKey on this key returns 0 for any value that IsNumeric rejects, such as
    ''' "True". A numeric value outside the Integer range, such as "3000000000", throws
    ''' OverflowException.
    ''' </summary>
    Public Property EmlChkVlu As String
        Get
            m_strEmlChkVlu = m_colParameters.Item("EmlChkVlu")
            Return m_strEmlChkVlu
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EmlChkVlu", value) Then
                m_strEmlChkVlu = value
                m_colParameters.Item("EmlChkVlu") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Under Option Compare Text, a case-only difference is not a change. Assigning a value that
    ''' differs only in case leaves the stored spelling in place.
    ''' </summary>
    Public Property EmlAdrs As String
        Get
            m_strEmlAdrs = m_colParameters.Item("EmlAdrs")
            Return m_strEmlAdrs
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EmlAdrs", value) Then
                m_strEmlAdrs = value
                m_colParameters.Item("EmlAdrs") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cache-guarded, unlike the IsNewParameterValue setters on either side. Trace: get "x" so the
    ''' cache holds "x", then UpdateParameter to "y"; assigning "x" is skipped and "y" stays stored.
    ''' </summary>
    Public Property PrvtLbl As String
        Get
            m_strPrvtLbl = m_colParameters.Item("PrvtLbl")
            Return m_strPrvtLbl
        End Get
        Set(ByVal value As String)
            If Not m_strPrvtLbl = value Then
                m_strPrvtLbl = value
                m_colParameters.Item("PrvtLbl") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Write numbers the entries 0, 1, 2 in enumeration order, and the loader ignores those
    ''' numbers. The position of this entry in the INI value has no effect.
    ''' </summary>
    Public Property PrPdSprt As String
        Get
            m_strPrPdSprt = m_colParameters.Item("PrPdSprt")
            Return m_strPrPdSprt
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrPdSprt", value) Then
                m_strPrPdSprt = value
                m_colParameters.Item("PrPdSprt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The dictionary has no entry for this key until it is loaded or set. Code that may run before
    ''' that can use GetStringParameterByKey("CstmTbLbl") to get "" instead of an exception.
    ''' </summary>
    Public Property CstmTbLbl As String
        Get
            m_strCstmTbLbl = m_colParameters.Item("CstmTbLbl")
            Return m_strCstmTbLbl
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CstmTbLbl", value) Then
                m_strCstmTbLbl = value
                m_colParameters.Item("CstmTbLbl") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A failed guard leaves both the entry and m_strCstmGrpLbl exactly as they were. No partial
    ''' update is possible within the setter.
    ''' </summary>
    Public Property CstmGrpLbl As String
        Get
            m_strCstmGrpLbl = m_colParameters.Item("CstmGrpLbl")
            Return m_strCstmGrpLbl
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CstmGrpLbl", value) Then
                m_strCstmGrpLbl = value
                m_colParameters.Item("CstmGrpLbl") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assigning Nothing when the key is absent stores Nothing. What Crypt does with a Nothing
    ''' value when Write serializes it is up to that method.
    ''' </summary>
    Public Property OptnCptn As String
        Get
            m_strOptnCptn = m_colParameters.Item("OptnCptn")
            Return m_strOptnCptn
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("OptnCptn", value) Then
                m_strOptnCptn = value
                m_colParameters.Item("OptnCptn") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The text is kept as given, apart from the trimming on load. " value " written by one
    ''' instance is read back as "value" by the next Read.
    ''' </summary>
    Public Property WbSrvcURL As String
        Get
            m_strWbSrvcURL = m_colParameters.Item("WbSrvcURL")
            Return m_strWbSrvcURL
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("WbSrvcURL", value) Then
                m_strWbSrvcURL = value
                m_colParameters.Item("WbSrvcURL") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetIntParameterByKey("ShwWlcm") gives 1 for "1" and 0 for "Y", so callers that read it as a
    ''' number see 0 for any non-numeric flag.
    ''' </summary>
    Public Property ShwWlcm As String
        Get
            m_strShwWlcm = m_colParameters.Item("ShwWlcm")
            Return m_strShwWlcm
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("ShwWlcm", value) Then
                m_strShwWlcm = value
                m_colParameters.Item("ShwWlcm") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Getter and setter address the single key "Lngge". It is separate from "UI_Text_Language",
    ''' which has its own entry.
    ''' </summary>
    Public Property Lngge As String
        Get
            m_strLngge = m_colParameters.Item("Lngge")
            Return m_strLngge
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Lngge", value) Then
                m_strLngge = value
                m_colParameters.Item("Lngge") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of four entries numbered from 1, CstmPrmtr1 to CstmPrmtr4. There is no CstmPrmtr0,
    ''' unlike the CSPPRMTR series, which starts at 0.
    ''' </summary>
    Public Property CstmPrmtr1 As String
        Get
            m_strCstmPrmtr1 = m_colParameters.Item("CstmPrmtr1")
            Return m_strCstmPrmtr1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CstmPrmtr1", value) Then
                m_strCstmPrmtr1 = value
                m_colParameters.Item("CstmPrmtr1") = value
            End If
        End Set
    End Property

    Public Property CstmPrmtr2 As String
        Get
            m_strCstmPrmtr2 = m_colParameters.Item("CstmPrmtr2")
            Return m_strCstmPrmtr2
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CstmPrmtr2", value) Then
                m_strCstmPrmtr2 = value
                m_colParameters.Item("CstmPrmtr2") = value
            End If
        End Set
    End Property

    Public Property CstmPrmtr3 As String
        Get
            m_strCstmPrmtr3 = m_colParameters.Item("CstmPrmtr3")
            Return m_strCstmPrmtr3
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CstmPrmtr3", value) Then
                m_strCstmPrmtr3 = value
                m_colParameters.Item("CstmPrmtr3") = value
            End If
        End Set
    End Property

    Public Property CstmPrmtr4 As String
        Get
            m_strCstmPrmtr4 = m_colParameters.Item("CstmPrmtr4")
            Return m_strCstmPrmtr4
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CstmPrmtr4", value) Then
                m_strCstmPrmtr4 = value
                m_colParameters.Item("CstmPrmtr4") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of ten entries, CSPPRMTR0 to CSPPRMTR9. There is no indexed access, so a loop over
    ''' them has to build each key, such as "CSPPRMTR" &amp; 3, and use GetStringParameterByKey or
    ''' UpdateParameter.
    ''' </summary>
    Public Property CSPPRMTR0 As String
        Get
            m_strCSPPRMTR0 = m_colParameters.Item("CSPPRMTR0")
            Return m_strCSPPRMTR0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR0", value) Then
                m_strCSPPRMTR0 = value
                m_colParameters.Item("CSPPRMTR0") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored and guarded independently of the other CSPPRMTR entries. Loading only some of the ten
    ''' leaves the getters of the rest throwing.
    ''' </summary>
    Public Property CSPPRMTR1 As String
        Get
            m_strCSPPRMTR1 = m_colParameters.Item("CSPPRMTR1")
            Return m_strCSPPRMTR1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR1", value) Then
                m_strCSPPRMTR1 = value
                m_colParameters.Item("CSPPRMTR1") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTR2 As String
        Get
            m_strCSPPRMTR2 = m_colParameters.Item("CSPPRMTR2")
            Return m_strCSPPRMTR2
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR2", value) Then
                m_strCSPPRMTR2 = value
                m_colParameters.Item("CSPPRMTR2") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTR3 As String
        Get
            m_strCSPPRMTR3 = m_colParameters.Item("CSPPRMTR3")
            Return m_strCSPPRMTR3
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR3", value) Then
                m_strCSPPRMTR3 = value
                m_colParameters.Item("CSPPRMTR3") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTR4 As String
        Get
            m_strCSPPRMTR4 = m_colParameters.Item("CSPPRMTR4")
            Return m_strCSPPRMTR4
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR4", value) Then
                m_strCSPPRMTR4 = value
                m_colParameters.Item("CSPPRMTR4") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTR5 As String
        Get
            m_strCSPPRMTR5 = m_colParameters.Item("CSPPRMTR5")
            Return m_strCSPPRMTR5
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR5", value) Then
                m_strCSPPRMTR5 = value
                m_colParameters.Item("CSPPRMTR5") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTR6 As String
        Get
            m_strCSPPRMTR6 = m_colParameters.Item("CSPPRMTR6")
            Return m_strCSPPRMTR6
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR6", value) Then
                m_strCSPPRMTR6 = value
                m_colParameters.Item("CSPPRMTR6") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTR7 As String
        Get
            m_strCSPPRMTR7 = m_colParameters.Item("CSPPRMTR7")
            Return m_strCSPPRMTR7
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR7", value) Then
                m_strCSPPRMTR7 = value
                m_colParameters.Item("CSPPRMTR7") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTR8 As String
        Get
            m_strCSPPRMTR8 = m_colParameters.Item("CSPPRMTR8")
            Return m_strCSPPRMTR8
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR8", value) Then
                m_strCSPPRMTR8 = value
                m_colParameters.Item("CSPPRMTR8") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTR9 As String
        Get
            m_strCSPPRMTR9 = m_colParameters.Item("CSPPRMTR9")
            Return m_strCSPPRMTR9
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTR9", value) Then
                m_strCSPPRMTR9 = value
                m_colParameters.Item("CSPPRMTR9") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of ten entries, CSPPRMTRLBL0 to CSPPRMTRLBL9. Each is a separate key, and nothing
    ''' in this class ties one to the CSPPRMTR entry with the same digit.
    ''' </summary>
    Public Property CSPPRMTRLBL0 As String
        Get
            m_strCSPPRMTRLBL0 = m_colParameters.Item("CSPPRMTRLBL0")
            Return m_strCSPPRMTRLBL0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL0", value) Then
                m_strCSPPRMTRLBL0 = value
                m_colParameters.Item("CSPPRMTRLBL0") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL1 As String
        Get
            m_strCSPPRMTRLBL1 = m_colParameters.Item("CSPPRMTRLBL1")
            Return m_strCSPPRMTRLBL1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL1", value) Then
                m_strCSPPRMTRLBL1 = value
                m_colParameters.Item("CSPPRMTRLBL1") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL2 As String
        Get
            m_strCSPPRMTRLBL2 = m_colParameters.Item("CSPPRMTRLBL2")
            Return m_strCSPPRMTRLBL2
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL2", value) Then
                m_strCSPPRMTRLBL2 = value
                m_colParameters.Item("CSPPRMTRLBL2") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL3 As String
        Get
            m_strCSPPRMTRLBL3 = m_colParameters.Item("CSPPRMTRLBL3")
            Return m_strCSPPRMTRLBL3
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL3", value) Then
                m_strCSPPRMTRLBL3 = value
                m_colParameters.Item("CSPPRMTRLBL3") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL4 As String
        Get
            m_strCSPPRMTRLBL4 = m_colParameters.Item("CSPPRMTRLBL4")
            Return m_strCSPPRMTRLBL4
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL4", value) Then
                m_strCSPPRMTRLBL4 = value
                m_colParameters.Item("CSPPRMTRLBL4") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL5 As String
        Get
            m_strCSPPRMTRLBL5 = m_colParameters.Item("CSPPRMTRLBL5")
            Return m_strCSPPRMTRLBL5
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL5", value) Then
                m_strCSPPRMTRLBL5 = value
                m_colParameters.Item("CSPPRMTRLBL5") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL6 As String
        Get
            m_strCSPPRMTRLBL6 = m_colParameters.Item("CSPPRMTRLBL6")
            Return m_strCSPPRMTRLBL6
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL6", value) Then
                m_strCSPPRMTRLBL6 = value
                m_colParameters.Item("CSPPRMTRLBL6") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL7 As String
        Get
            m_strCSPPRMTRLBL7 = m_colParameters.Item("CSPPRMTRLBL7")
            Return m_strCSPPRMTRLBL7
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL7", value) Then
                m_strCSPPRMTRLBL7 = value
                m_colParameters.Item("CSPPRMTRLBL7") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL8 As String
        Get
            m_strCSPPRMTRLBL8 = m_colParameters.Item("CSPPRMTRLBL8")
            Return m_strCSPPRMTRLBL8
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL8", value) Then
                m_strCSPPRMTRLBL8 = value
                m_colParameters.Item("CSPPRMTRLBL8") = value
            End If
        End Set
    End Property

    Public Property CSPPRMTRLBL9 As String
        Get
            m_strCSPPRMTRLBL9 = m_colParameters.Item("CSPPRMTRLBL9")
            Return m_strCSPPRMTRLBL9
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPPRMTRLBL9", value) Then
                m_strCSPPRMTRLBL9 = value
                m_colParameters.Item("CSPPRMTRLBL9") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Two entries, CSPLST0 and CSPLST1, each with its own key. The matching label keys are
    ''' CSPLSTLBL0 and CSPLSTLBL1.
    ''' </summary>
    Public Property CSPLST0 As String
        Get
            m_strCSPLST0 = m_colParameters.Item("CSPLST0")
            Return m_strCSPLST0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPLST0", value) Then
                m_strCSPLST0 = value
                m_colParameters.Item("CSPLST0") = value
            End If
        End Set
    End Property

    Public Property CSPLST1 As String
        Get
            m_strCSPLST1 = m_colParameters.Item("CSPLST1")
            Return m_strCSPLST1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPLST1", value) Then
                m_strCSPLST1 = value
                m_colParameters.Item("CSPLST1") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Keys compare without case, so "csplstlbl0" from the INI value is read here too. The stored
    ''' spelling stays as loaded.
    ''' </summary>
    Public Property CSPLSTLBL0 As String
        Get
            m_strCSPLSTLBL0 = m_colParameters.Item("CSPLSTLBL0")
            Return m_strCSPLSTLBL0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPLSTLBL0", value) Then
                m_strCSPLSTLBL0 = value
                m_colParameters.Item("CSPLSTLBL0") = value
            End If
        End Set
    End Property

    Public Property CSPLSTLBL1 As String
        Get
            m_strCSPLSTLBL1 = m_colParameters.Item("CSPLSTLBL1")
            Return m_strCSPLSTLBL1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPLSTLBL1", value) Then
                m_strCSPLSTLBL1 = value
                m_colParameters.Item("CSPLSTLBL1") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Set compares with the dictionary. After UpdateParameter("FrmIcn", "a"), assigning "a" here
    ''' is skipped and the cache keeps its older value until the next Get.
    ''' </summary>
    Public Property FrmIcn As String
        Get
            m_strFrmIcn = m_colParameters.Item("FrmIcn")
            Return m_strFrmIcn
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("FrmIcn", value) Then
                m_strFrmIcn = value
                m_colParameters.Item("FrmIcn") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Trimming on load also removes leading and trailing line breaks, because Trim strips all
    ''' white space. Text that starts with a blank line loses it after a round trip.
    ''' </summary>
    Public Property WlcmTxt As String
        Get
            m_strWlcmTxt = m_colParameters.Item("WlcmTxt")
            Return m_strWlcmTxt
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("WlcmTxt", value) Then
                m_strWlcmTxt = value
                m_colParameters.Item("WlcmTxt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter does no validation. The empty string is stored as given when the key is absent or
    ''' holds a value other than "" or Nothing.
    ''' </summary>
    Public Property Bnr As String
        Get
            m_strBnr = m_colParameters.Item("Bnr")
            Return m_strBnr
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Bnr", value) Then
                m_strBnr = value
                m_colParameters.Item("Bnr") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like every entry, this value's length adds to the INI string Write builds. No size limit is
    ''' checked here.
    ''' </summary>
    Public Property CSPStUpInstrctns As String
        Get
            m_strCSPStUpInstrctns = m_colParameters.Item("CSPStUpInstrctns")
            Return m_strCSPStUpInstrctns
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPStUpInstrctns", value) Then
                m_strCSPStUpInstrctns = value
                m_colParameters.Item("CSPStUpInstrctns") = value
            End If
        End Set
    End Property

    Public Property CSPStUpFrmTtl As String
        Get
            m_strCSPStUpFrmTtl = m_colParameters.Item("CSPStUpFrmTtl")
            Return m_strCSPStUpFrmTtl
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CSPStUpFrmTtl", value) Then
                m_strCSPStUpFrmTtl = value
                m_colParameters.Item("CSPStUpFrmTtl") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetIntParameterByKey("RanOnce") gives 0 both for a stored "0" and for any text IsNumeric
    ''' rejects. The two cases cannot be told apart through that call.
    ''' </summary>
    Public Property RanOnce As String
        Get
            m_strRanOnce = m_colParameters.Item("RanOnce")
            Return m_strRanOnce
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("RanOnce", value) Then
                m_strRanOnce = value
                m_colParameters.Item("RanOnce") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Get before any load throws. A Read that finds no stored value also leaves the key absent
    ''' on a fresh instance, so the throw persists.
    ''' </summary>
    Public Property RnStUp As String
        Get
            m_strRnStUp = m_colParameters.Item("RnStUp")
            Return m_strRnStUp
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("RnStUp", value) Then
                m_strRnStUp = value
                m_colParameters.Item("RnStUp") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Entries whose names begin with Prxy are separate keys. Setting one neither checks nor
    ''' changes the others.
    ''' </summary>
    Public Property Prxy As String
        Get
            m_strPrxy = m_colParameters.Item("Prxy")
            Return m_strPrxy
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Prxy", value) Then
                m_strPrxy = value
                m_colParameters.Item("Prxy") = value
            End If
        End Set
    End Property

    Public Property PrxyDmn As String
        Get
            m_strPrxyDmn = m_colParameters.Item("PrxyDmn")
            Return m_strPrxyDmn
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrxyDmn", value) Then
                m_strPrxyDmn = value
                m_colParameters.Item("PrxyDmn") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetIntParameterByKey("PrxyPrt") turns "8080" into 8080 and " 8080 " into 8080 as well,
    ''' because IsNumeric and CInt accept surrounding spaces. It returns 0 for "".
    ''' </summary>
    Public Property PrxyPrt As String
        Get
            m_strPrxyPrt = m_colParameters.Item("PrxyPrt")
            Return m_strPrxyPrt
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrxyPrt", value) Then
                m_strPrxyPrt = value
                m_colParameters.Item("PrxyPrt") = value
            End If
        End Set
    End Property

    Public Property PrxySrvrNm As String
        Get
            m_strPrxySrvrNm = m_colParameters.Item("PrxySrvrNm")
            Return m_strPrxySrvrNm
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrxySrvrNm", value) Then
                m_strPrxySrvrNm = value
                m_colParameters.Item("PrxySrvrNm") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cache-guarded. Trace after AddParameter("AnlLcns", "B") on a fresh instance, with the cache
    ''' Nothing: assigning "" is skipped because it equals Nothing, so "B" remains.
    ''' </summary>
    Public Property AnlLcns As String
        Get
            m_strAnlLcns = m_colParameters.Item("AnlLcns")
            Return m_strAnlLcns
        End Get
        Set(ByVal value As String)
            If Not m_strAnlLcns = value Then
                m_strAnlLcns = value
                m_colParameters.Item("AnlLcns") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cache-guarded. Read replaces the dictionary but not m_strLcnsExprtnDt, so a value assigned
    ''' before the Read that is assigned again afterwards can be skipped while the reloaded one
    ''' stays.
    ''' </summary>
    Public Property LcnsExprtnDt As String
        Get
            m_strLcnsExprtnDt = m_colParameters.Item("LcnsExprtnDt")
            Return m_strLcnsExprtnDt
        End Get
        Set(ByVal value As String)
            If Not m_strLcnsExprtnDt = value Then
                m_strLcnsExprtnDt = value
                m_colParameters.Item("LcnsExprtnDt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uses IsNewParameterValue, so it reacts to the current entry, including changes made by Read
    ''' or UpdateParameter since the last Get.
    ''' </summary>
    Public Property RgstrtnPg As String
        Get
            m_strRgstrtnPg = m_colParameters.Item("RgstrtnPg")
            Return m_strRgstrtnPg
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("RgstrtnPg", value) Then
                m_strRgstrtnPg = value
                m_colParameters.Item("RgstrtnPg") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Separate from "StUpDAAText" and from "UpgradeDAA", each of which has its own key and guard.
    ''' Only UpgradeDAA compares with its cache.
    ''' </summary>
    Public Property StUpDAA As String
        Get
            m_strStUpDAA = m_colParameters.Item("StUpDAA")
            Return m_strStUpDAA
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("StUpDAA", value) Then
                m_strStUpDAA = value
                m_colParameters.Item("StUpDAA") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored, encrypted and trimmed on load in exactly the same way as every other entry. No extra
    ''' handling applies to it.
    ''' </summary>
    Public Property PrxyUid As String
        Get
            m_strPrxyUid = m_colParameters.Item("PrxyUid")
            Return m_strPrxyUid
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrxyUid", value) Then
                m_strPrxyUid = value
                m_colParameters.Item("PrxyUid") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cache-guarded. Assigning the value the getter last returned is skipped even when
    ''' UpdateParameter has since changed the entry, so the dictionary keeps the newer value.
    ''' </summary>
    Public Property PrdctLcnsd As String
        Get
            m_strPrdctLcnsd = m_colParameters.Item("PrdctLcnsd")
            Return m_strPrdctLcnsd
        End Get
        Set(ByVal value As String)
            If Not m_strPrdctLcnsd = value Then
                m_strPrdctLcnsd = value
                m_colParameters.Item("PrdctLcnsd") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsNewParameterValue guard. Assigning over an entry that holds Nothing with "" is skipped,
    ''' and one that holds "" is not replaced by Nothing.
    ''' </summary>
    Public Property RbnExplr As String
        Get
            m_strRbnExplr = m_colParameters.Item("RbnExplr")
            Return m_strRbnExplr
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("RbnExplr", value) Then
                m_strRbnExplr = value
                m_colParameters.Item("RbnExplr") = value
            End If
        End Set
    End Property


    Public Property CBExplr As String
        Get
            m_strCBExplr = m_colParameters.Item("CBExplr")
            Return m_strCBExplr
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CBExplr", value) Then
                m_strCBExplr = value
                m_colParameters.Item("CBExplr") = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Cache-guarded, while LogoCRC, DsplyLogoCRC and RENRAVELLogoCRC compare with the dictionary.
    ''' Only this one can skip a change because its cache is stale.
    ''' </summary>
    Public Property LcnsdLogoCRC As String
        Get
            m_strLcnsdLogoCRC = m_colParameters.Item("LcnsdLogoCRC")
            Return m_strLcnsdLogoCRC
        End Get
        Set(ByVal value As String)
            If Not m_strLcnsdLogoCRC = value Then
                m_strLcnsdLogoCRC = value
                m_colParameters.Item("LcnsdLogoCRC") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The "IniVrsn" entry is stored inside the same INI value it sits in. Read loads it like any
    ''' other key and gives it no special role in this class.
    ''' </summary>
    Public Property IniVrsn As String
        Get
            m_strIniVrsn = m_colParameters.Item("IniVrsn")
            Return m_strIniVrsn
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("IniVrsn", value) Then
                m_strIniVrsn = value
                m_colParameters.Item("IniVrsn") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Because Insert is also the name of the property, callers reach this entry as obj.Insert. The
    ''' dictionary key is the plain string "Insert".
    ''' </summary>
    Public Property Insert As String
        Get
            m_strInsert = m_colParameters.Item("Insert")
            Return m_strInsert
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Insert", value) Then
                m_strInsert = value
                m_colParameters.Item("Insert") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetIntParameterByKey("ShwPrflBtn") maps "1" to 1 and "-1" to -1. It maps "True" to 0,
    ''' because IsNumeric rejects "True".
    ''' </summary>
    Public Property ShwPrflBtn As String
        Get
            m_strShwPrflBtn = m_colParameters.Item("ShwPrflBtn")
            Return m_strShwPrflBtn
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("ShwPrflBtn", value) Then
                m_strShwPrflBtn = value
                m_colParameters.Item("ShwPrflBtn") = value
            End If
        End Set
    End Property

    Public Property PrflOptnChkBxLbl As String
        Get
            m_strPrflOptnChkBxLbl = m_colParameters.Item("PrflOptnChkBxLbl")
            Return m_strPrflOptnChkBxLbl
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrflOptnChkBxLbl", value) Then
                m_strPrflOptnChkBxLbl = value
                m_colParameters.Item("PrflOptnChkBxLbl") = value
            End If
        End Set
    End Property

    Public Property ShwPrflOptnChkBx As String
        Get
            m_strShwPrflOptnChkBx = m_colParameters.Item("ShwPrflOptnChkBx")
            Return m_strShwPrflOptnChkBx
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("ShwPrflOptnChkBx", value) Then
                m_strShwPrflOptnChkBx = value
                m_colParameters.Item("ShwPrflOptnChkBx") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A separate key from "PrflNmVlu" and "PrflBtnLbl". Setting one leaves the others and their
    ''' caches alone.
    ''' </summary>
    Public Property PrflNmLbl As String
        Get
            m_strPrflNmLbl = m_colParameters.Item("PrflNmLbl")
            Return m_strPrflNmLbl
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrflNmLbl", value) Then
                m_strPrflNmLbl = value
                m_colParameters.Item("PrflNmLbl") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The dictionary key is "PrflNmVlu", the property's own name, while the cached field is
    ''' m_strPrflmVlu.
    ''' </summary>
    Public Property PrflNmVlu As String
        Get
            m_strPrflmVlu = m_colParameters.Item("PrflNmVlu")
            Return m_strPrflmVlu
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrflNmVlu", value) Then
                m_strPrflmVlu = value
                m_colParameters.Item("PrflNmVlu") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of several Home and Custom entries, each a separate key. Setting one never changes
    ''' another, and Write saves each as its own encrypted pair.
    ''' </summary>
    Public Property EmailHome As String
        Get
            m_strEmailHome = m_colParameters.Item("EmailHome")
            Return m_strEmailHome
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EmailHome", value) Then
                m_strEmailHome = value
                m_colParameters.Item("EmailHome") = value
            End If
        End Set
    End Property

    Public Property EmailCustom As String
        Get
            m_strEmailCustom = m_colParameters.Item("EmailCustom")
            Return m_strEmailCustom
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EmailCustom", value) Then
                m_strEmailCustom = value
                m_colParameters.Item("EmailCustom") = value
            End If
        End Set
    End Property


    Public Property AppointmentHome As String
        Get
            m_strAppointmentHome = m_colParameters.Item("AppointmentHome")
            Return m_strAppointmentHome
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("AppointmentHome", value) Then
                m_strAppointmentHome = value
                m_colParameters.Item("AppointmentHome") = value
            End If
        End Set
    End Property

    Public Property AppointmentCustom As String
        Get
            m_strAppointmentCustom = m_colParameters.Item("AppointmentCustom")
            Return m_strAppointmentCustom
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("AppointmentCustom", value) Then
                m_strAppointmentCustom = value
                m_colParameters.Item("AppointmentCustom") = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Loading a file that lacks this key leaves it absent after the Clear in CreatePrmtrClctn. The
    ''' getter then throws even if an earlier load had the key.
    ''' </summary>
    Public Property InboxHome As String
        Get
            m_strInboxHome = m_colParameters.Item("InboxHome")
            Return m_strInboxHome
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("InboxHome", value) Then
                m_strInboxHome = value
                m_colParameters.Item("InboxHome") = value
            End If
        End Set
    End Property

    Public Property CalendarHome As String
        Get
            m_strCalendarHome = m_colParameters.Item("CalendarHome")
            Return m_strCalendarHome
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CalendarHome", value) Then
                m_strCalendarHome = value
                m_colParameters.Item("CalendarHome") = value
            End If
        End Set
    End Property

    Public Property ExplorerCustom As String
        Get
            m_strExplorerCustom = m_colParameters.Item("ExplorerCustom")
            Return m_strExplorerCustom
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("ExplorerCustom", value) Then
                m_strExplorerCustom = value
                m_colParameters.Item("ExplorerCustom") = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Three entries, Group1Label to Group3Label, each stored and guarded on its own.
    ''' </summary>
    Public Property Group1Label As String
        Get
            m_strGroup1Label = m_colParameters.Item("Group1Label")
            Return m_strGroup1Label
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Group1Label", value) Then
                m_strGroup1Label = value
                m_colParameters.Item("Group1Label") = value
            End If
        End Set
    End Property


    Public Property Group2Label As String
        Get
            m_strGroup2Label = m_colParameters.Item("Group2Label")
            Return m_strGroup2Label
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Group2Label", value) Then
                m_strGroup2Label = value
                m_colParameters.Item("Group2Label") = value
            End If
        End Set
    End Property


    Public Property Group3Label As String
        Get
            m_strGroup3Label = m_colParameters.Item("Group3Label")
            Return m_strGroup3Label
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Group3Label", value) Then
                m_strGroup3Label = value
                m_colParameters.Item("Group3Label") = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' A getter call with the key absent throws KeyNotFoundException from the indexer. The cache is
    ''' not modified, because the assignment never happens.
    ''' </summary>
    Public Property InboxOpenEmail As String
        Get
            m_strInboxOpenEmail = m_colParameters.Item("InboxOpenEmail")
            Return m_strInboxOpenEmail
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("InboxOpenEmail", value) Then
                m_strInboxOpenEmail = value
                m_colParameters.Item("InboxOpenEmail") = value
            End If
        End Set
    End Property

    Public Property CalendarOpenEmail As String
        Get
            m_strCalendarOpenEmail = m_colParameters.Item("CalendarOpenEmail")
            Return m_strCalendarOpenEmail
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CalendarOpenEmail", value) Then
                m_strCalendarOpenEmail = value
                m_colParameters.Item("CalendarOpenEmail") = value
            End If
        End Set
    End Property

    Public Property PrflBtnRadio As String
        Get
            m_strPrflBtnRadio = m_colParameters.Item("PrflBtnRadio")
            Return m_strPrflBtnRadio
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrflBtnRadio", value) Then
                m_strPrflBtnRadio = value
                m_colParameters.Item("PrflBtnRadio") = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' The setter compares with the current entry, so toggling between "1" and "0" updates the
    ''' entry each time.
    ''' </summary>
    Public Property UseCookies As String
        Get
            m_strUseCookies = m_colParameters.Item("UseCookies")
            Return m_strUseCookies
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("UseCookies", value) Then
                m_strUseCookies = value
                m_colParameters.Item("UseCookies") = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The key name is long but is an ordinary dictionary key. It is encrypted as a whole by Write
    ''' like any short one.
    ''' </summary>
    Public Property ExplorerCustomOpenEmail As String
        Get
            m_strExplorerCustomOpenEmail = m_colParameters.Item("ExplorerCustomOpenEmail")
            Return m_strExplorerCustomOpenEmail
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("ExplorerCustomOpenEmail", value) Then
                m_strExplorerCustomOpenEmail = value
                m_colParameters.Item("ExplorerCustomOpenEmail") = value
            End If
        End Set
    End Property
    Public Property StUpDAAText As String
        Get
            m_strStUpDAAText = m_colParameters.Item("StUpDAAText")
            Return m_strStUpDAAText
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("StUpDAAText", value) Then
                m_strStUpDAAText = value
                m_colParameters.Item("StUpDAAText") = value
            End If
        End Set
    End Property
    Public Property CancelText As String
        Get
            m_strCancelText = m_colParameters.Item("CancelText")
            Return m_strCancelText
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CancelText", value) Then
                m_strCancelText = value
                m_colParameters.Item("CancelText") = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' A value assigned here is not checked against anything. Nothing in this class reacts to it
    ''' beyond storing it.
    ''' </summary>
    Public Property CheckForCustomLogo As String
        Get
            m_strCheckForCustomLogo = m_colParameters.Item("CheckForCustomLogo")
            Return m_strCheckForCustomLogo
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CheckForCustomLogo", value) Then
                m_strCheckForCustomLogo = value
                m_colParameters.Item("CheckForCustomLogo") = value
            End If
        End Set
    End Property
    Public Property Subject As String
        Get
            m_strSubject = m_colParameters.Item("Subject")
            Return m_strSubject
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("Subject", value) Then
                m_strSubject = value
                m_colParameters.Item("Subject") = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored and encrypted like every other entry. In memory it is a plain String in the
    ''' dictionary and in m_strCCAPIToken after any Get or accepted Set.
    ''' </summary>
    Public Property CCAPIToken As String
        Get
            m_strCCAPIToken = m_colParameters.Item("CCAPIToken")
            Return m_strCCAPIToken
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CCAPIToken", value) Then
                m_strCCAPIToken = value
                m_colParameters.Item("CCAPIToken") = value
            End If
        End Set
    End Property
    Public Property CCAPIConfCode As String
        Get
            m_strCCAPIConfCode = m_colParameters.Item("CCAPIConfCode")
            Return m_strCCAPIConfCode
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CCAPIConfCode", value) Then
                m_strCCAPIConfCode = value
                m_colParameters.Item("CCAPIConfCode") = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Cache-guarded. On a new instance the cache is Nothing, so assigning Nothing or "" is skipped
    ''' while assigning "N" adds the entry.
    ''' </summary>
    Public Property UpgradeDAA As String
        Get
            m_strUpgradeDAA = m_colParameters.Item("UpgradeDAA")
            Return m_strUpgradeDAA
        End Get
        Set(ByVal value As String)
            If Not m_strUpgradeDAA = value Then
                m_strUpgradeDAA = value
                m_colParameters.Item("UpgradeDAA") = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Cache-guarded like UpgradeDAA. A Read between a Get and a Set can leave this setter
    ''' comparing with a value that is no longer stored.
    ''' </summary>
    Public Property UpgradeRmdrDt As String
        Get
            m_strUpgradeRmdrDt = m_colParameters.Item("UpgradeRmdrDt")
            Return m_strUpgradeRmdrDt
        End Get
        Set(ByVal value As String)
            If Not m_strUpgradeRmdrDt = value Then
                m_strUpgradeRmdrDt = value
                m_colParameters.Item("UpgradeRmdrDt") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsNewParameterValue guard. The key is "CountryPrmtr", the same spelling as the property.
    ''' </summary>
    Public Property CountryPrmtr As String
        Get
            m_strCountryPrmtr = m_colParameters.Item("CountryPrmtr")
            Return m_strCountryPrmtr
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("CountryPrmtr", value) Then
                m_strCountryPrmtr = value
                m_colParameters.Item("CountryPrmtr") = value
            End If
        End Set
    End Property

    Public Property PrtcpntCodePrmtr As String
        Get
            m_strPrtcpntCodePrmtr = m_colParameters.Item("PrtcpntCodePrmtr")
            Return m_strPrtcpntCodePrmtr
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrtcpntCodePrmtr", value) Then
                m_strPrtcpntCodePrmtr = value
                m_colParameters.Item("PrtcpntCodePrmtr") = value
            End If
        End Set
    End Property


    Public Property PrflBtnLbl As String
        Get
            m_strPrflBtnLbl = m_colParameters.Item("PrflBtnLbl")
            Return m_strPrflBtnLbl
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrflBtnLbl", value) Then
                m_strPrflBtnLbl = value
                m_colParameters.Item("PrflBtnLbl") = value
            End If
        End Set
    End Property

    Public Property PrflBtnTlTp As String
        Get
            m_strPrflBtnTlTp = m_colParameters.Item("PrflBtnTlTp")
            Return m_strPrflBtnTlTp
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("PrflBtnTlTp", value) Then
                m_strPrflBtnTlTp = value
                m_colParameters.Item("PrflBtnTlTp") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The value is stored exactly as given, with case kept. Comparisons only ignore case when the
    ''' setter decides whether to write.
    ''' </summary>
    Public Property UserGuideURL As String
        Get
            m_strUserGuideURL = m_colParameters.Item("UserGuideURL")
            Return m_strUserGuideURL
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("UserGuideURL", value) Then
                m_strUserGuideURL = value
                m_colParameters.Item("UserGuideURL") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetIntParameterByKey("HdrFontSz") gives 12 for "12" and 12 for "12.5", because of
    ''' half-to-even rounding. "13.5" gives 14.
    ''' </summary>
    Public Property HdrFontSz As String
        Get
            m_strHdrFontSz = m_colParameters.Item("HdrFontSz")
            Return m_strHdrFontSz
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("HdrFontSz", value) Then
                m_strHdrFontSz = value
                m_colParameters.Item("HdrFontSz") = value
            End If
        End Set
    End Property

    Public Property HdrBold As String
        Get
            m_strHdrBold = m_colParameters.Item("HdrBold")
            Return m_strHdrBold
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("HdrBold", value) Then
                m_strHdrBold = value
                m_colParameters.Item("HdrBold") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A different key from "Lngge". Both exist side by side, and each is set and saved on its own.
    ''' </summary>
    Public Property UI_Text_Language As String
        Get
            m_strUI_Text_Language = m_colParameters.Item("UI_Text_Language")
            Return m_strUI_Text_Language
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("UI_Text_Language", value) Then
                m_strUI_Text_Language = value
                m_colParameters.Item("UI_Text_Language") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of four entries, DanskdaDKButton0 to DanskdaDKButton3. Each is a separate key, so
    ''' loading only some of them leaves the getters of the others throwing.
    ''' </summary>
    Public Property DanskdaDKButton0 As String
        Get
            m_strDanskdaDKButton0 = m_colParameters.Item("DanskdaDKButton0")
            Return m_strDanskdaDKButton0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DanskdaDKButton0", value) Then
                m_strDanskdaDKButton0 = value
                m_colParameters.Item("DanskdaDKButton0") = value
            End If
        End Set
    End Property

    Public Property DanskdaDKButton1 As String
        Get
            m_strDanskdaDKButton1 = m_colParameters.Item("DanskdaDKButton1")
            Return m_strDanskdaDKButton1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DanskdaDKButton1", value) Then
                m_strDanskdaDKButton1 = value
                m_colParameters.Item("DanskdaDKButton1") = value
            End If
        End Set
    End Property

    Public Property DanskdaDKButton2 As String
        Get
            m_strDanskdaDKButton2 = m_colParameters.Item("DanskdaDKButton2")
            Return m_strDanskdaDKButton2
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DanskdaDKButton2", value) Then
                m_strDanskdaDKButton2 = value
                m_colParameters.Item("DanskdaDKButton2") = value
            End If
        End Set
    End Property

    Public Property DanskdaDKButton3 As String
        Get
            m_strDanskdaDKButton3 = m_colParameters.Item("DanskdaDKButton3")
            Return m_strDanskdaDKButton3
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DanskdaDKButton3", value) Then
                m_strDanskdaDKButton3 = value
                m_colParameters.Item("DanskdaDKButton3") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of four DeutschdeDEButton entries, numbered 0 to 3. They are stored and guarded
    ''' independently, like the other language groups.
    ''' </summary>
    Public Property DeutschdeDEButton0 As String
        Get
            m_strDeutschdeDEButton0 = m_colParameters.Item("DeutschdeDEButton0")
            Return m_strDeutschdeDEButton0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DeutschdeDEButton0", value) Then
                m_strDeutschdeDEButton0 = value
                m_colParameters.Item("DeutschdeDEButton0") = value
            End If
        End Set
    End Property

    Public Property DeutschdeDEButton1 As String
        Get
            m_strDeutschdeDEButton1 = m_colParameters.Item("DeutschdeDEButton1")
            Return m_strDeutschdeDEButton1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DeutschdeDEButton1", value) Then
                m_strDeutschdeDEButton1 = value
                m_colParameters.Item("DeutschdeDEButton1") = value
            End If
        End Set
    End Property

    Public Property DeutschdeDEButton2 As String
        Get
            m_strDeutschdeDEButton2 = m_colParameters.Item("DeutschdeDEButton2")
            Return m_strDeutschdeDEButton2
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DeutschdeDEButton2", value) Then
                m_strDeutschdeDEButton2 = value
                m_colParameters.Item("DeutschdeDEButton2") = value
            End If
        End Set
    End Property

    Public Property DeutschdeDEButton3 As String
        Get
            m_strDeutschdeDEButton3 = m_colParameters.Item("DeutschdeDEButton3")
            Return m_strDeutschdeDEButton3
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("DeutschdeDEButton3", value) Then
                m_strDeutschdeDEButton3 = value
                m_colParameters.Item("DeutschdeDEButton3") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of four EnglishenGBButton entries, numbered 0 to 3, each with its own key and
    ''' cache.
    ''' </summary>
    Public Property EnglishenGBButton0 As String
        Get
            m_strEnglishenGBButton0 = m_colParameters.Item("EnglishenGBButton0")
            Return m_strEnglishenGBButton0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EnglishenGBButton0", value) Then
                m_strEnglishenGBButton0 = value
                m_colParameters.Item("EnglishenGBButton0") = value
            End If
        End Set
    End Property

    Public Property EnglishenGBButton1 As String
        Get
            m_strEnglishenGBButton1 = m_colParameters.Item("EnglishenGBButton1")
            Return m_strEnglishenGBButton1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EnglishenGBButton1", value) Then
                m_strEnglishenGBButton1 = value
                m_colParameters.Item("EnglishenGBButton1") = value
            End If
        End Set
    End Property

    Public Property EnglishenGBButton2 As String
        Get
            m_strEnglishenGBButton2 = m_colParameters.Item("EnglishenGBButton2")
            Return m_strEnglishenGBButton2
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EnglishenGBButton2", value) Then
                m_strEnglishenGBButton2 = value
                m_colParameters.Item("EnglishenGBButton2") = value
            End If
        End Set
    End Property

    Public Property EnglishenGBButton3 As String
        Get
            m_strEnglishenGBButton3 = m_colParameters.Item("EnglishenGBButton3")
            Return m_strEnglishenGBButton3
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("EnglishenGBButton3", value) Then
                m_strEnglishenGBButton3 = value
                m_colParameters.Item("EnglishenGBButton3") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of four NorsknbNOButton entries, numbered 0 to 3, stored and guarded
    ''' independently.
    ''' </summary>
    Public Property NorsknbNOButton0 As String
        Get
            m_strNorsknbNOButton0 = m_colParameters.Item("NorsknbNOButton0")
            Return m_strNorsknbNOButton0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("NorsknbNOButton0", value) Then
                m_strNorsknbNOButton0 = value
                m_colParameters.Item("NorsknbNOButton0") = value
            End If
        End Set
    End Property

    Public Property NorsknbNOButton1 As String
        Get
            m_strNorsknbNOButton1 = m_colParameters.Item("NorsknbNOButton1")
            Return m_strNorsknbNOButton1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("NorsknbNOButton1", value) Then
                m_strNorsknbNOButton1 = value
                m_colParameters.Item("NorsknbNOButton1") = value
            End If
        End Set
    End Property

    Public Property NorsknbNOButton2 As String
        Get
            m_strNorsknbNOButton2 = m_colParameters.Item("NorsknbNOButton2")
            Return m_strNorsknbNOButton2
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("NorsknbNOButton2", value) Then
                m_strNorsknbNOButton2 = value
                m_colParameters.Item("NorsknbNOButton2") = value
            End If
        End Set
    End Property

    Public Property NorsknbNOButton3 As String
        Get
            m_strNorsknbNOButton3 = m_colParameters.Item("NorsknbNOButton3")
            Return m_strNorsknbNOButton3
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("NorsknbNOButton3", value) Then
                m_strNorsknbNOButton3 = value
                m_colParameters.Item("NorsknbNOButton3") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The first of four SvenskasvSEButton entries, numbered 0 to 3, each saved by Write as its own
    ''' pair.
    ''' </summary>
    Public Property SvenskasvSEButton0 As String
        Get
            m_strSvenskasvSEButton0 = m_colParameters.Item("SvenskasvSEButton0")
            Return m_strSvenskasvSEButton0
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("SvenskasvSEButton0", value) Then
                m_strSvenskasvSEButton0 = value
                m_colParameters.Item("SvenskasvSEButton0") = value
            End If
        End Set
    End Property

    Public Property SvenskasvSEButton1 As String
        Get
            m_strSvenskasvSEButton1 = m_colParameters.Item("SvenskasvSEButton1")
            Return m_strSvenskasvSEButton1
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("SvenskasvSEButton1", value) Then
                m_strSvenskasvSEButton1 = value
                m_colParameters.Item("SvenskasvSEButton1") = value
            End If
        End Set
    End Property

    Public Property SvenskasvSEButton2 As String
        Get
            m_strSvenskasvSEButton2 = m_colParameters.Item("SvenskasvSEButton2")
            Return m_strSvenskasvSEButton2
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("SvenskasvSEButton2", value) Then
                m_strSvenskasvSEButton2 = value
                m_colParameters.Item("SvenskasvSEButton2") = value
            End If
        End Set
    End Property

    Public Property SvenskasvSEButton3 As String
        Get
            m_strSvenskasvSEButton3 = m_colParameters.Item("SvenskasvSEButton3")
            Return m_strSvenskasvSEButton3
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("SvenskasvSEButton3", value) Then
                m_strSvenskasvSEButton3 = value
                m_colParameters.Item("SvenskasvSEButton3") = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' An ordinary entry inside the INI value. Read and Write do not consult it when deciding where
    ''' or whether to load and save.
    ''' </summary>
    Public Property UseINI As String
        Get
            m_strUseINI = m_colParameters.Item("UseINI")
            Return m_strUseINI
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("UseINI", value) Then
                m_strUseINI = value
                m_colParameters.Item("UseINI") = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' The dictionary keys for this property and the two after it keep the "str" prefix:
    ''' "strfrmStUpTtl", "strRgstrDAA" and "strRegistered".
    ''' </summary>
    Public Property strfrmStUpTtl As String
        Get
            m_strstrfrmStUpTtl = m_colParameters.Item("strfrmStUpTtl")
            Return m_strstrfrmStUpTtl
        End Get
        Set(ByVal value As String)
            If IsNewParameterValue("strfrmStUpTtl", value) Then
                m_strstrfrmStUpTtl = value
                m_colParameters.Item("strfrmStUpTtl") = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Cache-guarded. Trace: the cache holds "A", and a Read loads "B"; assigning "A" is skipped,
    ''' while assigning "C" passes and replaces "B".
    ''' </summary>
    Public Property strRgstrDAA As String
        Get
            m_strRgstrDAA = m_colParameters.Item("strRgstrDAA")
            Return m_strRgstrDAA
        End Get
        Set(ByVal value As String)
            If Not m_strRgstrDAA = value Then
                m_strRgstrDAA = value
                m_colParameters.Item("strRgstrDAA") = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Cache-guarded. After AddParameter("strRegistered", "B") on an instance whose cache is
    ''' Nothing, assigning "B" still passes, because Nothing differs from "B", and rewrites the same
    ''' value.
    ''' </summary>
    Public Property strRegistered As String
        Get
            m_strRegistered = m_colParameters.Item("strRegistered")
            Return m_strRegistered
        End Get
        Set(ByVal value As String)
            If Not m_strRegistered = value Then
                m_strRegistered = value
                m_colParameters.Item("strRegistered") = value
            End If
        End Set
    End Property



    ''' <summary>
    ''' Loads the Parameters value of the Customizations section into the dictionary. Returns True
    ''' once a non-empty value has been parsed, even if parsing yields no entries. Exceptions from
    ''' parsing or decryption are not caught here and reach the caller.
    ''' </summary>
    Public Function Read() As Boolean
        ' read configuration parameter file
        Dim blnPrmtr As Boolean

        ' Starts True. Only the empty-value branch sets it to False.
        blnPrmtr = True
        ' Overwritten by GetSettingStr before it is tested, so this initial "" is never what gets
        ' checked.
        Dim strPrmtrs As String = ""

        ' The INI path is resolved only while the shared file name is empty. A Nothing name also
        ' compares equal to "" here.
        If ParametersINI.g_IniFileName = "" Then
            ' Write uses ParametersINI.g_IniFileName without this check. Write called before any
            ' Read saves to whatever name that shared field holds at the time.
            ParametersINI.GetIniFilePath()
        End If
        ' This is the same section and key that Write saves to.
        strPrmtrs = ParametersINI.GetSettingStr("Customizations", "Parameters", "", ParametersINI.g_IniFileName)

        ' An empty stored value returns False without touching the dictionary, so any entries from
        ' an earlier load stay in place.
        If strPrmtrs = "" Then
            ' no customizations
            blnPrmtr = False
        Else
            ' create parameter collection
            CreatePrmtrClctn(strPrmtrs)
        End If

        ' True means only that a non-empty value was found and CreatePrmtrClctn returned. It says
        ' nothing about how many entries were added.
        Return blnPrmtr

    End Function

    ''' <summary>
    ''' Rebuilds the dictionary from the stored string, in the layout Write produces. Each entry is
    ''' an index, the encrypted key and the encrypted value, each followed by "|". Keys and values
    ''' are trimmed after decryption, so leading or trailing spaces do not survive a round trip.
    ''' </summary>
    Private Sub CreatePrmtrClctn(strINIStr As String)
        ' Counts every split element, so i Mod 3 tells the field type. It ends equal to the array
        ' length.
        Dim i As Integer = 0
        ' Keeps the most recent decrypted key. The value element that follows pairs with it.
        Dim strKey As String = ""
        Dim strValue As String = ""
        ' strINIStr is a non-empty string when coming from Read, because Read only calls this
        ' method when the stored value is not "".
        Dim strSplt As String = strINIStr
        ' Declared outside the loop and reassigned on each pass by For Each.
        Dim strItm As String

        ' Example: two entries are stored as "0|k1|v1|1|k2|v2|", which splits into seven elements;
        ' the last one is empty because of the trailing "|". The dictionary is cleared just before
        ' the loop. A Decrypt failure part way through therefore leaves it holding only the
        ' entries already read.
        Dim strSpltStr() As String = strSplt.Split("|"c)

        ' decrypt string
        Dim cCrypto As New CysaNex.CollaborationAddin.cls_Crypto
        ' empty collection before refiling with new parameter data
        m_colParameters.Clear()
        ' Elements are handled in file order. That order decides which of two duplicate keys is
        ' kept.
        For Each strItm In strSpltStr
            ' Position i Mod 3 picks the field. 0 is the index written by Write and is ignored, 1
            ' is the key and 2 is the value. The trailing empty element lands on 0 and is skipped
            ' as well.
            Select Case i Mod 3
                ' Index fields match nothing, including the final empty element.
                Case = 0
                ' Decrypt runs on every key element, including keys that turn out to be
                ' duplicates.
                Case = 1
                    ' get key
                    strKey = cCrypto.Decrypt(strItm).Trim
                ' An entry is stored only when its value arrives, so a final key with no value
                ' after it is dropped.
                Case = 2
                    ' get value
                    strValue = cCrypto.Decrypt(strItm).Trim
                    ' Duplicate keys, compared without case, keep the first value read; later ones
                    ' are ignored without notice.
                    If m_colParameters.ContainsKey(strKey) Then
                    Else
                        ' With the 155-entry test below, 155 entries give 466 elements and (466 -
                        ' 1) / 3 = 155, so the adjustment calls run. 156 entries give 469
                        ' elements, 156 > 155, and both calls are skipped.
                        m_colParameters.Add(strKey, strValue)
                    End If
            End Select
            ' i counts every split element, including the skipped index fields.
            i += 1
        Next
        ' After the loop i is the element count, 3n + 1 for n entries with a trailing "|", so (i -
        ' 1) / 3 gives n. In the example above, (7 - 1) / 3 = 2. "/" is floating division and CInt
        ' rounds to nearest, so a string without the trailing "|" (3n elements) still gives n: (6
        ' - 1) / 3 ≈ 1.67 rounds to 2. Strings holding 155 entries or fewer go through AddPrmtrs,
        ' then MakeCSPParmAdjustment; larger ones are kept exactly as read.
        cCrypto = Nothing

        ' check needed addition of new parameters
        If (i - 1) / 3 <= 155 Then
            ' need this version INI parameter file size
            ParametersINI.AddPrmtrs(CInt((i - 1) / 3))
            ' Plug in any new parameters with current customizations overrides
            MakeCSPParmAdjustment()
        End If
    End Sub

    ''' <summary>
    ''' Serializes every dictionary entry into one string and saves it under
    ''' Customizations/Parameters. Returns False after logging if building or saving throws. When
    ''' the failure happens in the loop nothing is saved, so the INI keeps its previous value. An
    ''' exception raised by the logging call itself propagates to the caller.
    ''' </summary>
    Friend Function Write() As Boolean
        ' Entries are numbered from 0. For n entries the last index written is n - 1.
        Dim i As Integer = 0
        ' With two entries the result has the form "0|k|v|1|k|v|", where each k and v is the Crypt
        ' output.
        Dim sb As New StringBuilder
        ' encrypt string
        Dim cCrypto As New CysaNex.CollaborationAddin.cls_Crypto

        ' cCrypto is created above the Try, so an exception from creating it is neither logged nor
        ' turned into False. It reaches the caller.
        Try
            ' The index written here is only a position counter. CreatePrmtrClctn ignores it, so
            ' the order of entries does not change what is loaded.
            For Each kvItm As KeyValuePair(Of String, String) In m_colParameters
                ' Each entry appends "i|key|value|" with key and value encrypted. The string
                ' therefore splits into 3n + 1 elements, including the trailing empty one, which
                ' is the count CreatePrmtrClctn relies on. Nothing is trimmed here; trimming
                ' happens on load.
                sb.Append(i.ToString & "|" & cCrypto.Crypt(kvItm.Key, 10) & "|" & cCrypto.Crypt(kvItm.Value, 10) & "|")
                ' Counts entries only. The index text has no other use.
                i += 1
            Next

            ' With an empty dictionary the builder is empty and "" is saved. The next Read then
            ' returns False and leaves the in-memory entries untouched.
            ParametersINI.SaveSettingStr("Customizations", "Parameters", sb.ToString(), ParametersINI.g_IniFileName)
        Catch ex As Exception
            ' Appends a timestamped line to the log file. The final True argument appends instead
            ' of overwriting.
            My.Computer.FileSystem.WriteAllText(g_strLogFile, vbNewLine & System.DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": clsParameter.Write" & ex.ToString, True)
            ' Assigning to the function name sets the return value, and Exit Function then returns
            ' False.
            Write = False
            Exit Function
        End Try

        ' Reached only when the loop and the save both finished without an exception.
        Return True

    End Function

    ''' <summary>
    ''' Lookup that does not throw. A missing or Nothing key returns "". It also sets g_ThisError
    ''' and appends the message and exception to the log file.
    ''' </summary>
    Friend Function GetStringParameterByKey(ByVal strKey As String) As String
        ' Stays "" only when the lookup fails. A stored Nothing is returned as Nothing, not as "".
        Dim v As String = ""
        Try
            ' The dictionary's comparer applies, so "logo" finds the entry loaded as "Logo".
            v = m_colParameters(strKey)
        Catch ex As Exception
            ' Overwrites the shared g_ThisError on each failure, so only the latest message
            ' remains there. The vbCrLf puts the exception text on its own line in the log.
            g_ThisError = "Unable to retrieve value for Key " & strKey & vbCrLf
            ' This call sits inside the Catch block. If the log file cannot be written, that
            ' exception escapes, and the "" return is never reached.
            My.Computer.FileSystem.WriteAllText(g_strLogFile, vbNewLine & g_ThisError & ex.ToString, True)
        End Try
        ' Callers cannot tell a stored "" from a missing key through this return value. Only the
        ' log and g_ThisError show the difference.
        Return v
    End Function

    ''' <summary>
    ''' Unlike the string lookup, a missing key here throws KeyNotFoundException to the caller.
    ''' Values that IsNumeric rejects, including "", return 0.
    ''' </summary>
    Friend Function GetIntParameterByKey(ByVal strKey As String) As Integer
        ' The initial "" is replaced by the lookup on the line after next, or the method leaves by
        ' exception first.
        Dim v As String = ""
        Dim i As Integer = 0
        ' A Nothing key throws ArgumentNullException here. A missing key throws
        ' KeyNotFoundException; neither is caught.
        v = m_colParameters(strKey)
        i = 0
        ' IsNumeric accepts " 42 ", which CInt turns into 42, and rejects "4x", which leaves 0. A
        ' stored Nothing is rejected too.
        If IsNumeric(v) Then
            ' CInt rounds half to even: "2.5" gives 2 and "3.5" gives 4. A numeric value outside
            ' the Integer range throws OverflowException.
            i = CInt(v)
        End If
        ' Returns 0 both for a stored "0" and for any non-numeric value.
        Return i
    End Function

    ''' <summary>
    ''' Adds the key when absent and otherwise replaces the value. The cached field of the matching
    ''' property is not updated; the setters compare against the dictionary.
    ''' </summary>
    Friend Sub UpdateParameter(PrmtrNm As String, PrmtrVlu As String)
        ' A Nothing name throws ArgumentNullException. When the key exists under another casing,
        ' the value is replaced and the stored spelling kept, so Write saves the old spelling.
        m_colParameters(PrmtrNm) = PrmtrVlu
    End Sub

    ''' <summary>
    ''' The setters' test: True when the dictionary has no entry for strKey or holds another value
    ''' there. Under Option Compare Text the comparison ignores case, and VB treats Nothing and ""
    ''' as equal.
    ''' </summary>
    Private Function IsNewParameterValue(strKey As String, strValue As String) As Boolean
        ' OrElse skips the indexer when ContainsKey is False, so a missing key yields True instead
        ' of KeyNotFoundException. Trace: an absent key gives True, a stored "abc" against "ABC"
        ' gives False, and a stored "abc" against "abd" gives True.
        Return Not m_colParameters.ContainsKey(strKey) OrElse m_colParameters(strKey) <> strValue
    End Function

    ''' <summary>
    ''' Throws ArgumentException if the key already exists under any casing, and
    ''' ArgumentNullException for a Nothing key. UpdateParameter is the add-or-replace form.
    ''' </summary>
    Friend Sub AddParameter(ByVal strKey As String, ByVal strValue As String)
        ' After a successful Add the entry is visible to the matching property's getter. That
        ' property's cached field is not changed.
        m_colParameters.Add(strKey, strValue)
    End Sub

End Class
