Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports CysaNex.CollaborationAddin
Imports W = DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' The Word body editor (EditWordBody): ribbon buttons clicked on items that Word edits, as
''' Outlook 2007 and later have them. The document's text is read with [Name:...] around each
''' bookmark and {picture} for a picture; the hyperlinks' addresses are read apart.
''' </summary>
Public Class WordBodyTests

    ''' <summary>
    ''' Ribbon ids that AddinSession.Click passes to Connect.GetCustomUI to find each button's tag
    ''' and onAction callback.
    ''' </summary>
    Private Const MAIL As String = "Microsoft.Outlook.Mail.Compose"
    Private Const APPOINTMENT As String = "Microsoft.Outlook.Appointment"
    ''' <summary>
    ''' MarkedText turns each paragraph mark into NL, so the expected texts build their line breaks
    ''' from it.
    ''' </summary>
    Private Shared ReadOnly NL As String = Environment.NewLine

    ''' <summary>
    ''' Button 0's two lines as the shipped settings make them.
    ''' </summary>
    Private Shared ReadOnly L1 As String = "[Btn0L1H:Dial-in: 555-0100, participant code 246810]"
    Private Shared ReadOnly L2 As String = "Local numbers: www.example.com/dial-in ]"
    ''' <summary>
    ''' An empty HOLD_ABOVE bookmark sits just before the picture. The expected texts put the empty
    ''' HOLD_BELOW bookmark after the message line.
    ''' </summary>
    Private Shared ReadOnly LOGO As String = "[HOLD_ABOVE:]{picture}" & NL & "Meet online with Example Conferencing" & NL
    ''' <summary>
    ''' The links of the logo and of button 0's line 2, as Links gives them.
    ''' </summary>
    Private Shared ReadOnly ADDRESSES As String() = {"https://www.example.com", "https://www.example.com/dial-in"}

    ''' <summary>
    ''' Reads go through the inspector's WordEditor, so the tests see the Word document rather than
    ''' the item's Body.
    ''' </summary>
    Private Shared Function Doc(ByVal objItm As Object) As Word.Document
        Return CType(objItm.GetInspector.WordEditor, Word.Document)
    End Function

    ''' <summary>
    ''' The document's text: [Name:...] around each bookmark (at one place, closing marks, inner
    ''' first, before empty bookmarks before opening marks, outer first), {picture} for a picture,
    ''' a line break for each paragraph mark.
    ''' </summary>
    Private Shared Function MarkedText(ByVal objDoc As Word.Document) As String
        ' Bookmark Range.Start and Range.End are used as character offsets into this string.
        Dim strTxt As String = objDoc.Content.Text
        ' Each mark is (position, kind, tie-break, text). Kind 0 is a closing mark, 1 an empty
        ' bookmark and 2 an opening mark, so closings sort before empties before openings at one
        ' position.
        Dim colMrks As New List(Of Tuple(Of Integer, Integer, Integer, String))
        Dim strMrkd As String = ""
        Dim intPos As Integer = 0
        For Each objBkmrk As Word.Bookmark In objDoc.Bookmarks
            Dim intStrt As Integer = objBkmrk.Range.Start
            Dim intEnd As Integer = objBkmrk.Range.End
            If intStrt = intEnd Then
                colMrks.Add(Tuple.Create(intStrt, 1, 0, "[" & objBkmrk.Name & ":]"))
            Else
                ' The tie-break -End puts the opening mark of the bookmark that ends later, the
                ' outer one, first. For [0,10) and [0,5), -10 sorts before -5.
                colMrks.Add(Tuple.Create(intStrt, 2, -intEnd, "[" & objBkmrk.Name & ":"))
                ' The tie-break -Start closes the later-starting, inner bookmark first. For A
                ' [0,10) and B [5,10), B's -5 sorts before A's 0 at position 10.
                colMrks.Add(Tuple.Create(intEnd, 0, -intStrt, "]"))
            End If
        Next
        ' Tuple's default comparison orders by position, then kind, then tie-break, then text.
        colMrks.Sort()
        For Each objMrk As Tuple(Of Integer, Integer, Integer, String) In colMrks
            ' The marks are sorted by position, so Item1 - intPos is never negative. Each step
            ' copies the text since the previous mark, then the mark.
            strMrkd &= strTxt.Substring(intPos, objMrk.Item1 - intPos) & objMrk.Item4
            intPos = objMrk.Item1
        Next
        ' The text after the last mark, or all of it when there are no bookmarks.
        strMrkd &= strTxt.Substring(intPos)
        ' U+FFFC is the Unicode object replacement character, which stands for an embedded object
        ' in the text.
        Return strMrkd.Replace(ChrW(&HFFFC), "{picture}").Replace(vbCr, NL)
    End Function

    ''' <summary>
    ''' The hyperlinks' addresses (address#subaddress when there is one), sorted.
    ''' </summary>
    Private Shared Function Links(ByVal objDoc As Word.Document) As List(Of String)
        Dim colLnks As New List(Of String)
        For Each objLnk As Word.Hyperlink In objDoc.Hyperlinks
            ' VB's = "" is also True for Nothing, so a link without a sub-address gets no "#".
            colLnks.Add(objLnk.Address & If(objLnk.SubAddress = "", "", "#" & objLnk.SubAddress))
        Next
        ' An ordinal sort keeps the order independent of culture, so the expected arrays can be
        ' written in a fixed order.
        colLnks.Sort(StringComparer.Ordinal)
        Return colLnks
    End Function

    ''' <summary>
    ''' The default answer presses each form's default button. A fresh mail gets the separator,
    ''' header, both lines and the logo.
    ''' </summary>
    <Fact>
    Public Sub TextButtonOnAWordMailWritesSeparatorLogoMessageAndItsLinesAboveTheLogo()
        Using objSession As New AddinSession
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            Assert.Equal(NL & NL & "Conference details" & NL & L1 & NL & "[Btn0L2H:" & L2 & NL & LOGO & "[HOLD_BELOW:]", MarkedText(Doc(objMail)))
            Assert.Equal(ADDRESSES, Links(Doc(objMail)))
            ' Single fails unless the logo is the only attachment the click added.
            Dim objLogo As Outlook.Attachment = objMail.Attachments.Cast(Of Outlook.Attachment).Single
            Assert.Equal("CSPLogo.jpg", objLogo.DisplayName)
            ' The same property is checked on the appointment's logo.
            Assert.True(CBool(objLogo.PropertyAccessor.GetProperty("http://schemas.microsoft.com/mapi/proptag/0x7FFE000B")))
        End Using
    End Sub

    <Fact>
    Public Sub LineTwoGoesBelowTheMessageInSmallTypeWhenRows16And17SaySo()
        Using objSession As New AddinSession
            CBButtonArray(CBB_INDX_L2_PSTN, 0) = "1"
            CBButtonArray(CBB_INDX_L2_FNT_SZ, 0) = "1"
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            Dim objDoc As Word.Document = Doc(objMail)
            Assert.EndsWith(L1 & NL & LOGO & "[Btn0L2L:" & L2 & NL & "[HOLD_BELOW:]", MarkedText(objDoc))
            Assert.Equal(ADDRESSES, Links(objDoc))
            Assert.Equal(8, objDoc.Bookmarks("Btn0L2L").Range.Font.Size)
            Assert.NotEqual(8, objDoc.Bookmarks("Btn0L1H").Range.Font.Size)
        End Using
    End Sub

    ''' <summary>
    ''' A second button's line stacks below the first one's; reopening the schedule changes its
    ''' line (g_LineChanges 2) and Remove deletes it (3), leaving the rest as it was.
    ''' </summary>
    <Fact>
    Public Sub ASecondButtonStacksBelowAndItsLineIsChangedAndDeleted()
        Using objSession As New AddinSession
            g_Parameters.strRgstrDAA = "1"
            ' Each scheduling form gets the location "Room 4" and then OK. Any other form still
            ' gets PressDefault.
            objSession.Answer = Schedule(Sub(f) f.txtLctn.Text = "Room 4")
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            ' Snapshot after button 0 alone, compared after button 1's line is removed.
            Dim strBfr As String = MarkedText(Doc(objMail))
            objSession.Click(MAIL, "EmlHmGrp1Btn1Std")
            Dim strTxt As String = MarkedText(Doc(objMail))
            ' The new line must sit right after button 0's closing mark and before HOLD_ABOVE.
            ' [^\]]* lets the date text vary without crossing a bracket.
            Assert.Matches("\]" & NL & "\[Btn1L1H:Conference call on [^\]]* at Room 4\]" & NL & "\[HOLD_ABOVE:\]", strTxt)
            Assert.True(strTxt.IndexOf(L2) < strTxt.IndexOf("[Btn1L1H:"))

            ' The Using block disposes this answerer's timer right after the click, so it stops
            ' looking at forms.
            Using New FormAnswerer(Schedule(Sub(f) f.txtLctn.Text = "Room 5"))
                objSession.Click(MAIL, "EmlHmGrp1Btn1Std")
            End Using
            ' Changing the line swaps only the location text. Every mark and every other line stay
            ' as before.
            Assert.Equal(strTxt.Replace("Room 4", "Room 5"), MarkedText(Doc(objMail)))

            Using New FormAnswerer(Schedule(Sub(f) f.cmdRmv.PerformClick()))
                objSession.Click(MAIL, "EmlHmGrp1Btn1Std")
            End Using
            ' Removing the line restores exactly the text from before button 1 was clicked.
            Assert.Equal(strBfr, MarkedText(Doc(objMail)))
            Assert.Equal(ADDRESSES, Links(Doc(objMail)))
            Assert.False(Doc(objMail).Bookmarks.Exists("Btn1L1H"))
        End Using
    End Sub

    <Fact>
    Public Sub TextButtonOnAWordAppointmentWritesItsLinesAndLocation()
        Using objSession As New AddinSession
            Dim objAppt As Outlook.AppointmentItem = objSession.NewItem(Outlook.OlItemType.olAppointmentItem)
            objSession.Click(APPOINTMENT, "AptHmGrp2Btn0Std")
            Assert.Equal(NL & NL & "Conference details" & NL & L1 & NL & "[Btn0L2H:" & L2 & NL & LOGO & "[HOLD_BELOW:]", MarkedText(Doc(objAppt)))
            Assert.Equal(ADDRESSES, Links(Doc(objAppt)))
            Assert.Contains("participant code 246810", objAppt.Body)
            Assert.Equal("Dial-in: 555-0100", objAppt.Location)
            ' Outlook collections index from 1.
            Assert.True(CBool(objAppt.Attachments(1).PropertyAccessor.GetProperty("http://schemas.microsoft.com/mapi/proptag/0x7FFE000B")))
        End Using
    End Sub

    ''' <summary>
    ''' Writes the profile language's document of button 0 (a bookmark CSPLST0 and a link whose
    ''' sub-address is CSPPRMTR0) and its CRC entry, wrong when blnBadCrc.
    ''' </summary>
    Private Shared Sub AddLanguageDoc(ByVal strData As String, ByVal blnBadCrc As Boolean)
        ' This file name is also the key of the CRC entry written below.
        Dim strDoc As String = Path.Combine(strData, "Documents", "English en-US Button0.docx")
        Using objPkg As DocumentFormat.OpenXml.Packaging.WordprocessingDocument = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Create(strDoc, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            Dim objMain As DocumentFormat.OpenXml.Packaging.MainDocumentPart = objPkg.AddMainDocumentPart()
            ' The relationship is external. The hyperlink's Anchor supplies the sub-address, which
            ' the fill test expects to be gone afterwards.
            Dim strRelId As String = objMain.AddHyperlinkRelationship(New Uri("https://www.example.com/join?code="), True).Id
            ' "NUMBER" is the placeholder inside bookmark CSPLST0. Space Preserve keeps the
            ' trailing blank after "Bridge:".
            objMain.Document = New W.Document(New W.Body(
                New W.Paragraph(New W.Run(New W.Text("Bridge: ") With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve}),
                                New W.BookmarkStart With {.Id = "1", .Name = "CSPLST0"}, New W.Run(New W.Text("NUMBER")), New W.BookmarkEnd With {.Id = "1"}),
                New W.Paragraph(New W.Run(New W.Text("Join: ") With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve}),
                                New W.Hyperlink(New W.Run(New W.Text("open the meeting"))) With {.Id = strRelId, .Anchor = "CSPPRMTR0"})))
        End Using
        ' The CRC is computed after the Using block has closed the package, so it covers the saved
        ' file.
        Dim strCrc As String = If(blnBadCrc, "1234ABCD", New CRC32().GetCrc32(strDoc))
        ' InstalledLanguages.xml is replaced by a single entry.
        File.WriteAllText(Path.Combine(strData, "InstalledLanguages.xml"), "<?xml version=""1.0"" encoding=""utf-8""?><clsTextValues><Strings><clsString>" &
                          "<Name>English en-US Button0.docx</Name><Value>" & strCrc & "</Value></clsString></Strings></clsTextValues>")
    End Sub

    <Fact>
    Public Sub TheButtonsLanguageDocumentIsInsertedWithItsBookmarksAndLinksFilled()
        ' objBeforeLoad runs before the add-in reads its data folder, so the document and its CRC
        ' are in place at load.
        Using objSession As New AddinSession(objBeforeLoad:=Sub(d) AddLanguageDoc(d, False))
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            Dim objDoc As Word.Document = Doc(objMail)
            ' The expected bookmark text comes from the profile's CSPLST0 value. NotEqual stops an
            ' empty value from matching trivially.
            Dim strLst As String = RplcVrbls(g_objCurrentProfile.getPropertyByName("CSPLST0"), "Text")
            Assert.NotEqual("", strLst)
            ' Line endings are normalised to vbCr to match Word's paragraph marks in Range.Text.
            Assert.Equal(strLst.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr), objDoc.Bookmarks("CSPLST0").Range.Text)
            Assert.StartsWith(NL & NL & "Conference details" & NL & "[Btn0L1H:Bridge: [CSPLST0:", MarkedText(objDoc))
            Assert.EndsWith("]" & NL & "Join: open the meeting]" & NL & LOGO & "[HOLD_BELOW:]", MarkedText(objDoc))
            ' The link's address now ends with the code, and no "#CSPPRMTR0" remains.
            Assert.Equal({"https://www.example.com", "https://www.example.com/join?code=246810"}, Links(objDoc))
            Assert.False(objDoc.Bookmarks.Exists("Btn0L2H"))
        End Using
    End Sub

    <Fact>
    Public Sub ALanguageDocumentWithAnotherCrcGivesWayToTheIniLinesWithAMessage()
        Using objSession As New AddinSession(objBeforeLoad:=Sub(d) AddLanguageDoc(d, True))
            Dim objMail As Outlook.MailItem = objSession.NewItem(Outlook.OlItemType.olMailItem)
            objSession.Click(MAIL, "EmlHmGrp1Btn0Std")
            ' Shown holds "Name: text" for each form answered, so the message is checked both as
            ' shown and in the log.
            Assert.Contains(objSession.Forms.Shown, Function(s) s.Contains("English en-US Button0 is not the correct version."))
            Assert.Contains("English en-US Button0 is not the correct version.", File.ReadAllText(g_strLogFile))
            ' After the message, the click falls back to the INI lines, and no language bookmarks
            ' are written.
            Assert.Contains(L1 & NL & "[Btn0L2H:" & L2, MarkedText(Doc(objMail)))
            Assert.Equal(ADDRESSES, Links(Doc(objMail)))
            Assert.False(Doc(objMail).Bookmarks.Exists("CSPLST0"))
        End Using
    End Sub

End Class
