' Supplies an Outlook property page that shows licence branding, lays out logos and labels, and
' lets the user pick a UI language. On Load it looks up the page site, then BldPg fills and
' positions the controls while IsLoading blocks change handling. The language combo's handler
' writes the choice straight to the shared ParametersINI parameters. Dirty and Apply report and
' clear m_dirty, and SetDirty notifies the site only outside loading. Logos are loaded as copies
' and disposed when the handle is finally destroyed.
Option Compare Text
Option Strict On
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Strings
Imports System.ComponentModel.ComponentResourceManager
Imports System.Globalization.CultureInfo
Imports System.Drawing


<System.Runtime.InteropServices.ComVisibleAttribute(True)> _
Partial Public Class ToolsOptionsPP
    Implements Outlook.PropertyPage

    Private Const Collaboration_marker As String = "^*|frmPrpty,$Revision: 12 $,$Date: 3/22/15 4:55p $|"

    ''' <summary>
    ''' Reported through Dirty; Apply only resets it, and BldPg clears it after building.
    ''' </summary>
    Private m_dirty As Boolean
    Private m_site As Outlook.PropertyPageSite
    ''' <summary>
    ''' True only during BldPg, so control changes made while filling the page are not treated as
    ''' user edits.
    ''' </summary>
    Private IsLoading As Boolean
    Private m_caption As String
    Public Sub Apply() Implements Outlook.PropertyPage.Apply
        If m_dirty Then
            m_dirty = False
        End If

    End Sub

    Public ReadOnly Property Dirty() As Boolean Implements Outlook.PropertyPage.Dirty
        Get
            Return m_dirty
        End Get
    End Property

    Public Sub GetPageInfo(ByRef HelpFile As String, ByRef HelpContext As Integer) Implements Outlook.PropertyPage.GetPageInfo
    End Sub

    ''' <summary>
    ''' Uses the non-public OLE client site to get Outlook's page site. Where that type is absent
    ''' (Mono's Windows Forms) or the site is another kind, m_site stays Nothing and SetDirty skips
    ''' notifying.
    ''' </summary>
    Private Sub ToolsOptionsPP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim t As Type
        Dim clientSite As Type
        Dim mi As Reflection.MethodInfo

        t = GetType(System.Windows.Forms.UserControl)
        clientSite = t.Assembly.GetType("System.Windows.Forms.UnsafeNativeMethods+IOleObject")
        If clientSite IsNot Nothing Then
            mi = clientSite.GetMethod("GetClientSite")
            m_site = TryCast(mi.Invoke(Me, Nothing), Outlook.PropertyPageSite)
        End If

        ' Runs after the site lookup; because BldPg ends by clearing m_dirty, a freshly loaded
        ' page reports no changes.
        BldPg() 'initialize controls on the property page
    End Sub
    Private Sub SetDirty()
        m_dirty = True
        If Not m_site Is Nothing Then
            If Not IsLoading Then
                ' OnStatusChange makes Outlook re-query Dirty, for example to enable its Apply
                ' button.
                m_site.OnStatusChange()
            End If
        End If
    End Sub

    ''' <summary>
    ''' -518 is the standard dispatch ID for Caption, which the host reads to title the page.
    ''' </summary>
    <System.Runtime.InteropServices.DispIdAttribute(-518)> _
    Public Property Caption() As String
        Get
            Return m_caption
        End Get
        Set(ByVal value As String)
            m_caption = value
        End Set
    End Property

    Private Sub BldPg()
        Dim StrngCmptrNm As String = ""
        Dim strCspNm As String = ""
        Dim strLstFlHd() As String
        Dim strLngArry As String
        Dim IntLpCt As Integer

        ' Stays True through the whole build, so setting cmbLanguage.Text below does not trigger
        ' the save and message box in the SelectedIndexChanged handler.
        IsLoading = True

        With ParametersINI.g_Parameters
            ' With UseINI "1" only the licence label comes from the parameters and the other
            ' labels keep their designer text. Otherwise all four come from the localized text
            ' collection.
            If ParametersINI.g_Parameters.UseINI = "1" Then
                LblPrdctLcnsd.Text = .PrdctLcnsd
            Else
                LblPrdctLcnsd.Text = g_colUITextValues.getTextString("PrdctLcnsd")
                LblRghtsRsvrd.Text = g_colUITextValues.getTextString("RghtsRsvrd")
                LblLng.Text = g_colUITextValues.getTextString("SelectUILanguage")
                cmdPrfrncs.Text = g_colUITextValues.getTextString("Preferences")
            End If
            strCspNm = .CSPName
            LblCpyRght.Text = "Copyright (c) 2005 - " & Format(Now, "yyyy") & " RENRAVEL Technologies, Inc."
            PctrLogo.Image = LoadBitmap(ParametersINI.g_DataFolder & "\" & .RENRAVELLogo)
            ' Only when the CSP name equals this fixed vendor string does the label show user and
            ' machine, e.g. "ann - WS1. ".
            If strCspNm = "RENRAVEL Technologies, Inc." Then
                StrngCmptrNm = System.Windows.Forms.SystemInformation.ComputerName 'This API call retrieves the computer name from Windows.
                lblCspNm.Text = g_UsrNm & " - " & StrngCmptrNm & ". "
            Else
                lblCspNm.Text = strCspNm
                lblCspNm.Text = " " & strCspNm & "."
            End If

            ' The display logo is used when both flags are "1", else the ordinary logo for any
            ' other CSP; otherwise the alternate picture is hidden.
            If .DsplyLogoLcns = "1" And .UseDsplyLogo = "1" Then
                PctrAltLogo.Image = LoadBitmap(ParametersINI.g_DataFolder & "\" & ParametersINI.g_Parameters.DsplyLogo)
            ElseIf strCspNm <> "RENRAVEL Technologies, Inc." Then
                pctrAltLogo.Image = LoadBitmap(ParametersINI.g_DataFolder & "\" & ParametersINI.g_Parameters.Logo)
            Else
                pctrAltLogo.Visible = False
            End If
            ' A visible logo wider than the page minus 100 pixels is shrunk in Zoom mode to keep
            ' its aspect ratio, e.g. page width 500 and logo 450 give width 400.
            If PctrAltLogo.Visible AndAlso PctrAltLogo.Width > Me.Width - 100 Then
                PctrAltLogo.SizeMode = PictureBoxSizeMode.Zoom
                PctrAltLogo.Width = Me.Width - 100
            End If

            ' Both labels start 6 pixels right of the logo, and the separator goes 10 below it but
            ' never above 228.
            lblPrdctLcnsd.Left = pctrAltLogo.Left + pctrAltLogo.Width + 6
            lblCspNm.Left = lblPrdctLcnsd.Left
            LabelShape2.Top = pctrAltLogo.Top + pctrAltLogo.Height + 10
            If LabelShape2.Top < 228 Then LabelShape2.Top = 228
            ' When the licence label would pass the right edge less a 3-pixel margin, it moves
            ' under the logo. E.g. page 600, left 250 and width 400 give 650 > 597, so it wraps.
            If lblPrdctLcnsd.Left + lblPrdctLcnsd.Width > Me.Width - 3 Then
                lblPrdctLcnsd.Left = pctrAltLogo.Left
                lblPrdctLcnsd.Top = pctrAltLogo.Top + pctrAltLogo.Height + 3
                ' The CSP label follows 1 pixel to the right if it still fits, otherwise it drops
                ' 14 pixels to its own line.
                If lblPrdctLcnsd.Left + lblPrdctLcnsd.Width + 1 + lblCspNm.Width > Me.Width - 3 Then
                    lblCspNm.Top = lblPrdctLcnsd.Top + 14
                    lblCspNm.Left = lblPrdctLcnsd.Left
                Else
                    lblCspNm.Left = lblPrdctLcnsd.Left + lblPrdctLcnsd.Width + 1
                    lblCspNm.Top = lblPrdctLcnsd.Top
                End If
                ' After wrapping, the separator is re-anchored 10 below the CSP label, and the 228
                ' minimum no longer applies.
                LabelShape2.Top = lblCspNm.Top + lblCspNm.Height + 10
            End If
            ' The preferences button, language label and combo share one row 10 pixels below the
            ' separator.
            cmdPrfrncs.Top = LabelShape2.Top + 10
            LblLng.Top = cmdPrfrncs.Top
            cmbLanguage.Top = cmdPrfrncs.Top

            'call function to read xml language file and return a list
            strLngArry = getLanguageList("xml")
            ' The list arrives joined by "|", so "English|Deutsch" yields two items, while an
            ' empty string yields one empty item.
            strLstFlHd = strLngArry.Split("|"c)
            'now add list to the combo box
            For IntLpCt = 0 To (strLstFlHd.Length - 1)
                cmbLanguage.Items.Add(strLstFlHd(IntLpCt))
            Next
            ' Any SelectedIndexChanged this raises is ignored because IsLoading is still True.
            cmbLanguage.Text = ParametersINI.g_Parameters.UI_Text_Language 'set the language to the value saved in the .ini
            ' Appends the version to whatever text the label already holds.
            lblVrsn.Text = lblVrsn.Text & .Version

        End With
        IsLoading = False
        m_dirty = False
    End Sub 'BldPg

    ' Copies the image so the file is not held open.
    Private Shared Function LoadBitmap(ByVal strFlNm As String) As System.Drawing.Bitmap
        ' The copy is returned before Using disposes the file-backed original.
        Using bmpFl As New System.Drawing.Bitmap(strFlNm)
            Return New System.Drawing.Bitmap(bmpFl)
        End Using
    End Function

    ''' <summary>
    ''' Detaches the image before disposing it so the box never paints a disposed image; an empty
    ''' box is left as is.
    ''' </summary>
    Private Shared Sub ClearImage(ByVal pctr As System.Windows.Forms.PictureBox)
        Dim objImg As System.Drawing.Image = pctr.Image
        pctr.Image = Nothing
        If objImg IsNot Nothing Then objImg.Dispose()
    End Sub

    Private Sub ToolsOptionsPP_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleDestroyed
        ' A handle recreated for a style change keeps its images; only final teardown disposes
        ' them.
        If RecreatingHandle Then Return
        ClearImage(PctrLogo)
        ClearImage(PctrAltLogo)
    End Sub

    Private Sub cmdPrfrncs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrfrncs.Click
        ' CodeBase is a URI, so GetDirectoryName leaves a prefix such as "file:\C:\Addins"; the
        ' Replace calls reduce it to "C:\Addins".
        Dim AddinDirectory As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase) 'default Addin directory
        Dim AddinPath As String = Replace(Replace(AddinDirectory, "file:\", ""), "file:", "") 'fix corrupt directory path
        Dim NewProcessID As Long = 0

        ' Wait is left False, so Shell returns the process ID at once and the -1 timeout has no
        ' effect. A missing executable makes Shell throw.
        NewProcessID = Microsoft.VisualBasic.Shell(System.IO.Path.Combine(AddinPath, "RENRAVELCollab2010Page.exe"), vbNormalFocus, , -1)
    End Sub

    Private Sub cmbLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
        ' Only user changes are saved, and Write stores them at once, independent of Apply and the
        ' dirty flag.
        If IsLoading = False Then
            ParametersINI.g_Parameters.UI_Text_Language = cmbLanguage.Text
            ParametersINI.g_Parameters.Write()
            ' Only when localized text is in use is a message shown; with UseINI "1" the choice is
            ' saved silently.
            If ParametersINI.g_Parameters.UseINI = "0" Then
                MsgBox(g_colUITextValues.getTextString("lblMsg"), MsgBoxStyle.Information, g_colUITextValues.getTextString("strMsgTtl").ToString)
            End If
        End If
    End Sub
End Class
