' Host example standing in for Outlook, which cannot be had here: it does Outlook's part for the
' add-in (002) and no more. It makes the stand-in Outlook session (stubs/OfficeInterop) and a
' COMAddIn, creates the add-in's Connect and connects it, asks for the ribbon XML and calls the
' callbacks that the XML names, opens mail and appointment windows and raises their events, shows
' the Options page and presses command-bar buttons (Outlook 2003 mode). Typed commands on standard
' input drive it; "help" lists them. Modal dialogs that the add-in opens are answered with "dialog".

''' <summary>
''' The host: one Outlook session, the add-in, the ribbons it gave and the item in hand. Commands
''' run on the main (window) thread; a reader thread takes them from standard input.
''' </summary>
Module Program

    Private Const HELP As String =
        "param <name> <value>         change a setting of the add-in's INI through its clsParameters (before load)" & vbLf &
        "load                         start the add-in (OnConnection, explorer ribbon, OnStartupComplete)" & vbLf &
        "unload                       disconnect the add-in (OnDisconnection)" & vbLf &
        "ribbon <ribbonId|mail|appointment|explorer> [xml]   the add-in's controls (or its XML)" & vbLf &
        "new mail|appointment         open a new item's window (NewInspector)" & vbLf &
        "click <controlId>            call the onAction callback of a ribbon button" & vbLf &
        "select <dropDownId> <index>  choose an item of a ribbon drop-down" & vbLf &
        "set subject|body|html|location|format <text>   change the item (\n is a line break; format plain|html)" & vbLf &
        "print                        the item: subject, location, bodies, attachments, properties, recipients, Word text" & vbLf &
        "send | close                 raise the item's Send (then its window closes) or Close" & vbLf &
        "options                      raise OptionsPagesAdd and show the pages in the Options window" & vbLf &
        "bars | press <tag>           list the command bars, press a command-bar button by its tag" & vbLf &
        "dialog [<button>|<name> = <text>]   show the open dialog, press its button, fill its field (or choose a list's item)" & vbLf &
        "quit                         unload and leave" & vbLf &
        "Switches: --version 11.0 (command bars instead of the ribbon), --no-word (no Word editor)."

    Private m_App As New Outlook.Application
    Private m_AddIn As COMAddIn
    Private m_Cnct As CysaNex.CollaborationAddin.Connect
    ''' <summary>
    ''' The customUI of each ribbon id asked for since the load (Nothing when the add-in gave none).
    ''' </summary>
    Private m_Rbns As New Dictionary(Of String, XElement)
    Private m_Itm As Outlook.OutlookItem
    Private m_Ui As Control
    Private m_Invldtd As Integer
    Private m_LogPos As Long
    Private m_InitPndng As Boolean

    <STAThread()>
    Sub Main(ByVal Args() As String)
        For i As Integer = 0 To Args.Length - 1
            If Args(i) = "--version" AndAlso i < Args.Length - 1 Then
                i += 1
                m_App.Version = Args(i)
            ElseIf Args(i) = "--no-word" Then
                m_App.HasWordEditor = False
            Else
                Console.Error.WriteLine("usage: OutlookHost.exe [--version 11.0] [--no-word]")
                Environment.Exit(2)
            End If
        Next
        m_Ui = New Control
        Dim h As IntPtr = m_Ui.Handle
        If File.Exists(LogFl) Then m_LogPos = New FileInfo(LogFl).Length
        Console.WriteLine("Outlook " & m_App.Version & " stand-in" & If(m_App.HasWordEditor, "", " without Word editor") & ". Type help for the commands.")
        Dim t As New Thread(AddressOf ReadCmds)
        t.IsBackground = True
        t.Start()
        Application.Run()
    End Sub

    Private ReadOnly Property LogFl As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "CollabAddin.txt")
        End Get
    End Property

    ''' <summary>
    ''' Reads the commands; a script's commands are echoed after the prompt.
    ''' </summary>
    Private Sub ReadCmds()
        Do
            Console.Write("outlook> ")
            Dim strLn As String = Console.ReadLine()
            If strLn Is Nothing Then strLn = "quit"
            If Console.IsInputRedirected Then Console.WriteLine(strLn)
            strLn = strLn.Trim
            If strLn = "" OrElse strLn.StartsWith("#") Then Continue Do
            If strLn.Split(" "c)(0).ToLower = "dialog" Then
                DoDlg(strLn.Substring(6).Trim)
            Else
                RunOnUi(strLn)
                If m_InitPndng AndAlso strLn.ToLower = "load" Then WaitInit()
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Runs one command on the window thread and waits for it. When it opens a modal dialog the
    ''' prompt comes back, so that the dialog can be answered; the command ends when it closes.
    ''' </summary>
    Private Sub RunOnUi(ByVal Ln As String)
        Dim evDn As New ManualResetEvent(False)
        Dim blnDtchd As Boolean = False
        Dim intDlgs As Integer = OpnDlgs.Count
        m_Ui.BeginInvoke(New Action(Sub()
                                        Try
                                            RunCmd(Ln)
                                        Catch ex As Exception
                                            PrintErr(ex)
                                        End Try
                                        EndCmd()
                                        If blnDtchd Then Console.WriteLine("(" & Ln & ": finished)")
                                        evDn.Set()
                                    End Sub))
        Do Until evDn.WaitOne(100)
            If OpnDlgs.Count > intDlgs Then
                blnDtchd = True
                ShowDlg()
                Exit Do
            End If
        Loop
    End Sub

    Private Sub RunCmd(ByVal Ln As String)
        Dim strPrts() As String = Ln.Split(New Char() {" "c}, 2)
        Dim strArg As String = If(strPrts.Length > 1, strPrts(1).Trim, "")
        Select Case strPrts(0).ToLower
            Case "help" : Console.WriteLine(HELP)
            Case "param" : SetParam(strArg)
            Case "load" : LoadAddIn()
            Case "unload" : UnloadAddIn(Extensibility.ext_DisconnectMode.ext_dm_UserClosed)
            Case "quit"
                If m_Cnct IsNot Nothing Then UnloadAddIn(Extensibility.ext_DisconnectMode.ext_dm_HostShutdown)
                EndCmd()
                Environment.Exit(0)
            Case "ribbon" : ShowRbn(strArg)
            Case "new" : NewItm(strArg)
            Case "click" : ClickCtl(strArg, "")
            Case "select"
                Dim strSl() As String = strArg.Split(" "c)
                ClickCtl(strSl(0), strSl(strSl.Length - 1))
            Case "set" : SetPrp(strArg)
            Case "print" : PrintItm()
            Case "send", "close" : SendCls(strPrts(0).ToLower = "send")
            Case "options" : ShowOptns()
            Case "bars" : ShowBars()
            Case "press" : PressBtn(strArg)
            Case Else : Console.WriteLine("unknown command; type help")
        End Select
    End Sub

    ''' <summary>
    ''' What the add-in changed besides the command's own output: ribbon invalidations and new lines
    ''' in its log file.
    ''' </summary>
    Private Sub EndCmd()
        Dim n As Integer = Interlocked.Exchange(m_Invldtd, 0)
        If n > 0 Then Console.WriteLine("(the add-in invalidated " & n & " ribbon controls)")
        If Not File.Exists(LogFl) Then Exit Sub
        Using fs As New FileStream(LogFl, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            If fs.Length < m_LogPos Then m_LogPos = 0
            fs.Seek(m_LogPos, SeekOrigin.Begin)
            For Each strLn As String In New StreamReader(fs).ReadToEnd.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Console.WriteLine("log| " & strLn)
            Next
            m_LogPos = fs.Length
        End Using
    End Sub

    Private Sub PrintErr(ByVal ex As Exception)
        Do While TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing
            ex = ex.InnerException
        Loop
        Console.WriteLine("error: " & ex.GetType.Name & ": " & ex.Message)
        For Each strLn As String In If(ex.StackTrace, "").Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries).Take(6)
            Console.WriteLine("  " & strLn.Trim)
        Next
    End Sub

