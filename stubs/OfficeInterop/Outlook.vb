' Stand-in for the Outlook primary interop assembly (Microsoft.Office.Interop.Outlook): Outlook is a
' host program that cannot be had here. Only the types and members that the add-in (002) and the
' customization program (001) use; items keep their state in memory, and the host example raises
' the events through the Raise... methods.

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlObjectClass
        olApplication = 0
        olAppointment = 26
        olExplorer = 34
        olMail = 43
    End Enum

    Public Enum OlItemType
        olMailItem = 0
        olAppointmentItem = 1
    End Enum

    Public Enum OlBodyFormat
        olFormatPlain = 1
        olFormatHTML = 2
        olFormatRichText = 3
    End Enum

    Public Enum OlUserPropertyType
        olText = 1
    End Enum

    Public Enum OlMeetingStatus
        olNonMeeting = 0
        olMeeting = 1
    End Enum

    Public Enum OlSaveAsType
        olICal = 8
    End Enum

    ''' <summary>
    ''' The Outlook session. Version and HasWordEditor are the host's switches; one Explorer is
    ''' open from the start.
    ''' </summary>
    Public Class Application
        Private m_Insps As New Inspectors
        Private m_Expls As New Explorers
        Private m_NS As New [NameSpace]
        Friend m_ActvInsp As Inspector
        Friend m_WrdApp As New Word.Application

        ''' <summary>
        ''' Raised by RaiseOptionsPagesAdd when the host opens its Options dialog.
        ''' </summary>
        Public Event OptionsPagesAdd(ByVal Pages As PropertyPages)

        ''' <summary>
        ''' "16.0" unless the host sets another ("11.0" for the command-bar paths).
        ''' </summary>
        Public Property Version As String = "16.0"

        ''' <summary>
        ''' Host switch: True when inspectors edit in Word (WordEditor gives a Word.Document; for
        ''' Outlook before 12 only mail items do); False gives WordEditor Nothing.
        ''' </summary>
        Public Property HasWordEditor As Boolean = True

        Public Sub New()
            m_Expls.m_Lst.Add(New Explorer(Me))
        End Sub

        Public ReadOnly Property Explorers As Explorers
            Get
                Return m_Expls
            End Get
        End Property

        Public ReadOnly Property Inspectors As Inspectors
            Get
                Return m_Insps
            End Get
        End Property

        Public ReadOnly Property Session As [NameSpace]
            Get
                Return m_NS
            End Get
        End Property

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            Return m_NS
        End Function

        Public Function ActiveExplorer() As Explorer
            If m_Expls.Count = 0 Then Return Nothing
            Return m_Expls.Item(1)
        End Function

        ''' <summary>
        ''' The inspector activated last that is still open, or Nothing.
        ''' </summary>
        Public Function ActiveInspector() As Inspector
            Return m_ActvInsp
        End Function

        ''' <summary>
        ''' A new unsaved item of the given type; Display opens its inspector.
        ''' </summary>
        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            If ItemType = OlItemType.olAppointmentItem Then Return New AppointmentItem(Me)
            Return New MailItem(Me)
        End Function

        ''' <summary>
        ''' Host: raises OptionsPagesAdd and returns the pages that the handlers added.
        ''' </summary>
        Public Function RaiseOptionsPagesAdd() As PropertyPages
            Dim colPgs As New PropertyPages
            RaiseEvent OptionsPagesAdd(colPgs)
            Return colPgs
        End Function

        Friend ReadOnly Property VrsnNmbr As Integer
            Get
                Return CInt(Val(Version))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The MAPI session: the current user and the select-names dialog.
    ''' </summary>
    Public Class [NameSpace]
        Private m_Usr As New Recipient(Environment.UserName)

        Public ReadOnly Property CurrentUser As Recipient
            Get
                Return m_Usr
            End Get
        End Property

        Public Function GetSelectNamesDialog() As SelectNamesDialog
            Return New SelectNamesDialog
        End Function
    End Class

    ''' <summary>
    ''' Without a user to pick names, Display acts as OK on the names already given: it resolves
    ''' them and returns True.
    ''' </summary>
    Public Class SelectNamesDialog
        Private m_Rcps As New Recipients

        Public ReadOnly Property Recipients As Recipients
            Get
                Return m_Rcps
            End Get
        End Property

        Public Function Display() As Boolean
            For Each r As Recipient In m_Rcps
                r.Resolve()
            Next
            Return True
        End Function
    End Class

    Public Class Explorers
        Friend m_Lst As New List(Of Explorer)

        Public ReadOnly Property Count As Integer
            Get
                Return m_Lst.Count
            End Get
        End Property

        ''' <summary>
        ''' Index runs from 1.
        ''' </summary>
        Public Function Item(ByVal Index As Object) As Explorer
            Return m_Lst(CInt(Index) - 1)
        End Function
    End Class

    Public Class Explorer
        Private m_App As Application
        Private m_CmdBrs As Office.Core.CommandBars

        Public Event Close()

        Friend Sub New(ByVal App As Application)
            m_App = App
        End Sub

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
        ''' Host: the window closes; it leaves Explorers and Close is raised.
        ''' </summary>
        Public Sub RaiseClose()
            m_App.Explorers.m_Lst.Remove(Me)
            RaiseEvent Close()
        End Sub
    End Class

    Public Class Inspectors
        Private m_Lst As New List(Of Inspector)

        Public Event NewInspector(ByVal Inspector As Inspector)

        Public ReadOnly Property Count As Integer
            Get
                Return m_Lst.Count
            End Get
        End Property

        Friend Sub Open(ByVal Insp As Inspector)
            m_Lst.Add(Insp)
            RaiseEvent NewInspector(Insp)
        End Sub

        Friend Sub Remove(ByVal Insp As Inspector)
            m_Lst.Remove(Insp)
        End Sub

        Friend Function Last() As Inspector
            If m_Lst.Count = 0 Then Return Nothing
            Return m_Lst(m_Lst.Count - 1)
        End Function
    End Class

    ''' <summary>
    ''' The window of one item. When the item is edited in Word, WordEditor is a Word.Document
    ''' whose text is the item's Body.
    ''' </summary>
    Public Class Inspector
        Private m_App As Application
        Private m_Itm As OutlookItem
        Private m_CmdBrs As Office.Core.CommandBars
        Friend m_Doc As Word.Document
        Friend m_Opn As Boolean

        Public Event Activate()
        Public Event Close()

        Friend Sub New(ByVal App As Application, ByVal Itm As OutlookItem)
            m_App = App
            m_Itm = Itm
        End Sub

        Public ReadOnly Property CurrentItem As Object
            Get
                Return m_Itm
            End Get
        End Property

        Public ReadOnly Property Caption As String
            Get
                Dim strSbjct As String = m_Itm.Subject
                If String.IsNullOrEmpty(strSbjct) Then strSbjct = "Untitled"
                If TypeOf m_Itm Is AppointmentItem Then Return strSbjct & " - Appointment"
                Return strSbjct & " - Message"
            End Get
        End Property

        Public Function IsWordMail() As Boolean
            Return m_App.HasWordEditor AndAlso (TypeOf m_Itm Is MailItem OrElse m_App.VrsnNmbr >= 12)
        End Function

        ''' <summary>
        ''' Nothing when the item is not edited in Word; else the document, made on first use from
        ''' the item's Body.
        ''' </summary>
        Public ReadOnly Property WordEditor As Object
            Get
                If Not IsWordMail() Then Return Nothing
                If m_Doc Is Nothing Then
                    m_Doc = New Word.Document(m_App.m_WrdApp, Caption, TypeOf m_Itm Is MailItem, m_Itm.Body)
                End If
                Return m_Doc
            End Get
        End Property

        ''' <summary>
        ''' Made on first use: the built-in "Menu Bar", and "Ribbon" from Outlook 12 on. Before
        ''' Outlook 12 a Word mail window is Word's, and so are its bars (the document's).
        ''' </summary>
        Public ReadOnly Property CommandBars As Office.Core.CommandBars
            Get
                If m_App.VrsnNmbr < 12 AndAlso IsWordMail() Then Return CType(WordEditor, Word.Document).CommandBars
                If m_CmdBrs Is Nothing Then
                    If m_App.VrsnNmbr >= 12 Then
                        m_CmdBrs = New Office.Core.CommandBars("Menu Bar", "Ribbon")
                    Else
                        m_CmdBrs = New Office.Core.CommandBars("Menu Bar")
                    End If
                End If
                Return m_CmdBrs
            End Get
        End Property

        ''' <summary>
        ''' Host: the window comes to the front. It becomes the active inspector, Activate is
        ''' raised, then Word's WindowActivate for a Word editor.
        ''' </summary>
        Public Sub RaiseActivate()
            m_App.m_ActvInsp = Me
            RaiseEvent Activate()
            If IsWordMail() Then m_App.m_WrdApp.RaiseWindowActivate(CType(WordEditor, Word.Document))
        End Sub

        ''' <summary>
        ''' Shows the window: it joins Inspectors (NewInspector) and is activated.
        ''' </summary>
        Friend Sub Display()
            If m_Opn Then
                RaiseActivate()
                Exit Sub
            End If
            m_Opn = True
            m_App.Inspectors.Open(Me)
            RaiseActivate()
        End Sub

        ''' <summary>
        ''' The window goes: Close is raised, the Word text goes back to the item and the item
        ''' forgets this inspector.
        ''' </summary>
        Friend Sub CloseWndw()
            If m_Opn Then
                m_Opn = False
                m_App.Inspectors.Remove(Me)
                If m_App.m_ActvInsp Is Me Then m_App.m_ActvInsp = m_App.Inspectors.Last()
                RaiseEvent Close()
            End If
            If m_Doc IsNot Nothing Then m_Itm.m_Body = m_Doc.PlnTxt
            m_Doc = Nothing
            m_Itm.m_Insp = Nothing
        End Sub
    End Class

    ''' <summary>
    ''' What mail and appointment items share: subject, body, user properties, attachments,
    ''' recipients, the inspector, and the Send and Close events that the host raises.
    ''' </summary>
    Public MustInherit Class OutlookItem
        Protected m_App As Application
        Friend m_Body As String
        Friend m_Insp As Inspector
        Private m_UsrPrps As New UserProperties
        Private m_Atchs As New Attachments
        Private m_Rcps As New Recipients

        Public Event Send(ByRef Cancel As Boolean)
        Public Event Close(ByRef Cancel As Boolean)

        Friend Sub New(ByVal App As Application)
            m_App = App
        End Sub

        Public Property Subject As String

        ''' <summary>
        ''' The plain text; while a Word editor is open it is the document's text.
        ''' </summary>
        Public Overridable Property Body As String
            Get
                If m_Insp IsNot Nothing AndAlso m_Insp.m_Doc IsNot Nothing Then Return m_Insp.m_Doc.PlnTxt
                Return m_Body
            End Get
            Set(ByVal value As String)
                If m_Insp IsNot Nothing AndAlso m_Insp.m_Doc IsNot Nothing Then
                    m_Insp.m_Doc.Content.Text = value
                Else
                    m_Body = value
                End If
            End Set
        End Property

        Public ReadOnly Property UserProperties As UserProperties
            Get
                Return m_UsrPrps
            End Get
        End Property

        ''' <summary>
        ''' While a Word editor is open, its pictures are attachments too, as in Outlook.
        ''' </summary>
        Public ReadOnly Property Attachments As Attachments
            Get
                If m_Insp IsNot Nothing AndAlso m_Insp.m_Doc IsNot Nothing Then m_Insp.m_Doc.InlineShapes.Atch(m_Atchs)
                Return m_Atchs
            End Get
        End Property

        Public ReadOnly Property Recipients As Recipients
            Get
                Return m_Rcps
            End Get
        End Property

        ''' <summary>
        ''' The item's inspector, made (not shown) when it has none.
        ''' </summary>
        Public ReadOnly Property GetInspector As Inspector
            Get
                If m_Insp Is Nothing Then m_Insp = New Inspector(m_App, Me)
                Return m_Insp
            End Get
        End Property

        ''' <summary>
        ''' Opens the item's window (NewInspector, then Activate).
        ''' </summary>
        Public Sub Display(Optional ByVal Modal As Object = Nothing)
            GetInspector.Display()
        End Sub

        ' Outlook would file the item in its folder; there are no folders here.
        Public Sub Save()
        End Sub

        ''' <summary>
        ''' Host: raises Send and returns True when a handler cancelled it.
        ''' </summary>
        Public Overridable Function RaiseSend() As Boolean
            Dim blnCncl As Boolean = False
            RaiseEvent Send(blnCncl)
            Return blnCncl
        End Function

        ''' <summary>
        ''' Host: raises Close; unless a handler cancels it, the item's window closes too. Returns
        ''' True when cancelled.
        ''' </summary>
        Public Function RaiseClose() As Boolean
            Dim blnCncl As Boolean = False
            RaiseEvent Close(blnCncl)
            If Not blnCncl AndAlso m_Insp IsNot Nothing Then m_Insp.CloseWndw()
            Return blnCncl
        End Function
    End Class

    ''' <summary>
    ''' A mail. Body and HTMLBody follow each other as in Outlook: the plain text of the HTML, or
    ''' the HTML made from the text.
    ''' </summary>
    Public Class MailItem
        Inherits OutlookItem

        Private m_HTML As String
        Private m_Snt As Boolean

        Friend Sub New(ByVal App As Application)
            MyBase.New(App)
        End Sub

        Public Property BodyFormat As OlBodyFormat = OlBodyFormat.olFormatHTML

        Public Overrides Property Body As String
            Get
                Return MyBase.Body
            End Get
            Set(ByVal value As String)
                MyBase.Body = value
                m_HTML = Nothing
            End Set
        End Property

        Public Property HTMLBody As String
            Get
                If m_HTML Is Nothing OrElse (m_Insp IsNot Nothing AndAlso m_Insp.m_Doc IsNot Nothing) Then Return TxtToHTML(Body)
                Return m_HTML
            End Get
            Set(ByVal value As String)
                MyBase.Body = HTMLToTxt(value)
                m_HTML = value
                BodyFormat = OlBodyFormat.olFormatHTML
            End Set
        End Property

        ''' <summary>
        ''' True once a Send was not cancelled.
        ''' </summary>
        Public ReadOnly Property Sent As Boolean
            Get
                Return m_Snt
            End Get
        End Property

        Public Overrides Function RaiseSend() As Boolean
            Dim blnCncl As Boolean = MyBase.RaiseSend()
            If Not blnCncl Then m_Snt = True
            Return blnCncl
        End Function

        Private Shared Function TxtToHTML(ByVal Txt As String) As String
            Return "<HTML><BODY>" & Regex.Replace(WebUtility.HtmlEncode(If(Txt, "")), "\r?\n", "<BR>") & "</BODY></HTML>"
        End Function

        Private Shared Function HTMLToTxt(ByVal HTML As String) As String
            Dim s As String = If(HTML, "")
            s = Regex.Replace(s, "<!--.*?-->|<head.*?</head>|<style.*?</style>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            s = Regex.Replace(s, "\s+", " ")
            s = Regex.Replace(s, "<\s*(br|/p|/div)\b[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<[^>]*>", "")
            s = WebUtility.HtmlDecode(s)
            Return Regex.Replace(s, " *\r\n *", vbCrLf).Trim(" "c)
        End Function
    End Class

    ''' <summary>
    ''' An appointment. Start and Duration give its end; SaveAs with olICal writes a real
    ''' iCalendar file.
    ''' </summary>
    Public Class AppointmentItem
        Inherits OutlookItem

        Friend Sub New(ByVal App As Application)
            MyBase.New(App)
            ' Outlook proposes the next half hour for half an hour.
            Start = Date.Today.AddMinutes(Math.Ceiling(Date.Now.TimeOfDay.TotalMinutes / 30) * 30)
        End Sub

        Public Property Location As String
        Public Property Start As Date
        Public Property Duration As Integer = 30
        Public Property MeetingStatus As OlMeetingStatus = OlMeetingStatus.olNonMeeting
        Public Property ReminderSet As Boolean = True
        Public Property ReminderOverrideDefault As Boolean
        Public Property ReminderMinutesBeforeStart As Integer = 15

        ''' <summary>
        ''' Only olICal (8): the item as one VEVENT with its times in UTC and a display alarm when
        ''' ReminderSet.
        ''' </summary>
        Public Sub SaveAs(ByVal Path As String, Optional ByVal Type As Object = Nothing)
            If Type Is Nothing OrElse CInt(Type) <> OlSaveAsType.olICal Then Throw New NotSupportedException("Only olICal is supported.")
            Dim sb As New StringBuilder
            Dim strFrmt As String = "yyyyMMdd\THHmmss\Z"
            AddICalLn(sb, "BEGIN:VCALENDAR")
            AddICalLn(sb, "PRODID:-//Outlook stand-in//EN")
            AddICalLn(sb, "VERSION:2.0")
            AddICalLn(sb, "METHOD:PUBLISH")
            AddICalLn(sb, "BEGIN:VEVENT")
            AddICalLn(sb, "UID:" & Guid.NewGuid.ToString)
            AddICalLn(sb, "DTSTAMP:" & Date.UtcNow.ToString(strFrmt))
            AddICalLn(sb, "DTSTART:" & Start.ToUniversalTime.ToString(strFrmt))
            AddICalLn(sb, "DTEND:" & Start.AddMinutes(Duration).ToUniversalTime.ToString(strFrmt))
            AddICalLn(sb, "SUMMARY:" & ICalTxt(Subject))
            AddICalLn(sb, "LOCATION:" & ICalTxt(Location))
            AddICalLn(sb, "DESCRIPTION:" & ICalTxt(Body))
            If ReminderSet Then
                AddICalLn(sb, "BEGIN:VALARM")
                AddICalLn(sb, "TRIGGER:-PT" & ReminderMinutesBeforeStart & "M")
                AddICalLn(sb, "ACTION:DISPLAY")
                AddICalLn(sb, "DESCRIPTION:Reminder")
                AddICalLn(sb, "END:VALARM")
            End If
            AddICalLn(sb, "END:VEVENT")
            AddICalLn(sb, "END:VCALENDAR")
            File.WriteAllText(Path, sb.ToString, New UTF8Encoding(False))
        End Sub

        Private Shared Function ICalTxt(ByVal Txt As String) As String
            Dim s As String = If(Txt, "").Replace("\", "\\").Replace(";", "\;").Replace(",", "\,")
            Return Regex.Replace(s, "\r?\n", "\n")
        End Function

        ''' <summary>
        ''' Lines longer than 75 characters are folded (CRLF and a blank), as RFC 5545 asks.
        ''' </summary>
        Private Shared Sub AddICalLn(ByVal sb As StringBuilder, ByVal Ln As String)
            Do While Ln.Length > 75
                sb.Append(Ln.Substring(0, 75)).Append(vbCrLf).Append(" ")
                Ln = Ln.Substring(75)
            Loop
            sb.Append(Ln).Append(vbCrLf)
        End Sub
    End Class

    Public Class UserProperties
        Private m_Lst As New List(Of UserProperty)

        Public Function Add(ByVal Name As String, ByVal Type As OlUserPropertyType, Optional ByVal AddToFolderFields As Object = Nothing, Optional ByVal DisplayFormat As Object = Nothing) As UserProperty
            Dim p As New UserProperty(Me, Name)
            m_Lst.Add(p)
            Return p
        End Function

        ''' <summary>
        ''' By number from 1, or by name (Nothing when the item has no such property).
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As UserProperty
            Get
                If TypeOf Index Is Integer Then Return m_Lst(CInt(Index) - 1)
                Return m_Lst.Find(Function(p) String.Equals(p.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Lst.Count
            End Get
        End Property

        Friend Sub Remove(ByVal p As UserProperty)
            m_Lst.Remove(p)
        End Sub
    End Class

    Public Class UserProperty
        Private m_Ownr As UserProperties

        Friend Sub New(ByVal Ownr As UserProperties, ByVal Name As String)
            m_Ownr = Ownr
            Me.Name = Name
        End Sub

        Public ReadOnly Property Name As String
        Public Property Value As Object = ""

        Public Sub Delete()
            m_Ownr.Remove(Me)
        End Sub
    End Class

    Public Class Attachments
        Implements IEnumerable

        Private m_Lst As New List(Of Attachment)

        ''' <summary>
        ''' Attaches the file at Source (it must exist); DisplayName defaults to its file name.
        ''' </summary>
        Public Function Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal DisplayName As Object = Nothing) As Attachment
            Dim strPth As String = CStr(Source)
            If Not File.Exists(strPth) Then Throw New FileNotFoundException("Cannot find this file.", strPth)
            If DisplayName Is Nothing Then DisplayName = Regex.Replace(strPth, ".*[\\/]", "")
            Dim a As New Attachment(strPth, CStr(DisplayName))
            m_Lst.Add(a)
            Return a
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return m_Lst.Count
            End Get
        End Property

        ''' <summary>
        ''' Index runs from 1.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Attachment
            Get
                Return m_Lst(CInt(Index) - 1)
            End Get
        End Property

        Public Sub Remove(ByVal Index As Integer)
            m_Lst.RemoveAt(Index - 1)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Lst.ToArray.GetEnumerator
        End Function
    End Class

    Public Class Attachment
        Private m_Pa As New PropertyAccessor

        Friend Sub New(ByVal PathName As String, ByVal DisplayName As String)
            Me.PathName = PathName
            Me.DisplayName = DisplayName
        End Sub

        Public ReadOnly Property PathName As String
        Public ReadOnly Property DisplayName As String

        Public ReadOnly Property PropertyAccessor As PropertyAccessor
            Get
                Return m_Pa
            End Get
        End Property
    End Class

    ''' <summary>
    ''' MAPI properties by schema name; reading one that was never set fails as in Outlook.
    ''' </summary>
    Public Class PropertyAccessor
        Private m_Prps As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Function GetProperty(ByVal SchemaName As String) As Object
            If Not m_Prps.ContainsKey(SchemaName) Then Throw New ArgumentException("The property """ & SchemaName & """ is unknown or cannot be found.")
            Return m_Prps(SchemaName)
        End Function

        Public Sub SetProperty(ByVal SchemaName As String, ByVal Value As Object)
            m_Prps(SchemaName) = Value
        End Sub
    End Class

    Public Class Recipients
        Implements IEnumerable

        Private m_Lst As New List(Of Recipient)

        Public Function Add(ByVal Name As String) As Recipient
            Dim r As New Recipient(Name)
            r.m_Ownr = Me
            m_Lst.Add(r)
            Return r
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return m_Lst.Count
            End Get
        End Property

        ''' <summary>
        ''' By number from 1 or by name; an unknown name fails as in Outlook.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Recipient
            Get
                If TypeOf Index Is String Then
                    Dim r As Recipient = m_Lst.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If r Is Nothing Then Throw New ArgumentException("The recipient """ & CStr(Index) & """ is not in the list.")
                    Return r
                End If
                Return m_Lst(CInt(Index) - 1)
            End Get
        End Property

        Public Sub Remove(ByVal Index As Integer)
            m_Lst.RemoveAt(Index - 1)
        End Sub

        Friend Function IndexOf(ByVal r As Recipient) As Integer
            Return m_Lst.IndexOf(r) + 1
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Lst.ToArray.GetEnumerator
        End Function
    End Class

    ''' <summary>
    ''' A recipient by name. Resolve takes the e-mail address out of the name (there is no address
    ''' book here) and stores it as PR_SMTP_ADDRESS.
    ''' </summary>
    Public Class Recipient
        Private Const PR_SMTP_ADDRESS As String = "http://schemas.microsoft.com/mapi/proptag/0x39FE001E"
        Private m_Pa As New PropertyAccessor
        Private m_Rslvd As Boolean
        Friend m_Ownr As Recipients

        Friend Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property Index As Integer
            Get
                Return m_Ownr.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property Resolved As Boolean
            Get
                Return m_Rslvd
            End Get
        End Property

        Public Function Resolve() As Boolean
            Dim m As Match = Regex.Match(If(Name, ""), "[^\s<>;""]+@[^\s<>;""]+")
            If m.Success Then
                m_Pa.SetProperty(PR_SMTP_ADDRESS, m.Value)
                m_Rslvd = True
            End If
            Return m_Rslvd
        End Function

        Public ReadOnly Property PropertyAccessor As PropertyAccessor
            Get
                Return m_Pa
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The pages added to the Options dialog in OptionsPagesAdd, in order.
    ''' </summary>
    Public Class PropertyPages
        Private m_Pgs As New List(Of Object)

        Public Sub Add(ByVal Page As Object, ByVal Title As String)
            m_Pgs.Add(Page)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Pgs.Count
            End Get
        End Property

        ''' <summary>
        ''' Index runs from 1.
        ''' </summary>
        Public Function Item(ByVal Index As Object) As Object
            Return m_Pgs(CInt(Index) - 1)
        End Function
    End Class

    ''' <summary>
    ''' Implemented by an add-in's Options page.
    ''' </summary>
    Public Interface PropertyPage
        Sub Apply()
        ReadOnly Property Dirty As Boolean
        Sub GetPageInfo(ByRef HelpFile As String, ByRef HelpContext As Integer)
    End Interface

    ''' <summary>
    ''' The Options dialog's side of a page.
    ''' </summary>
    Public Class PropertyPageSite
        ''' <summary>
        ''' The page's Dirty may have changed: the stand-in's Options dialog has nothing to update.
        ''' </summary>
        Public Sub OnStatusChange()
        End Sub
    End Class

End Namespace
