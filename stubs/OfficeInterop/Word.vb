' Stand-in for the Word primary interop assembly (Microsoft.Office.Interop.Word): Word is a host
' program that cannot be had here. A plain text model: a document is one string in which, as in
' Word, a paragraph ends with vbCr and an inline picture is one character (here U+FFFC); ranges,
' bookmarks, hyperlinks, pictures and font sizes are spans of it that move along when text before
' them changes and go with the text they lay in. Range.InsertFile reads a .docx with the Open XML
' SDK.

Namespace Microsoft.Office.Interop.Word

    ''' <summary>
    ''' The Word behind the mail editor; the host (or an inspector's activation) raises its events.
    ''' </summary>
    Public Class Application
        Public Property CustomizationContext As Object

        Public Event Quit()
        Public Event WindowActivate(ByVal Doc As Document, ByVal Wn As Window)

        ''' <summary>
        ''' Host: the document's window comes to the front.
        ''' </summary>
        Public Sub RaiseWindowActivate(ByVal Doc As Document)
            RaiseEvent WindowActivate(Doc, Doc.m_Wn)
        End Sub
    End Class

    ''' <summary>
    ''' EnvelopeVisible is True for a mail's window (its address header shows).
    ''' </summary>
    Public Class Window
        Public Property Caption As String
        Public Property EnvelopeVisible As Boolean
    End Class

    Public Class Document
        Private m_App As Application
        Private m_CmdBrs As Office.Core.CommandBars
        Private m_Bkmrks As Bookmarks
        Private m_Lnks As Hyperlinks
        Private m_Shps As InlineShapes
        Friend m_Wn As New Window
        Friend m_Txt As String
        ''' <summary>
        ''' The spans that follow edits: those of bookmarks and hyperlinks.
        ''' </summary>
        Friend m_Spns As New List(Of Range)
        ''' <summary>
        ''' Font sizes set on spans, latest last.
        ''' </summary>
        Friend m_Szs As New List(Of KeyValuePair(Of Range, Single))
        ''' <summary>
        ''' The character that stands for an inline picture.
        ''' </summary>
        Friend Const PCTR_CHR As Char = ChrW(&HFFFC)

        Friend Sub New(ByVal App As Application, ByVal Caption As String, ByVal EnvelopeVisible As Boolean, ByVal Txt As String)
            m_App = App
            m_Wn.Caption = Caption
            m_Wn.EnvelopeVisible = EnvelopeVisible
            m_Txt = Prgrphs(Txt)
            m_Bkmrks = New Bookmarks(Me)
            m_Lnks = New Hyperlinks(Me)
            m_Shps = New InlineShapes(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return m_App
            End Get
        End Property

        Public ReadOnly Property Parent As Object
            Get
                Return m_App
            End Get
        End Property

        ''' <summary>
        ''' Made on first use with the built-in "Menu Bar".
        ''' </summary>
        Public ReadOnly Property CommandBars As Office.Core.CommandBars
            Get
                If m_CmdBrs Is Nothing Then m_CmdBrs = New Office.Core.CommandBars("Menu Bar")
                Return m_CmdBrs
            End Get
        End Property

        ''' <summary>
        ''' The whole text.
        ''' </summary>
        Public ReadOnly Property Content As Range
            Get
                Return New Range(Me, 0, m_Txt.Length)
            End Get
        End Property

        ''' <summary>
        ''' The text from Start up to End (character positions from 0); the whole text by default.
        ''' </summary>
        Public Function Range(Optional ByVal Start As Object = Nothing, Optional ByVal [End] As Object = Nothing) As Word.Range
            Dim s As Integer = If(Start Is Nothing, 0, CInt(Start))
            Dim e As Integer = If([End] Is Nothing, m_Txt.Length, CInt([End]))
            Return New Word.Range(Me, s, e)
        End Function

        Public ReadOnly Property Bookmarks As Bookmarks
            Get
                Return m_Bkmrks
            End Get
        End Property

        Public ReadOnly Property Hyperlinks As Hyperlinks
            Get
                Return m_Lnks
            End Get
        End Property

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return m_Shps
            End Get
        End Property

        ''' <summary>
        ''' The text as Outlook's plain Body gives it: paragraph marks as vbCrLf, pictures left out.
        ''' </summary>
        Friend Function PlnTxt() As String
            Return m_Txt.Replace(PCTR_CHR, "").Replace(vbCr, vbCrLf)
        End Function

        ''' <summary>
        ''' As Word reads text in: a line end (vbCrLf or vbLf) becomes a paragraph mark.
        ''' </summary>
        Private Shared Function Prgrphs(ByVal Txt As String) As String
            Return If(Txt, "").Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
        End Function

        ''' <summary>
        ''' A span that follows later edits.
        ''' </summary>
        Friend Function Spn(ByVal r As Word.Range) As Word.Range
            Dim n As New Word.Range(Me, r.Start, r.End)
            m_Spns.Add(n)
            Return n
        End Function

        ''' <summary>
        ''' Puts Txt in place of r's text; spans behind it move, spans around it grow or shrink, and
        ''' r then covers the new text. Text put in at a point goes behind the spans that end there
        ''' and before those that start there. Spans that lay within the replaced text go with it.
        ''' </summary>
        Friend Sub Rplc(ByVal r As Word.Range, ByVal Txt As String)
            Txt = Prgrphs(Txt)
            Dim s As Integer = r.Start, e As Integer = r.End
            Dim d As Integer = Txt.Length - (e - s)
            m_Txt = m_Txt.Substring(0, s) & Txt & m_Txt.Substring(e)
            For Each o As Word.Range In m_Spns.ToArray
                If o IsNot r Then
                    Dim os As Integer = o.m_Strt, oe As Integer = o.m_End
                    If os >= s AndAlso oe <= e AndAlso oe - os < e - s AndAlso (oe > os OrElse (os > s AndAlso os < e)) Then
                        o.m_Dead = True
                        m_Spns.Remove(o)
                    Else
                        If os >= e Then
                            o.m_Strt += d
                        ElseIf os > s Then
                            o.m_Strt = s
                        End If
                        If oe > e OrElse (oe = e AndAlso (e > s OrElse os = oe)) Then
                            o.m_End += d
                        ElseIf oe > s Then
                            o.m_End = s + Txt.Length
                        End If
                    End If
                End If
            Next
            r.m_End = s + Txt.Length
        End Sub

        ''' <summary>
        ''' The size set last on a span holding r; 11 points (Outlook's default) when none.
        ''' </summary>
        Friend Function SzOf(ByVal r As Word.Range) As Single
            For i As Integer = m_Szs.Count - 1 To 0 Step -1
                Dim k As Word.Range = m_Szs(i).Key
                If Not k.m_Dead AndAlso k.m_Strt <= r.m_Strt AndAlso r.m_End <= k.m_End Then Return m_Szs(i).Value
            Next
            Return 11
        End Function

        ''' <summary>
        ''' Range.InsertFile: the paragraphs of the .docx FileName (joined by vbCr) in place of r's
        ''' text, with the file's bookmarks (hidden ones left out) and hyperlinks.
        ''' </summary>
        Friend Sub InsrtDocx(ByVal r As Word.Range, ByVal FileName As String)
            Dim sb As New StringBuilder
            Dim dicBkStrt As New Dictionary(Of String, Tuple(Of String, Integer))
            Dim lstBks As New List(Of Tuple(Of String, Integer, Integer))
            Dim lstLnks As New List(Of Tuple(Of String, String, Integer, Integer))
            Dim blnNxt As Boolean = False
            If Not FileName.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException("Only .docx files can be inserted here: " & FileName)
            Using oPkg As DocumentFormat.OpenXml.Packaging.WordprocessingDocument = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(FileName, False)
                Dim oMn As DocumentFormat.OpenXml.Packaging.MainDocumentPart = oPkg.MainDocumentPart
                For Each p As DocumentFormat.OpenXml.Wordprocessing.Paragraph In oMn.Document.Body.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph)()
                    If blnNxt Then sb.Append(vbCr)
                    blnNxt = True
                    For Each x As DocumentFormat.OpenXml.OpenXmlElement In p.Descendants
                        If TypeOf x Is DocumentFormat.OpenXml.Wordprocessing.Text Then
                            sb.Append(x.InnerText)
                        ElseIf TypeOf x Is DocumentFormat.OpenXml.Wordprocessing.TabChar Then
                            sb.Append(vbTab)
                        ElseIf TypeOf x Is DocumentFormat.OpenXml.Wordprocessing.Break Then
                            sb.Append(vbCr)
                        ElseIf TypeOf x Is DocumentFormat.OpenXml.Wordprocessing.BookmarkStart Then
                            Dim b As DocumentFormat.OpenXml.Wordprocessing.BookmarkStart = CType(x, DocumentFormat.OpenXml.Wordprocessing.BookmarkStart)
                            dicBkStrt(b.Id.Value) = Tuple.Create(b.Name.Value, sb.Length)
                        ElseIf TypeOf x Is DocumentFormat.OpenXml.Wordprocessing.BookmarkEnd Then
                            Dim b As DocumentFormat.OpenXml.Wordprocessing.BookmarkEnd = CType(x, DocumentFormat.OpenXml.Wordprocessing.BookmarkEnd)
                            If dicBkStrt.ContainsKey(b.Id.Value) Then lstBks.Add(Tuple.Create(dicBkStrt(b.Id.Value).Item1, dicBkStrt(b.Id.Value).Item2, sb.Length))
                        ElseIf TypeOf x Is DocumentFormat.OpenXml.Wordprocessing.Hyperlink Then
                            Dim h As DocumentFormat.OpenXml.Wordprocessing.Hyperlink = CType(x, DocumentFormat.OpenXml.Wordprocessing.Hyperlink)
                            Dim strAdrs As String = ""
                            If h.Id IsNot Nothing Then
                                For Each oRl As DocumentFormat.OpenXml.Packaging.HyperlinkRelationship In oMn.HyperlinkRelationships
                                    If oRl.Id = h.Id.Value Then strAdrs = oRl.Uri.OriginalString
                                Next
                            End If
                            Dim intLn As Integer = 0
                            For Each t As DocumentFormat.OpenXml.Wordprocessing.Text In h.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Text)()
                                intLn += t.Text.Length
                            Next
                            lstLnks.Add(Tuple.Create(strAdrs, If(h.Anchor Is Nothing, "", h.Anchor.Value), sb.Length, sb.Length + intLn))
                        End If
                    Next
                Next
            End Using
            Dim s As Integer = r.Start
            Rplc(r, sb.ToString)
            For Each b In lstBks
                If Not b.Item1.StartsWith("_") Then m_Bkmrks.Add(b.Item1, New Word.Range(Me, s + b.Item2, s + b.Item3))
            Next
            For Each h In lstLnks
                If h.Item4 > h.Item3 Then m_Lnks.Add(New Word.Range(Me, s + h.Item3, s + h.Item4), h.Item1, h.Item2)
            Next
        End Sub
    End Class

    Public Class Range
        Friend m_Doc As Document
        Friend m_Strt As Integer
        Friend m_End As Integer
        ''' <summary>
        ''' True once the text a span lay in was replaced.
        ''' </summary>
        Friend m_Dead As Boolean

        Friend Sub New(ByVal Doc As Document, ByVal Start As Integer, ByVal [End] As Integer)
            m_Doc = Doc
            m_Strt = Math.Max(0, Math.Min(Start, Doc.m_Txt.Length))
            m_End = Math.Max(m_Strt, Math.Min([End], Doc.m_Txt.Length))
        End Sub

        Public ReadOnly Property Start As Integer
            Get
                Return m_Strt
            End Get
        End Property

        Public ReadOnly Property [End] As Integer
            Get
                Return m_End
            End Get
        End Property

        Public Property Text As String
            Get
                Return m_Doc.m_Txt.Substring(m_Strt, m_End - m_Strt)
            End Get
            Set(ByVal value As String)
                m_Doc.Rplc(Me, value)
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        ''' <summary>
        ''' Puts the content of a .docx file in place of this range's text; the range then covers it.
        ''' </summary>
        Public Sub InsertFile(ByVal FileName As String)
            m_Doc.InsrtDocx(Me, FileName)
        End Sub
    End Class

    ''' <summary>
    ''' Only the size, in points; set on a range it holds for that text.
    ''' </summary>
    Public Class Font
        Private m_Rng As Range

        Friend Sub New(ByVal Rng As Range)
            m_Rng = Rng
        End Sub

        Public Property Size As Single
            Get
                Return m_Rng.m_Doc.SzOf(m_Rng)
            End Get
            Set(ByVal value As Single)
                m_Rng.m_Doc.m_Szs.Add(New KeyValuePair(Of Range, Single)(m_Rng.m_Doc.Spn(m_Rng), value))
            End Set
        End Property
    End Class

    Public Class InlineShapes
        Private m_Doc As Document
        Private m_Lst As New List(Of InlineShape)

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        ''' <summary>
        ''' Puts the picture of FileName (it must exist) in place of Range's text (at the start of the
        ''' document by default).
        ''' </summary>
        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing, Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Range As Object = Nothing) As InlineShape
            If Not File.Exists(FileName) Then Throw New FileNotFoundException("The file could not be found.", FileName)
            Dim r As Range = If(CType(Range, Range), m_Doc.Range(0, 0))
            r = New Range(m_Doc, r.Start, r.End)
            r.Text = Document.PCTR_CHR
            Dim shp As New InlineShape(m_Doc.Spn(r), FileName)
            m_Lst.Add(shp)
            Return shp
        End Function

        ''' <summary>
        ''' Outlook: the pictures of a mail's document are attachments of the item; each one not yet
        ''' attached is added to Atchs.
        ''' </summary>
        Friend Sub Atch(ByVal Atchs As Outlook.Attachments)
            For Each shp As InlineShape In m_Lst
                If Not shp.m_Rng.m_Dead AndAlso shp.m_Atch Is Nothing Then shp.m_Atch = Atchs.Add(shp.m_Fl)
            Next
        End Sub
    End Class

    Public Class InlineShape
        Friend m_Rng As Range
        Friend m_Fl As String
        Friend m_Atch As Outlook.Attachment

        Friend Sub New(ByVal Rng As Range, ByVal FileName As String)
            m_Rng = Rng
            m_Fl = FileName
        End Sub

        Public Property AlternativeText As String = ""

        Public ReadOnly Property Range As Range
            Get
                Return m_Rng
            End Get
        End Property
    End Class

    Public Class Bookmarks
        Implements IEnumerable

        Private m_Doc As Document
        Private m_Lst As New List(Of Bookmark)

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        ''' <summary>
        ''' Marks Range (the whole text by default) under Name; a bookmark of that name moves there.
        ''' </summary>
        Public Function Add(ByVal Name As String, Optional ByVal Range As Object = Nothing) As Bookmark
            Dim r As Range = If(CType(Range, Range), m_Doc.Content)
            For Each x As Bookmark In m_Lst.FindAll(Function(y) String.Equals(y.Name, Name, StringComparison.OrdinalIgnoreCase))
                m_Doc.m_Spns.Remove(x.Range)
                m_Lst.Remove(x)
            Next
            Dim b As New Bookmark(Name, m_Doc.Spn(r))
            m_Lst.Add(b)
            Return b
        End Function

        Public ReadOnly Property Count As Integer
            Get
                m_Lst.RemoveAll(Function(x) x.Range.m_Dead)
                Return m_Lst.Count
            End Get
        End Property

        Public Function Exists(ByVal Name As String) As Boolean
            m_Lst.RemoveAll(Function(x) x.Range.m_Dead)
            Return m_Lst.Exists(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' By number from 1 or by name; an unknown one fails as in Word.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Bookmark
            Get
                m_Lst.RemoveAll(Function(x) x.Range.m_Dead)
                If TypeOf Index Is Integer Then Return m_Lst(CInt(Index) - 1)
                Dim b As Bookmark = m_Lst.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If b Is Nothing Then Throw New ArgumentException("The requested member of the collection does not exist.")
                Return b
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            m_Lst.RemoveAll(Function(x) x.Range.m_Dead)
            Return m_Lst.ToArray.GetEnumerator
        End Function
    End Class

    Public Class Bookmark
        Private m_Rng As Range

        Friend Sub New(ByVal Name As String, ByVal Rng As Range)
            Me.Name = Name
            m_Rng = Rng
        End Sub

        Public ReadOnly Property Name As String

        ''' <summary>
        ''' The marked text; setting its Text replaces it and the bookmark then marks the new text.
        ''' </summary>
        Public ReadOnly Property Range As Range
            Get
                Return m_Rng
            End Get
        End Property
    End Class

    Public Class Hyperlinks
        Implements IEnumerable

        Private m_Doc As Document
        Private m_Lst As New List(Of Hyperlink)

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        ''' <summary>
        ''' Links the text of Anchor (a Range or an InlineShape), first replaced by TextToDisplay when
        ''' given; an empty range shows the address.
        ''' </summary>
        Public Function Add(ByVal Anchor As Object, Optional ByVal Address As Object = Nothing, Optional ByVal SubAddress As Object = Nothing, Optional ByVal ScreenTip As Object = Nothing, Optional ByVal TextToDisplay As Object = Nothing) As Hyperlink
            Dim r As Range = If(TypeOf Anchor Is InlineShape, CType(Anchor, InlineShape).Range, CType(Anchor, Range))
            If Not String.IsNullOrEmpty(CStr(TextToDisplay)) Then
                r.Text = CStr(TextToDisplay)
            ElseIf r.Start = r.End Then
                r.Text = CStr(Address)
            End If
            Dim h As New Hyperlink(m_Doc.Spn(r))
            h.Address = If(Address Is Nothing, "", CStr(Address))
            h.SubAddress = If(SubAddress Is Nothing, "", CStr(SubAddress))
            m_Lst.Add(h)
            Return h
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            m_Lst.RemoveAll(Function(x) x.m_Rng.m_Dead)
            Return m_Lst.ToArray.GetEnumerator
        End Function
    End Class

    Public Class Hyperlink
        Friend m_Rng As Range

        Friend Sub New(ByVal Rng As Range)
            m_Rng = Rng
        End Sub

        Public Property Address As String
        Public Property SubAddress As String
    End Class

End Namespace
