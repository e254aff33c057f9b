Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports Microsoft.Office.Interop
Imports CysaNex.CollaborationAddin

''' <summary>
''' What the tests share: a fresh settings folder holding the shipped data, and an answerer for
''' the modal forms that the code under test opens (on any thread).
''' </summary>
Friend Module TestSupport

    ''' <summary>
    ''' The checkout's root: the tests run from its bin folder.
    ''' </summary>
    Friend ReadOnly Property RepoRoot As String
        Get
            Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(TestSupport).Assembly.Location), ".."))
        End Get
    End Property

    ''' <summary>
    ''' Points ApplicationData (Mono: XDG_CONFIG_HOME) at a new folder holding a copy of the
    ''' shipped "Collaboration Addin" data, and returns that data folder.
    ''' </summary>
    Friend Function NewDataFolder() As String
        Dim strConfig As String = Path.Combine(Path.GetTempPath(), "collabtest-" & Guid.NewGuid.ToString("N"))
        Dim strData As String = Path.Combine(strConfig, "Collaboration Addin")
        CopyFolder(Path.Combine(RepoRoot, "002_CysaNexCollaborationAddin", "Collaboration Addin"), strData)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", strConfig)
        Return strData
    End Function

    Private Sub CopyFolder(ByVal strFrom As String, ByVal strTo As String)
        Directory.CreateDirectory(strTo)
        For Each strFile As String In Directory.GetFiles(strFrom)
            File.Copy(strFile, Path.Combine(strTo, Path.GetFileName(strFile)))
        Next
        For Each strDir As String In Directory.GetDirectories(strFrom)
            CopyFolder(strDir, Path.Combine(strTo, Path.GetFileName(strDir)))
        Next
    End Sub

    ''' <summary>
    ''' Before the load (AddinSession's objBeforeLoad): sets the parameters (name, value pairs) in the
    ''' session's INI through the add-in's own clsParameters.
    ''' </summary>
    Friend Function Prm(ParamArray arrVals() As String) As Action(Of String)
        Return Sub(strData)
                   GetIniFilePath() : g_Parameters.Read()
                   For i As Integer = 0 To arrVals.Length - 1 Step 2
                       g_Parameters.UpdateParameter(arrVals(i), arrVals(i + 1))
                   Next
                   g_Parameters.Write()
               End Sub
    End Function

    ''' <summary>
    ''' An answer: frmSchdl gets objFill and its OK (unless objFill closed it); every other form the
    ''' session's default answer.
    ''' </summary>
    Friend Function Schedule(ByVal objFill As Action(Of frmSchdl)) As Action(Of Form)
        Return Sub(objForm)
                   If TypeOf objForm Is frmSchdl Then
                       objFill(CType(objForm, frmSchdl))
                       If objForm.Visible Then CType(objForm, frmSchdl).cmdOK.PerformClick()
                   Else
                       AddinSession.PressDefault(objForm)
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' Hands each modal form that becomes visible to the answer function once, on the form's own
    ''' thread, and keeps the names of the forms and the texts of the message forms it saw.
    ''' </summary>
    Friend Class FormAnswerer
        Implements IDisposable

        Private ReadOnly m_objAnswer As Action(Of Form)
        Private ReadOnly m_objTimer As System.Threading.Timer
        Private ReadOnly m_colSeen As New List(Of Form)
        Private ReadOnly m_colTicks As New Dictionary(Of Form, Integer)
        Public ReadOnly Shown As New List(Of String)

        Public Sub New(ByVal objAnswer As Action(Of Form))
            m_objAnswer = objAnswer
            m_objTimer = New System.Threading.Timer(AddressOf Look, Nothing, 100, 100)
        End Sub

        Private Sub Look(ByVal state As Object)
            Dim colForms As New List(Of Form)
            Try
                For Each objForm As Form In Application.OpenForms
                    colForms.Add(objForm)
                Next
            Catch ex As InvalidOperationException
                Return
            End Try
            For Each objForm As Form In colForms
                SyncLock m_colSeen
                    If Not objForm.Visible OrElse Not objForm.Modal OrElse m_colSeen.Contains(objForm) Then Continue For
                    ' A Load that pumps messages (DoEvents) shows the form before it ends: answer it
                    ' once it has stayed visible for three looks.
                    m_colTicks(objForm) = If(m_colTicks.ContainsKey(objForm), m_colTicks(objForm), 0) + 1
                    If m_colTicks(objForm) < 3 Then Continue For
                    m_colSeen.Add(objForm)
                End SyncLock
                objForm.BeginInvoke(New Action(Sub()
                                                   SyncLock Shown
                                                       Shown.Add(objForm.Name & ": " & MessageText(objForm))
                                                   End SyncLock
                                                   m_objAnswer(objForm)
                                               End Sub))
            Next
        End Sub

        ''' <summary>
        ''' The text of a message form (its lblMsg, or a MessageBox's text, which Mono's message
        ''' box form keeps in a private field), else "".
        ''' </summary>
        Private Function MessageText(ByVal objForm As Form) As String
            Dim objLabels() As Control = objForm.Controls.Find("lblMsg", True)
            If objLabels.Length > 0 Then Return objLabels(0).Text
            Dim objField As Reflection.FieldInfo = objForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Return If(objField Is Nothing, "", CStr(objField.GetValue(objForm)))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            m_objTimer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' The add-in loaded as Outlook loads it: the host example's working folder and a fresh copy of
    ''' the shipped data, made by its run.sh --prepare, the stand-in Outlook,
    ''' Connect.OnConnection and its start thread run to the end. Modal forms go to Answer (by
    ''' default: Continue on the unregistered prompt, else the form's accept button).
    ''' </summary>
    Friend Class AddinSession
        Implements IDisposable

        Public ReadOnly App As New Outlook.Application
        Public ReadOnly Cnct As New CysaNex.CollaborationAddin.Connect
        Public ReadOnly Forms As FormAnswerer
        Public ReadOnly DataFolder As String
        Public Answer As Action(Of Form) = AddressOf PressDefault

        ''' <summary>
        ''' objBeforeLoad may change the data folder's files before the add-in reads them.
        ''' </summary>
        Public Sub New(Optional ByVal strVersion As String = "16.0", Optional ByVal blnWord As Boolean = True, Optional ByVal objBeforeLoad As Action(Of String) = Nothing)
            Dim strWork As String = Path.Combine(Path.GetTempPath(), "collabhost-" & Guid.NewGuid.ToString("N"))
            Dim objPrepare As New ProcessStartInfo("sh", """" & Path.Combine(RepoRoot, "stubs", "OutlookHost", "run.sh") & """ --prepare")
            objPrepare.UseShellExecute = False
            objPrepare.EnvironmentVariables("HOST_WORK") = strWork
            Process.Start(objPrepare).WaitForExit()
            Environment.CurrentDirectory = strWork
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(strWork, "config"))
            DataFolder = Path.Combine(strWork, "config", "Collaboration Addin")
            If objBeforeLoad IsNot Nothing Then objBeforeLoad(DataFolder)
            App.Version = strVersion
            App.HasWordEditor = blnWord
            Forms = New FormAnswerer(Sub(objForm) Answer(objForm))
            Cnct.OnConnection(App, Extensibility.ext_ConnectMode.ext_cm_Startup, New Microsoft.Office.Core.COMAddIn With {.ProgId = "SylaNor.Connect"}, New Object() {})
            If Val(strVersion) >= 14 Then Ribbon("Microsoft.Outlook.Explorer")
            Cnct.OnStartupComplete(New Object() {})
            If m_OutAddin IsNot Nothing Then
                CType(GetType(OutAddin).GetField("Thrd", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(m_OutAddin), Thread).Join(30000)
            End If
        End Sub

        ''' <summary>
        ''' Continue on the unregistered prompt, else the form's accept button, else Close.
        ''' </summary>
        Public Shared Sub PressDefault(ByVal objForm As Form)
            Dim objCntn() As Control = objForm.Controls.Find("cmdCntn", True)
            If objCntn.Length > 0 Then
                CType(objCntn(0), Button).PerformClick()
            ElseIf objForm.AcceptButton IsNot Nothing Then
                objForm.AcceptButton.PerformClick()
            Else
                objForm.Close()
            End If
        End Sub

        ''' <summary>
        ''' The customUI the add-in gives for a ribbon id; its onLoad gets a new IRibbonUI.
        ''' </summary>
        Public Function Ribbon(ByVal strRibbonId As String) As XElement
            Dim strXml As String = Cnct.GetCustomUI(strRibbonId)
            If String.IsNullOrEmpty(strXml) Then Return Nothing
            Dim objXml As XElement = XElement.Parse(strXml)
            Dim strOnLoad As String = CStr(objXml.Attribute("onLoad"))
            If strOnLoad IsNot Nothing Then CallByName(Cnct, strOnLoad, CallType.Method, New Microsoft.Office.Core.IRibbonUI)
            Return objXml
        End Function

        ''' <summary>
        ''' A new item's window, as a person opens it (NewInspector, then Activate).
        ''' </summary>
        Public Function NewItem(ByVal Typ As Outlook.OlItemType) As Object
            Dim objItm As Object = App.CreateItem(Typ)
            objItm.Display()
            Return objItm
        End Function

        ''' <summary>
        ''' Calls the onAction callback that the ribbon names for the control, with its Tag and the
        ''' active inspector (else the explorer) as Context; arrArgs follow (a drop-down's id, index).
        ''' </summary>
        Public Sub Click(ByVal strRibbonId As String, ByVal strControlId As String, ParamArray ByVal arrArgs() As Object)
            Dim objCtl As XElement = Ribbon(strRibbonId).Descendants.First(Function(x) CStr(x.Attribute("id")) = strControlId)
            Dim objCntxt As Object = If(CObj(App.ActiveInspector), App.ActiveExplorer)
            Dim colArgs As New List(Of Object) From {New Microsoft.Office.Core.IRibbonControl With {.Id = strControlId, .Tag = CStr(objCtl.Attribute("tag")), .Context = objCntxt}}
            colArgs.AddRange(arrArgs)
            CallByName(Cnct, CStr(objCtl.Attribute("onAction")), CallType.Method, colArgs.ToArray)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Cnct.OnDisconnection(Extensibility.ext_DisconnectMode.ext_dm_HostShutdown, New Object() {})
            Forms.Dispose()
        End Sub
    End Class

End Module