#Region "Add-in"
    ''' <summary>
    ''' As Outlook starts the add-in: OnConnection with the session and the COMAddIn, the explorer's
    ''' ribbon (Outlook 2010 on), OnStartupComplete; then waits for the add-in's own start to end.
    ''' </summary>
    Private Sub LoadAddIn()
        If m_Cnct IsNot Nothing Then Console.WriteLine("the add-in is loaded") : Exit Sub
        Dim arrCstm As Array = New Object() {}
        m_AddIn = New COMAddIn
        m_AddIn.ProgId = GetType(CysaNex.CollaborationAddin.Connect).GetCustomAttributes(GetType(Runtime.InteropServices.ProgIdAttribute), False).Cast(Of Runtime.InteropServices.ProgIdAttribute).First.Value
        m_Cnct = New CysaNex.CollaborationAddin.Connect
        m_Cnct.OnConnection(m_App, Extensibility.ext_ConnectMode.ext_cm_Startup, m_AddIn, arrCstm)
        Console.WriteLine("OnConnection done (" & m_AddIn.ProgId & If(m_AddIn.Object Is m_Cnct, ", COMAddIn.Object set)", ")"))
        If Val(m_App.Version) >= 14 Then GetRbn("Microsoft.Outlook.Explorer")
        m_Cnct.OnStartupComplete(arrCstm)
        m_InitPndng = True
    End Sub

    ''' <summary>
    ''' Waits (on the reader thread) until the add-in's start thread (OutAddin.Thrd) has ended, or a
    ''' dialog asks for an answer; its g_Initialization flag then tells whether the start was whole.
    ''' </summary>
    Private Sub WaitInit()
        Dim asm As Assembly = GetType(CysaNex.CollaborationAddin.Connect).Assembly
        Dim flgs As BindingFlags = BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.NonPublic
        Dim typGlbl As Type = asm.GetType("CysaNex.CollaborationAddin.GlobalDeclarations")
        Dim objOA As Object = typGlbl.GetField("m_OutAddin", flgs).GetValue(Nothing)
        Dim thrd As Thread = If(objOA Is Nothing, Nothing, CType(objOA.GetType.GetField("Thrd", flgs).GetValue(objOA), Thread))
        Dim dtEnd As Date = Now.AddSeconds(30)
        Do While thrd IsNot Nothing AndAlso thrd.IsAlive
            If OpnDlgs.Count > 0 Then ShowDlg() : Exit Sub
            If Now > dtEnd Then Console.WriteLine("(the add-in's start is still running after 30 s)") : Exit Do
            Thread.Sleep(100)
        Loop
        m_InitPndng = False
        Console.WriteLine(If(CBool(typGlbl.GetField("g_Initialization", flgs).GetValue(Nothing)), "(the add-in's start did not end: see its log)", "(add-in started)"))
        EndCmd()
    End Sub

    ''' <summary>
    ''' Sets one parameter (e.g. UseCookies 1) in the installed INI as the add-in stores it: its
    ''' ReadData, g_Parameters.UpdateParameter and Write, reached by reflection (they are Friend).
    ''' </summary>
    Private Sub SetParam(ByVal strArg As String)
        Dim strPrts() As String = strArg.Split(New Char() {" "c}, 2)
        Dim flgs As BindingFlags = BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim typIni As Type = GetType(CysaNex.CollaborationAddin.Connect).Assembly.GetType("CysaNex.CollaborationAddin.ParametersINI")
        typIni.GetMethod("GetIniFilePath", flgs).Invoke(Nothing, Nothing)
        typIni.GetMethod("ReadData", flgs).Invoke(Nothing, Nothing)
        Dim objPrm As Object = typIni.GetField("g_Parameters", flgs).GetValue(Nothing)
        objPrm.GetType.GetMethod("UpdateParameter", flgs).Invoke(objPrm, New Object() {strPrts(0), If(strPrts.Length > 1, strPrts(1), "")})
        Console.WriteLine(If(CBool(objPrm.GetType.GetMethod("Write", flgs).Invoke(objPrm, Nothing)), strPrts(0) & " set", "the INI was not written"))
    End Sub

    Private Sub UnloadAddIn(ByVal Md As Extensibility.ext_DisconnectMode)
        If m_Cnct Is Nothing Then Console.WriteLine("the add-in is not loaded") : Exit Sub
        Dim arrCstm As Array = New Object() {}
        If Md = Extensibility.ext_DisconnectMode.ext_dm_HostShutdown Then m_Cnct.OnBeginShutdown(arrCstm)
        m_Cnct.OnDisconnection(Md, arrCstm)
        m_Cnct = Nothing
        m_AddIn = Nothing
        m_Rbns.Clear()
        m_InitPndng = False
        Console.WriteLine("OnDisconnection done (" & Md.ToString & ")")
    End Sub
