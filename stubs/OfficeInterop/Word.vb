' Stand-in for the Word primary interop assembly (Microsoft.Office.Interop.Word): Word is a host
' program that cannot be had here. A plain text model: a document is one string; ranges,
' bookmarks and hyperlinks are spans of it that move along when text before them changes.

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

        ''' <summary>
        ''' Host: Word shuts down.
        ''' </summary>
        Public Sub RaiseQuit()
            RaiseEvent Quit()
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
        Friend m_Wn As New Window
        Friend m_Txt As String
        ''' <summary>
        ''' The spans that follow edits: those of bookmarks and hyperlinks.
        ''' </summary>
        Friend m_Spns As New List(Of Range)

        Friend Sub New(ByVal App As Application, ByVal Caption As String, ByVal EnvelopeVisible As Boolean, ByVal Txt As String)
            m_App = App
            m_Wn.Caption = Caption
            m_Wn.EnvelopeVisible = EnvelopeVisible
            m_Txt = If(Txt, "")
            m_Bkmrks = New Bookmarks(Me)
            m_Lnks = New Hyperlinks(Me)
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
        ''' r then covers the new text.
        ''' </summary>
        Friend Sub Rplc(ByVal r As Word.Range, ByVal Txt As String)
            Txt = If(Txt, "")
            Dim s As Integer = r.Start, e As Integer = r.End
            Dim d As Integer = Txt.Length - (e - s)
            m_Txt = m_Txt.Substring(0, s) & Txt & m_Txt.Substring(e)
            For Each o As Word.Range In m_Spns
                If o IsNot r Then
                    If o.m_Strt >= e Then
                        o.m_Strt += d
                    ElseIf o.m_Strt > s Then
                        o.m_Strt = s
                    End If
                    If o.m_End >= e Then
                        o.m_End += d
                    ElseIf o.m_End > s Then
                        o.m_End = s + Txt.Length
                    End If
                End If
            Next
            r.m_End = s + Txt.Length
        End Sub
    End Class

    Public Class Range
        Private m_Doc As Document
        Friend m_Strt As Integer
        Friend m_End As Integer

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
            m_Lst.RemoveAll(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
            Dim b As New Bookmark(Name, m_Doc.Spn(r))
            m_Lst.Add(b)
            Return b
        End Function

        Public Function Exists(ByVal Name As String) As Boolean
            Return m_Lst.Exists(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' By name; an unknown one fails as in Word.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Bookmark
            Get
                Dim b As Bookmark = m_Lst.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If b Is Nothing Then Throw New ArgumentException("The requested member of the collection does not exist.")
                Return b
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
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
        ''' Links the text of Anchor (a Range), first replaced by TextToDisplay when given.
        ''' </summary>
        Public Function Add(ByVal Anchor As Object, Optional ByVal Address As Object = Nothing, Optional ByVal SubAddress As Object = Nothing, Optional ByVal ScreenTip As Object = Nothing, Optional ByVal TextToDisplay As Object = Nothing) As Hyperlink
            Dim r As Range = CType(Anchor, Range)
            If TextToDisplay IsNot Nothing Then r.Text = CStr(TextToDisplay)
            Dim h As New Hyperlink(m_Doc.Spn(r))
            h.Address = If(Address Is Nothing, "", CStr(Address))
            h.SubAddress = If(SubAddress Is Nothing, "", CStr(SubAddress))
            m_Lst.Add(h)
            Return h
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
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
