Option Compare Text
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Helpers shared by the add-in and by the customization program (001 imports this namespace):
''' input checks, the add-in's message form, the error log and the release of Outlook objects.
''' </summary>
Public Module basOutlook

    ''' <summary>
    ''' Set by the setup forms: True when the user cancelled, False when the setup was confirmed.
    ''' </summary>
    Public g_Cancel As Boolean

    ''' <summary>
    ''' The logo image file (in the data folder), its link and its text that HndlBtnClck puts into
    ''' an item; set by the logo check and by the customization.
    ''' </summary>
    Friend g_LogoImg As String = ""
    Friend g_LogoTxt As String = ""
    Friend g_LogoLink As String = ""
    Friend g_OutlookUserName As String = ""

    ''' <summary>
    ''' The number that the digits of Txt make, other characters skipped: "1a2" gives 12. Nothing,
    ''' text without digits or a number too large for an Integer gives 0.
    ''' </summary>
    Public Function NumericOnly(ByVal Txt As String) As Integer
        Dim strDgts As New System.Text.StringBuilder
        Dim intRslt As Integer

        If Txt Is Nothing Then Return 0
        For Each c As Char In Txt
            If AscW(c) >= 48 And AscW(c) <= 57 Then strDgts.Append(c)
        Next
        If Not Integer.TryParse(strDgts.ToString, intRslt) Then intRslt = 0
        Return intRslt
    End Function

    ''' <summary>
    ''' Hands a web address to the shell's default handler; where the shell can't take it (Mono
    ''' hands no address to a browser), to the desktop's opener, xdg-open.
    ''' </summary>
    Public Sub OpnAdrs(ByVal strAdrs As String)
        Try
            Process.Start(strAdrs)
        Catch ex As System.ComponentModel.Win32Exception
            Process.Start("xdg-open", """" & strAdrs & """")
        End Try
    End Sub

    ''' <summary>
    ''' True for a key a text field may take: printable characters and the editing keys (Backspace,
    ''' Ctrl+A, C, V, X, Z). "|" is refused, since it separates the fields of a stored record.
    ''' </summary>
    Public Function ValidChar(ByVal KeyAscii As Short) As Boolean
        Select Case KeyAscii
            Case 124
                Return False
            Case 1, 3, 8, 22, 24, 26
                Return True
            Case 0 To 31, 127
                Return False
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Shows Msg in frmMsg and waits for it to close. Critical and exclamation styles show the
    ''' critical picture, the information style the information picture.
    ''' </summary>
    Public Sub MsgBoxMsg(ByVal Msg As String, ByVal Style As MsgBoxStyle)
        Dim frm As New frmMsg

        frm.lblMsg.Text = Msg
        Select Case Style And (MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.Exclamation Or MsgBoxStyle.Information)
            Case MsgBoxStyle.Critical, MsgBoxStyle.Exclamation
                frm.pctrCrtcl.Visible = True
            Case MsgBoxStyle.Information
                frm.pctrInfrmtn.Visible = True
        End Select
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Shows frm modally; the caller closes it. The forms that were enabled before are enabled
    ''' again: Mono's ShowDialog disables the other open forms and enables them again only when the
    ''' dialog closes, not when it hides itself as the setup form does.
    ''' </summary>
    Public Sub ShwMsgMdl(ByVal frm As Form)
        Dim colEnbld As New List(Of Form)
        For Each f As Form In System.Windows.Forms.Application.OpenForms
            If f.Enabled Then colEnbld.Add(f)
        Next
        frm.ShowDialog()
        For Each f As Form In colEnbld
            If Not f.IsDisposed Then f.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Appends strErrMsg and the exception (an Exception, or "" when there is none) to the log
    ''' file, after showing strErrMsg when blnDsplyMsg is True. Never throws.
    ''' </summary>
    Public Sub LogException(ByVal excptn As Object, ByVal strErrMsg As String, ByVal blnDsplyMsg As Boolean)
        Try
            If blnDsplyMsg Then
                MsgBoxMsg(strErrMsg, MsgBoxStyle.Exclamation)
            End If
        Catch
        End Try
        Try
            My.Computer.FileSystem.WriteAllText(g_strLogFile, _
                            vbNewLine & _
                             "--------------------------------------------------------" & vbNewLine & _
                             DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & ": " & strErrMsg _
                              & vbNewLine & If(excptn Is Nothing, "", excptn.ToString()), True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Releases obj once when it is a COM object; managed objects and Nothing are left alone.
    ''' </summary>
    Public Sub ReleaseComObject(ByVal obj As Object)
        If obj IsNot Nothing AndAlso Marshal.IsComObject(obj) Then
            Marshal.ReleaseComObject(obj)
        End If
    End Sub

    ''' <summary>
    ''' Forgets the body state kept between button clicks, e.g. when the profile changes.
    ''' </summary>
    Public Sub ClearBody()
        g_StaticBdy = ""
    End Sub

End Module
