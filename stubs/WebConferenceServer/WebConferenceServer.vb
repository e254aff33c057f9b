' Stand-in for the web-conference server that the add-in calls (g_Parameters.HstNm), which cannot be
' had here. It answers GET {host}/register/api/main.asp?xml=<WDAPI type='call' name='...'> as
' modWbDlgs sends it: allocateConference gives a new one-time conference (its id is the one-time
' participant code), updateAllocatedConference stores its report settings,
' getAllocatedConference returns them and removeAllocatedConference deletes it. Conferences live
' in memory. Replies are <WDAPI type='response' ... result='OK'> with single-quoted attributes, as
' modWbDlgs reads them; a request that cannot be met gets result='ERROR' and a message.
Imports System.Net
Imports System.Security
Imports System.Threading
Imports System.Xml.Linq

Public Class WebConferenceServer
    Private m_objListener As HttpListener
    Private m_objRandom As New Random
    Private m_colConferences As New Dictionary(Of String, Conference)

    ''' <summary>
    ''' One allocated conference: its subscriber and brand, and the report settings of its session.
    ''' </summary>
    Public Class Conference
        Public Id As String
        Public SvcPrvdr As String
        Public BrndNm As String
        Public SendReport As String = "false"
        Public ReportEmail As String = ""
        Public Memo1 As String = ""
        Public Memo2 As String = ""
        Public AccessCode As String = ""
    End Class

    ''' <summary>
    ''' Listens on 127.0.0.1:intPort (0 takes a free port) and returns the port.
    ''' </summary>
    Public Function Start(ByVal intPort As Integer) As Integer
        If intPort = 0 Then
            Dim objProbe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            objProbe.Start()
            intPort = CType(objProbe.LocalEndpoint, IPEndPoint).Port
            objProbe.Stop()
        End If
        m_objListener = New HttpListener
        m_objListener.Prefixes.Add("http://127.0.0.1:" & intPort & "/")
        m_objListener.Start()
        Dim objThread As New Thread(AddressOf Listen)
        objThread.IsBackground = True
        objThread.Start()
        Return intPort
    End Function

    Public Sub [Stop]()
        m_objListener.Close()
    End Sub

    ''' <summary>
    ''' The conference of that id, or Nothing when none is allocated.
    ''' </summary>
    Public Function Find(ByVal strId As String) As Conference
        SyncLock m_colConferences
            Return If(m_colConferences.ContainsKey(strId), m_colConferences(strId), Nothing)
        End SyncLock
    End Function

    Private Sub Listen()
        Do
            Dim objContext As HttpListenerContext
            Try
                objContext = m_objListener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim strReply As String
            If objContext.Request.Url.AbsolutePath.ToLower <> "/register/api/main.asp" Then
                objContext.Response.StatusCode = 404
                strReply = "Not found"
            Else
                strReply = Answer(If(objContext.Request.QueryString("xml"), ""))
            End If
            Dim bytReply() As Byte = Text.Encoding.UTF8.GetBytes(strReply)
            objContext.Response.ContentType = "text/xml; charset=utf-8"
            objContext.Response.ContentLength64 = bytReply.Length
            objContext.Response.OutputStream.Write(bytReply, 0, bytReply.Length)
            objContext.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Carries out one WDAPI call and gives its reply.
    ''' </summary>
    Private Function Answer(ByVal strXml As String) As String
        Dim objCall As XElement
        Try
            objCall = XElement.Parse(strXml)
        Catch ex As Xml.XmlException
            Return Reply("", "ERROR", "", "Invalid request")
        End Try
        Dim strName As String = CStr(objCall.Attribute("name"))
        Dim objParams As XElement = objCall.Element("PARAMETERS")
        Dim objSubscriber As XElement = If(objParams Is Nothing, Nothing, objParams.Element("SUBSCRIBER"))
        Dim objConference As XElement = If(objParams Is Nothing, Nothing, objParams.Element("CONFERENCE"))
        Dim objSession As XElement = If(objParams Is Nothing, Nothing, objParams.Element("SESSION"))
        If CStr(objCall.Attribute("type")) <> "call" OrElse objSubscriber Is Nothing OrElse objConference Is Nothing Then
            Return Reply(strName, "ERROR", "", "Invalid request")
        End If
        Dim strProvider As String = If(CStr(objSubscriber.Attribute("svc-prov")), "")
        Dim strId As String = If(CStr(objConference.Attribute("conference-id")), "")
        Dim objConf As Conference = Find(strId)
        ' A conference answers only to the subscriber that allocated it.
        If objConf IsNot Nothing AndAlso objConf.SvcPrvdr <> strProvider Then objConf = Nothing

        SyncLock m_colConferences
            Select Case strName
                Case "allocateConference"
                    objConf = New Conference With {.SvcPrvdr = strProvider, .BrndNm = CStr(objParams.Element("BRAND")?.Attribute("name"))}
                    Do
                        objConf.Id = m_objRandom.Next(10000000, 100000000).ToString
                    Loop While m_colConferences.ContainsKey(objConf.Id)
                    objConf.AccessCode = objConf.Id
                    m_colConferences.Add(objConf.Id, objConf)
                    Return Reply(strName, "OK", ConferenceXml(objConf))
                Case "updateAllocatedConference", "getAllocatedConference", "removeAllocatedConference"
                    If objConf Is Nothing Then Return Reply(strName, "ERROR", "", "Unknown conference " & strId)
                    If strName = "updateAllocatedConference" Then
                        If objSession Is Nothing Then Return Reply(strName, "ERROR", "", "No session settings")
                        objConf.SendReport = If(CStr(objSession.Attribute("sendreport")), "false")
                        objConf.ReportEmail = If(CStr(objSession.Attribute("reportemail")), "")
                        objConf.Memo1 = If(CStr(objSession.Attribute("reportmemo1")), "")
                        objConf.Memo2 = If(CStr(objSession.Attribute("reportmemo2")), "")
                        objConf.AccessCode = If(CStr(objSession.Attribute("access-code")), objConf.AccessCode)
                    ElseIf strName = "removeAllocatedConference" Then
                        m_colConferences.Remove(objConf.Id)
                    End If
                    Return Reply(strName, "OK", ConferenceXml(objConf))
                Case Else
                    Return Reply(strName, "ERROR", "", "Unknown call")
            End Select
        End SyncLock
    End Function

    Private Function ConferenceXml(ByVal objConf As Conference) As String
        Return "<CONFERENCE conference-id='" & Escape(objConf.Id) & "'/><SESSION sendreport='" & Escape(objConf.SendReport) & _
               "' reportemail='" & Escape(objConf.ReportEmail) & "' reportmemo1='" & Escape(objConf.Memo1) & _
               "' reportmemo2='" & Escape(objConf.Memo2) & "' access-code='" & Escape(objConf.AccessCode) & "'/>"
    End Function

    Private Function Reply(ByVal strName As String, ByVal strResult As String, ByVal strContent As String, Optional ByVal strMessage As String = "") As String
        Return "<WDAPI type='response' name='" & Escape(strName) & "' result='" & strResult & "'" & _
               If(strMessage = "", "", " message='" & Escape(strMessage) & "'") & ">" & strContent & "</WDAPI>"
    End Function

    Private Function Escape(ByVal strValue As String) As String
        Return SecurityElement.Escape(If(strValue, ""))
    End Function
End Class

''' <summary>
''' WebConferenceServer.exe [port]: serves until Enter is pressed or standard input ends.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Dim objServer As New WebConferenceServer
        Dim intPort As Integer = objServer.Start(If(args.Length > 0, CInt(args(0)), 8932))
        Console.WriteLine("Web-conference stand-in listening on http://127.0.0.1:" & intPort)
        If Console.In.ReadLine() Is Nothing Then Thread.Sleep(Timeout.Infinite)
        objServer.Stop()
    End Sub
End Module