#End Region

#Region "Ribbon"
    ''' <summary>
    ''' The customUI that the add-in gives for a ribbon id, asked once per load as Outlook does; its
    ''' onLoad callback gets a new IRibbonUI.
    ''' </summary>
    Private Function GetRbn(ByVal RbnId As String) As XElement
        Dim x As XElement = Nothing
        If m_Cnct Is Nothing OrElse m_Rbns.TryGetValue(RbnId, x) Then Return x
        Dim strXml As String = CType(m_Cnct, IRibbonExtensibility).GetCustomUI(RbnId)
        Try
            ' Only well-formedness is checked here. Office also validates the customUI against its
            ' schema and shows none of the add-in's UI when that check fails, so XML that parses
            ' here can still be rejected by Outlook.
            If strXml <> "" Then x = XElement.Parse(strXml)
        Catch ex As Xml.XmlException
            Console.WriteLine("(ribbon " & RbnId & ": the XML is not valid, Outlook shows none: " & ex.Message & ")")
        End Try
        m_Rbns(RbnId) = x
        If x Is Nothing Then Return Nothing
        Console.WriteLine("(ribbon " & RbnId & " loaded: " & x.Descendants.Count(Function(e) e.Attribute("id") IsNot Nothing) & " controls)")
        If x.Attribute("onLoad") IsNot Nothing Then
            Dim r As New IRibbonUI
            ' Invalidations are only counted, and EndCmd reports them. Outlook would call the get
            ' callbacks of the invalidated controls again, but this stub asks them only when a
            ' later ribbon, click or select command reads those attributes.
            AddHandler r.Invalidated, Sub(Id As String) Interlocked.Increment(m_Invldtd)
            CallBk(x.Attribute("onLoad").Value, r)
        End If
        Return x
    End Function

    Private Function RbnOf(ByVal Insp As Outlook.Inspector) As String
        If TypeOf Insp.CurrentItem Is Outlook.AppointmentItem Then Return "Microsoft.Outlook.Appointment"
        ' Outlook gives the inspector of a received mail the ribbon id
        ' Microsoft.Outlook.Mail.Read. This stub gives every inspector whose item is not an
        ' appointment Microsoft.Outlook.Mail.Compose.
        Return "Microsoft.Outlook.Mail.Compose"
    End Function

    ''' <summary>
    ''' Calls the Connect method that the XML names (Office binds by name, case aside).
    ''' </summary>
    Private Function CallBk(ByVal Nm As String, ByVal ParamArray Args() As Object) As Object
        Dim mi As MethodInfo = m_Cnct.GetType.GetMethod(Nm, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
        If mi Is Nothing Then Throw New MissingMethodException("Connect has no callback " & Nm)
        If mi.GetParameters.Length <> Args.Length Then Throw New TargetParameterCountException("callback " & Nm & " takes " & mi.GetParameters.Length & " arguments; Office gives " & Args.Length)
        Return mi.Invoke(m_Cnct, Args)
    End Function

    Private Function Ctl(ByVal x As XElement, ByVal Cntxt As Object) As IRibbonControl
        Return New IRibbonControl With {.Id = CStr(x.Attribute("id")), .Tag = If(CStr(x.Attribute("tag")), ""), .Context = Cntxt}
    End Function

    ''' <summary>
    ''' A fixed attribute, else what its get... callback answers, else Dflt.
    ''' </summary>
    Private Function Atr(ByVal x As XElement, ByVal Nm As String, ByVal Cntxt As Object, ByVal Dflt As Object, ByVal ParamArray Xtr() As Object) As Object
        Dim strCb As String = CStr(x.Attribute("get" & Char.ToUpper(Nm(0)) & Nm.Substring(1)))
        If strCb IsNot Nothing Then Return CallBk(strCb, New Object() {Ctl(x, Cntxt)}.Concat(Xtr).ToArray)
        If x.Attribute(Nm) IsNot Nothing Then Return x.Attribute(Nm).Value
        Return Dflt
    End Function

    ''' <summary>
    ''' Lists a ribbon's controls as Outlook would show them, asking the callbacks; "xml" prints the
    ''' XML itself.
    ''' </summary>
    Private Sub ShowRbn(ByVal Arg As String)
        If m_Cnct Is Nothing Then Console.WriteLine("load the add-in first") : Exit Sub
        If Val(m_App.Version) < 12 Then Console.WriteLine("Outlook " & m_App.Version & " has no ribbon: see bars") : Exit Sub
        Dim strPrts() As String = (Arg & " ").Split(" "c)
        Dim strId As String = strPrts(0)
        Select Case strId.ToLower
            Case "mail" : strId = "Microsoft.Outlook.Mail.Compose"
            Case "appointment" : strId = "Microsoft.Outlook.Appointment"
            Case "explorer" : strId = "Microsoft.Outlook.Explorer"
        End Select
        Dim x As XElement = GetRbn(strId)
        If x Is Nothing Then Console.WriteLine(strId & ": no custom UI") : Exit Sub
        If strPrts(1).ToLower = "xml" Then Console.WriteLine(x.ToString) : Exit Sub
        Dim objCntxt As Object = m_App.ActiveInspector
        If strId = "Microsoft.Outlook.Explorer" OrElse objCntxt Is Nothing Then objCntxt = m_App.ActiveExplorer
        Console.WriteLine(strId)
        ShowCtls(x, "  ", objCntxt)
    End Sub

    Private Sub ShowCtls(ByVal Prnt As XElement, ByVal Indnt As String, ByVal Cntxt As Object)
        For Each x As XElement In Prnt.Elements
            Dim strId As String = If(CStr(x.Attribute("id")), CStr(x.Attribute("idMso")))
            If strId Is Nothing Then
                If x.Name.LocalName = "backstage" Then Console.WriteLine(Indnt & "backstage")
                ShowCtls(x, Indnt & If(x.Name.LocalName = "backstage", "  ", ""), Cntxt)
                Continue For
            End If
            Dim strLn As String = Indnt & x.Name.LocalName & " " & strId
            Try
                If x.Attribute("id") IsNot Nothing Then
                    strLn &= " """ & CStr(Atr(x, "label", Cntxt, "")).Trim & """"
                    If x.Attribute("tag") IsNot Nothing Then strLn &= " tag=" & x.Attribute("tag").Value
                    If Not CBool(Atr(x, "visible", Cntxt, True)) Then strLn &= " (hidden)"
                    If x.Attribute("onAction") IsNot Nothing Then strLn &= " onAction=" & x.Attribute("onAction").Value
                    If x.Attribute("image") IsNot Nothing Then
                        Dim bmp As Bitmap = CType(CallBk(CStr(x.AncestorsAndSelf.Last.Attribute("loadImage")), x.Attribute("image").Value), Bitmap)
                        strLn &= " image=" & x.Attribute("image").Value & If(bmp Is Nothing, " (missing)", " (" & bmp.Width & "x" & bmp.Height & ")")
                    End If
                    If x.Name.LocalName = "dropDown" Then
                        Dim intSl As Integer = CInt(Atr(x, "selectedItemIndex", Cntxt, -1))
                        For i As Integer = 0 To CInt(Atr(x, "itemCount", Cntxt, 0)) - 1
                            strLn &= vbLf & Indnt & "  " & If(i = intSl, "* ", "  ") & i & " " & CStr(Atr(x, "itemID", Cntxt, "", i)) & " """ & CStr(Atr(x, "itemLabel", Cntxt, "", i)) & """"
                        Next
                    End If
                End If
                Console.WriteLine(strLn)
            Catch ex As Exception
                Console.WriteLine(strLn)
                PrintErr(ex)
            End Try
            ShowCtls(x, Indnt & "  ", Cntxt)
        Next
    End Sub

    ''' <summary>
    ''' Finds the control in the active window's ribbon (context: the inspector), else in the
    ''' explorer's (context: the explorer), and calls its onAction: a button with the control, a
    ''' drop-down (SlctIndx given) with the control, the chosen item's id and its index.
    ''' </summary>
    Private Sub ClickCtl(ByVal Id As String, ByVal SlctIndx As String)
        If m_Cnct Is Nothing Then Console.WriteLine("load the add-in first") : Exit Sub
        Dim objCntxt As Object = Nothing
        Dim x As XElement = Nothing
        Dim insp As Outlook.Inspector = m_App.ActiveInspector
        If insp IsNot Nothing AndAlso Val(m_App.Version) >= 12 Then
            x = FndCtl(GetRbn(RbnOf(insp)), Id)
            objCntxt = insp
        End If
        ' A control not found in the active inspector's ribbon is looked up in the explorer's
        ' ribbon and called with the explorer as its context. In Outlook a click comes from the
        ' ribbon of one window only.
        If x Is Nothing AndAlso Val(m_App.Version) >= 14 Then
            x = FndCtl(GetRbn("Microsoft.Outlook.Explorer"), Id)
            objCntxt = m_App.ActiveExplorer
        End If
        If x Is Nothing Then Console.WriteLine("no control " & Id & " in the ribbon of the active window") : Exit Sub
        ' Only visibility is checked before onAction is called. Outlook does not let a disabled
        ' control (enabled or getEnabled false) be clicked, but this stub still calls such a
        ' control's onAction.
        If Not CBool(Atr(x, "visible", objCntxt, True)) Then Console.WriteLine(Id & " is hidden") : Exit Sub
        Dim strActn As String = CStr(x.Attribute("onAction"))
        If strActn Is Nothing Then Console.WriteLine(Id & " has no onAction") : Exit Sub
        If x.Name.LocalName = "dropDown" Then
            Dim intIndx As Integer
            If Not Integer.TryParse(SlctIndx, intIndx) OrElse intIndx < 0 OrElse intIndx >= CInt(Atr(x, "itemCount", objCntxt, 0)) Then
                Console.WriteLine("select " & Id & " <index>: an index from 0 to the item count less one") : Exit Sub
            End If
            CallBk(strActn, Ctl(x, objCntxt), CStr(Atr(x, "itemID", objCntxt, "", intIndx)), intIndx)
            Console.WriteLine("selected " & intIndx & " of " & Id)
        Else
            CallBk(strActn, Ctl(x, objCntxt))
            Console.WriteLine("clicked " & Id)
        End If
    End Sub

    Private Function FndCtl(ByVal Rbn As XElement, ByVal Id As String) As XElement
        If Rbn Is Nothing Then Return Nothing
        Return Rbn.Descendants.FirstOrDefault(Function(e) CStr(e.Attribute("id")) = Id)
    End Function
#End Region

#Region "Items"
    ''' <summary>
    ''' The active window's item, else the one last in hand.
    ''' </summary>
    Private Function CurItm() As Outlook.OutlookItem
        If m_App.ActiveInspector IsNot Nothing Then m_Itm = CType(m_App.ActiveInspector.CurrentItem, Outlook.OutlookItem)
        If m_Itm Is Nothing Then Console.WriteLine("no item: new mail|appointment first")
        Return m_Itm
    End Function

    Private Function IsOpn(ByVal Itm As Outlook.OutlookItem) As Boolean
        Return m_App.ActiveInspector IsNot Nothing AndAlso m_App.ActiveInspector.CurrentItem Is Itm
    End Function

    Private Sub NewItm(ByVal Knd As String)
        If Knd <> "mail" AndAlso Knd <> "appointment" Then Console.WriteLine("new mail|appointment") : Exit Sub
        m_Itm = CType(m_App.CreateItem(If(Knd = "mail", Outlook.OlItemType.olMailItem, Outlook.OlItemType.olAppointmentItem)), Outlook.OutlookItem)
        m_Itm.Display()
        If Val(m_App.Version) >= 12 Then GetRbn(RbnOf(m_Itm.GetInspector))
        Console.WriteLine("new " & Knd & " window open" & If(m_Itm.GetInspector.IsWordMail, " (Word editor)", ""))
    End Sub

    Private Sub SetPrp(ByVal Arg As String)
        Dim o As Object = CurItm()
        If o Is Nothing Then Exit Sub
        Dim strPrts() As String = (Arg & " ").Split(New Char() {" "c}, 2)
        Dim strVl As String = strPrts(1).Trim.Replace("\n", vbCrLf)
        Try
            Select Case strPrts(0).ToLower
                Case "subject" : o.Subject = strVl
                Case "body" : o.Body = strVl
                Case "html" : o.HTMLBody = strVl
                Case "location" : o.Location = strVl
                Case "format" : o.BodyFormat = If(strVl.ToLower = "plain", Outlook.OlBodyFormat.olFormatPlain, Outlook.OlBodyFormat.olFormatHTML)
                Case Else : Console.WriteLine("set subject|body|html|location|format <text>") : Exit Sub
            End Select
            Console.WriteLine(strPrts(0).ToLower & " set")
        Catch ex As MissingMemberException
            Console.WriteLine("a " & TypeName(o) & " has no " & strPrts(0))
        End Try
    End Sub

    Private Sub PrintTxt(ByVal Lbl As String, ByVal Txt As String)
        Dim strLns() As String = If(Txt, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbVerticalTab, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
        If strLns.Length = 1 Then Console.WriteLine(Lbl & ": " & If(strLns(0) = "", "(empty)", strLns(0))) : Exit Sub
        Console.WriteLine(Lbl & ":")
        For Each s As String In strLns
            Console.WriteLine("  | " & s)
        Next
    End Sub

    Private Sub PrintItm()
        Dim o As Object = CurItm()
        If o Is Nothing Then Exit Sub
        Dim blnMl As Boolean = TypeOf o Is Outlook.MailItem
        Dim doc As Word.Document = Nothing
        If IsOpn(o) Then doc = TryCast(o.GetInspector.WordEditor, Word.Document)
        Console.WriteLine(If(blnMl, "mail", "appointment") & If(IsOpn(o), "", ", window closed") & If(blnMl AndAlso o.Sent, ", sent", "") & If(doc Is Nothing, "", ", Word editor"))
        PrintTxt("Subject", o.Subject)
        If blnMl Then
            Console.WriteLine("Format: " & o.BodyFormat.ToString)
        Else
            PrintTxt("Location", o.Location)
            Console.WriteLine("Start: " & o.Start.ToString & ", " & o.Duration & " minutes")
        End If
        PrintTxt(If(doc Is Nothing, "Body", "Body (the Word document's text)"), o.Body)
        If blnMl AndAlso doc Is Nothing Then PrintTxt("HTMLBody", o.HTMLBody)
        If doc IsNot Nothing Then
            For Each b As Word.Bookmark In doc.Bookmarks
                Console.WriteLine("Bookmark " & b.Name & ": """ & b.Range.Text & """")
            Next
            For Each l As Word.Hyperlink In doc.Hyperlinks
                Console.WriteLine("Hyperlink: " & l.Address)
            Next
        End If
        For Each a As Outlook.Attachment In o.Attachments
            Dim strHddn As String = ""
            Try
                If CBool(a.PropertyAccessor.GetProperty("http://schemas.microsoft.com/mapi/proptag/0x7FFE000B")) Then strHddn = " (hidden)"
            Catch ex As ArgumentException
            End Try
            Console.WriteLine("Attachment: " & a.DisplayName & " (" & a.PathName & ")" & strHddn)
        Next
        For i As Integer = 1 To o.UserProperties.Count
            Console.WriteLine("User property " & o.UserProperties(i).Name & " = " & CStr(o.UserProperties(i).Value))
        Next
        For Each r As Outlook.Recipient In o.Recipients
            Console.WriteLine("Recipient: " & r.Name & If(r.Resolved, " (resolved)", ""))
        Next
    End Sub

    ''' <summary>
    ''' Send: the item's Send event, and unless a handler cancels it the window closes (its Close
    ''' event). Close: the Close event, which closes the window unless cancelled.
    ''' </summary>
    Private Sub SendCls(ByVal Snd As Boolean)
        Dim itm As Outlook.OutlookItem = CurItm()
        If itm Is Nothing Then Exit Sub
        If Not IsOpn(itm) Then Console.WriteLine("the item's window is closed") : Exit Sub
        If Snd Then
            If itm.RaiseSend() Then Console.WriteLine("the add-in cancelled the send") : Exit Sub
            Console.WriteLine("sent")
        End If
        Console.WriteLine(If(itm.RaiseClose(), "the add-in cancelled the close", "window closed"))
    End Sub
#End Region

#Region "Options page and command bars"
    ''' <summary>
    ''' Tools > Options: OptionsPagesAdd, then the pages in a modal window; OK applies the pages
    ''' that are dirty.
    ''' </summary>
    Private Sub ShowOptns()
        Dim colPgs As Outlook.PropertyPages = m_App.RaiseOptionsPagesAdd()
        Console.WriteLine(colPgs.Count & " page(s) added")
        If colPgs.Count = 0 Then Exit Sub
        Using frm As New Form, tc As New TabControl, btnOK As New Button, btnCncl As New Button
            frm.Name = "OutlookOptions" : frm.Text = "Options" : frm.Size = New Size(640, 600)
            tc.Dock = DockStyle.Fill
            For i As Integer = 1 To colPgs.Count
                Dim pg As Object = colPgs.Item(i)
                Dim tp As New TabPage(pg.GetType.Name)
                Try
                    tp.Text = CStr(pg.Caption)
                Catch ex As MissingMemberException
                End Try
                CType(pg, Control).Dock = DockStyle.Fill
                tp.Controls.Add(CType(pg, Control))
                tc.TabPages.Add(tp)
            Next
            btnOK.Name = "btnOK" : btnOK.Text = "OK" : btnOK.DialogResult = DialogResult.OK : btnOK.Dock = DockStyle.Bottom
            btnCncl.Name = "btnCncl" : btnCncl.Text = "Cancel" : btnCncl.DialogResult = DialogResult.Cancel : btnCncl.Dock = DockStyle.Bottom
            frm.Controls.AddRange(New Control() {tc, btnOK, btnCncl})
            If frm.ShowDialog() <> DialogResult.OK Then Console.WriteLine("Options cancelled") : Exit Sub
            For i As Integer = 1 To colPgs.Count
                Dim pp As Outlook.PropertyPage = TryCast(colPgs.Item(i), Outlook.PropertyPage)
                If pp IsNot Nothing AndAlso pp.Dirty Then pp.Apply() : Console.WriteLine("page " & i & " applied")
            Next
            Console.WriteLine("Options closed")
        End Using
    End Sub

    Private Sub ShowBars()
        If m_App.ActiveInspector IsNot Nothing Then
            Console.WriteLine("inspector (" & m_App.ActiveInspector.Caption & ")")
            ShowBrCtls(m_App.ActiveInspector.CommandBars, "  ")
        End If
        If m_App.ActiveExplorer IsNot Nothing Then
            Console.WriteLine("explorer")
            ShowBrCtls(m_App.ActiveExplorer.CommandBars, "  ")
        End If
    End Sub

    Private Sub ShowBrCtls(ByVal Lst As IEnumerable, ByVal Indnt As String)
        For Each o As Object In Lst
            If TypeOf o Is CommandBar Then
                Console.WriteLine(Indnt & "bar """ & o.Name & """" & If(o.Visible, "", " (hidden)"))
            Else
                Console.WriteLine(Indnt & If(TypeOf o Is CommandBarPopup, "popup", "button") & " """ & o.Caption & """ tag=" & o.Tag & If(o.Visible, "", " (hidden)") & If(o.Enabled, "", " (disabled)"))
            End If
            If Not TypeOf o Is CommandBarButton Then ShowBrCtls(o.Controls, Indnt & "  ")
        Next
    End Sub

    ''' <summary>
    ''' Presses the button with that tag on the active inspector's bars, else on the explorer's.
    ''' </summary>
    Private Sub PressBtn(ByVal Tag As String)
        Dim c As CommandBarControl = Nothing
        If m_App.ActiveInspector IsNot Nothing Then c = m_App.ActiveInspector.CommandBars.FindControl(, , Tag)
        If c Is Nothing AndAlso m_App.ActiveExplorer IsNot Nothing Then c = m_App.ActiveExplorer.CommandBars.FindControl(, , Tag)
        If TypeOf c IsNot CommandBarButton Then Console.WriteLine("no command-bar button with tag " & Tag) : Exit Sub
        CType(c, CommandBarButton).Execute()
        Console.WriteLine("pressed """ & c.Caption & """")
    End Sub
#End Region

#Region "Dialogs"
    Private Function OpnDlgs() As List(Of Form)
        Try
            Return Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.Modal).ToList
        Catch ex As InvalidOperationException
            Return New List(Of Form)
        End Try
    End Function

    ''' <summary>
    ''' Prints the top dialog: its title, its text and its visible controls.
    ''' </summary>
    Private Sub ShowDlg()
        Dim frm As Form = OpnDlgs.LastOrDefault
        If frm Is Nothing Then Console.WriteLine("no dialog open") : Exit Sub
        frm.Invoke(New Action(Sub()
                                  Console.WriteLine("[dialog " & If(frm.Name <> "", frm.Name, frm.GetType.Name) & " """ & frm.Text & """]")
                                  ' Mono's message box draws its text instead of holding it in a label.
                                  Dim fi As FieldInfo = frm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                  If fi IsNot Nothing Then PrintTxt("  text", CStr(fi.GetValue(frm)))
                                  ShowDlgCtls(frm, "  ")
                              End Sub))
    End Sub

    Private Sub ShowDlgCtls(ByVal Prnt As Control, ByVal Indnt As String)
        For Each c As Control In Prnt.Controls.Cast(Of Control).OrderBy(Function(x) x.Top).ThenBy(Function(x) x.Left)
            If Not c.Visible Then Continue For
            If TypeOf c Is CheckBox Then
                Console.WriteLine(Indnt & If(CType(c, CheckBox).Checked, "[x] ", "[ ] ") & c.Text & " (" & c.Name & ")")
            ElseIf TypeOf c Is RadioButton Then
                Console.WriteLine(Indnt & If(CType(c, RadioButton).Checked, "(o) ", "( ) ") & c.Text & " (" & c.Name & ")")
            ElseIf TypeOf c Is ButtonBase Then
                Console.WriteLine(Indnt & "[ " & c.Text & " ] (" & c.Name & ")")
            ElseIf TypeOf c Is Label Then
                If c.Text <> "" Then PrintTxt(Indnt & "label " & c.Name, c.Text)
            ElseIf TypeOf c Is ListBox Then
                Console.WriteLine(Indnt & c.Name & " = """ & c.Text & """ of " & String.Join(", ", CType(c, ListBox).Items.Cast(Of Object).Select(Function(o) """" & o.ToString & """")))
            ElseIf TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox OrElse TypeOf c Is DateTimePicker OrElse TypeOf c Is UpDownBase Then
                Console.WriteLine(Indnt & c.Name & " = """ & c.Text & """")
            End If
            If c.HasChildren AndAlso Not TypeOf c Is UpDownBase AndAlso Not TypeOf c Is ComboBox Then ShowDlgCtls(c, Indnt & "  ")
        Next
    End Sub

    ''' <summary>
    ''' "dialog": show it; "dialog &lt;button&gt;": press the button (or tick the box) of that text or
    ''' name; "dialog &lt;name&gt; = &lt;text&gt;": fill a field.
    ''' </summary>
    Private Sub DoDlg(ByVal Arg As String)
        Dim frm As Form = OpnDlgs.LastOrDefault
        If frm Is Nothing OrElse Arg = "" Then ShowDlg() : Exit Sub
        Dim intDlgs As Integer = OpnDlgs.Count
        Dim ar As IAsyncResult = frm.BeginInvoke(New Action(Sub() ActOnDlg(frm, Arg)))
        Do Until ar.IsCompleted OrElse OpnDlgs.Count > intDlgs
            Thread.Sleep(50)
        Loop
        Thread.Sleep(300)
        If m_InitPndng Then
            WaitInit()
        ElseIf OpnDlgs.Count > 0 Then
            ShowDlg()
        End If
    End Sub

    Private Sub ActOnDlg(ByVal Frm As Form, ByVal Arg As String)
        Dim intEq As Integer = Arg.IndexOf("="c)
        Dim strNm As String = If(intEq > 0, Arg.Substring(0, intEq).Trim, Arg)
        Dim c As Control = Frm.Controls.Find(strNm, True).FirstOrDefault
        If intEq > 0 Then
            If c Is Nothing Then Console.WriteLine("no field " & strNm) : Exit Sub
            c.Focus()
            c.Text = Arg.Substring(intEq + 1).Trim
            Frm.SelectNextControl(c, True, True, True, True) ' leaves the field as Tab does, so it validates
            Console.WriteLine(strNm & " = """ & c.Text & """")
            Exit Sub
        End If
        If c Is Nothing Then c = FndBtn(Frm, Arg)
        If c Is Nothing Then Console.WriteLine("no button " & Arg) : Exit Sub
        Console.WriteLine("pressed " & c.Text.Replace("&", ""))
        If TypeOf c Is CheckBox Then
            CType(c, CheckBox).Checked = Not CType(c, CheckBox).Checked
        ElseIf TypeOf c Is RadioButton Then
            CType(c, RadioButton).PerformClick() ' a click, as the mouse gives: it checks and raises Click
        ElseIf TypeOf c Is Button Then
            CType(c, Button).PerformClick()
        End If
    End Sub

    Private Function FndBtn(ByVal Prnt As Control, ByVal Txt As String) As Control
        For Each c As Control In Prnt.Controls
            If TypeOf c Is ButtonBase AndAlso c.Visible AndAlso String.Equals(c.Text.Replace("&", ""), Txt, StringComparison.OrdinalIgnoreCase) Then Return c
            Dim f As Control = FndBtn(c, Txt)
            If f IsNot Nothing Then Return f
        Next
        Return Nothing
    End Function
#End Region

End Module
