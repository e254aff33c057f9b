' An administration dialog lists the collaboration profiles held in the global g_colProfiles
' collection and lets the user add, edit and remove them, working through shared globals rather
' than its own fields. New and Edit set g_objCurrentProfile and its Action code (0 new, 2 update)
' before CSPSetUp runs, and then the list is rebuilt from the collection. Loading localizes the
' captions, shows the optional profile checkbox and enables New and Remove per g_RegMode. Done
' stores the checkbox choice and disposes the form. Option Compare Text makes string comparisons
' here case-insensitive, such as UseINI <> "1".
Option Compare Text

Imports System.Windows.Forms


Partial Friend Class frmAdminSetup
    Private Const frmAdminSetup_marker As String = "^*|frmAdminSetup.vb,$Revision: 37 $,$Date: 12/10/15 12:34p $|"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BtnDone_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
                    Handles btnDone.Click

        ' Only a visible, unchecked box changes anything: the profile button is hidden, "0" is
        ' persisted, the first profile becomes current and the parameters are written.
        If chkProfileOption.Visible Then             'the Checkbox is displayed if Visible is true
            If chkProfileOption.CheckState = Windows.Forms.CheckState.Unchecked Then
                g_ShowProfileBtn = False
                g_Parameters.ShwPrflBtn = "0"
                g_objCurrentProfile = g_colProfiles.getProfileByIndex(0)
                g_Parameters.Write()
            End If
        End If

        ' This runs on every close, whether or not the profile-button setting changed.
        RbnHndlr.ResetGroups()

        ClearBody()

        lstAdminList.Dispose()

        Me.Dispose()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) _
                   Handles btnEdit.Click

        ' SelectedIndex is -1 when no row is selected, so a localized prompt is shown instead of
        ' editing.
        If lstAdminList.SelectedIndex = -1 Then

            MsgBox(g_colUITextValues.getTextString("strSlctEdtItm").ToString, MsgBoxStyle.Information, _
                                    g_colUITextValues.getTextString("strMsgTtl").ToString)
        Else

            ' This relies on list rows matching collection indices, which LoadAdminList keeps by
            ' adding names in getProfileNameList order.
            g_objCurrentProfile = g_colProfiles.getProfileByIndex(lstAdminList.SelectedIndex)

            g_objCurrentProfile.Action = 2           'update profile
            CSPSetUp()                               'retrieve user entered data from CSP form

            ' The list is reloaded so that an edited profile name is displayed.
            LoadAdminList()                           'load the Admin list

        End If

    End Sub

    Private Sub LoadAdminList()

        'load Profile names into the collaboration Profile list box
        Dim strSelection As String

        ' BeginUpdate and EndUpdate suppress redrawing while the list is cleared and refilled.
        lstAdminList.BeginUpdate()

        lstAdminList.Items.Clear()

        Dim lstProfiles As IList = g_colProfiles.getProfileNameList()

        For Each strSelection In lstProfiles
            Dim varSelection As String = strSelection
            lstAdminList.Items.Add(varSelection)
        Next

        lstAdminList.EndUpdate()

    End Sub


    Private Sub BtnRmv_Click(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) _
                   Handles btnRemove.Click

        If lstAdminList.SelectedIndex = -1 Then

            MsgBox(g_colUITextValues.getTextString("strSlctRmvItm").ToString, MsgBoxStyle.Information, _
                                    g_colUITextValues.getTextString("strMsgTtl").ToString)

        Else
            'make sure at least one entry is kept
            If lstAdminList.Items.Count = 1 Then

                ' Deleting is refused when only one row is left, so the collection never drops
                ' below one profile; the message joins two localized strings with a newline.
                MsgBox(g_colUITextValues.getTextString("strMntnOneItm").ToString & vbNewLine & g_colUITextValues.getTextString("strAddDlt").ToString, MsgBoxStyle.Information, _
                                    g_colUITextValues.getTextString("strMsgTtl").ToString)
            Else
                ' The profile is deleted by its displayed name, not by index.
                g_colProfiles.deleteProfile(lstAdminList.SelectedItem.ToString, True)

                LoadAdminList()
            End If

            ' In both branches the first profile becomes current, which exists because at least
            ' one entry is always kept.
            g_objCurrentProfile = g_colProfiles.getProfileByIndex(0)
        End If

    End Sub

    Private Sub BtnNew_Click(ByVal sender As System.Object, _
               ByVal e As System.EventArgs) _
               Handles btnNew.Click

        ' A new entry starts from the template profile, not a copy of an existing one.
        g_objCurrentProfile = g_colProfiles.getProfileTemplate()        'set current profile to the template profile

        g_objCurrentProfile.Action = 0                                  'set Action to signal a new entry
        CSPSetUp()                                                      'retrieve user entered data from CSP form

        ' If entry was cancelled, the first profile with Action 2 is restored so that the template
        ' is not left current.
        If g_Cancel Then
            g_objCurrentProfile = g_colProfiles.getProfileByIndex(0)    'current profile is the first entry
            g_objCurrentProfile.Action = 2
        End If

        LoadAdminList()                                                 'load the Admin list

    End Sub

    Private Sub frmAdminSetup_Load(ByVal sender As Object, _
                      ByVal e As EventArgs) Handles Me.Load

        ' When UseINI is "1" the designer captions stay; otherwise every caption comes from the UI
        ' text collection.
        If g_Parameters.UseINI <> "1" Then
            Me.Text = g_colUITextValues.getTextString("frmAdminStUpTitle").ToString

            lblSelectNew.Text = g_colUITextValues.getTextString("SetupAccountsSelectNew").ToString
            lblSelectEdit.Text = g_colUITextValues.getTextString("SetupAccountsSelectEdit").ToString
            lblSelectRemove.Text = g_colUITextValues.getTextString("SetupAccountsSelectRemove").ToString

            btnNew.Text = g_colUITextValues.getTextString("SetupAccountsNew")
            btnEdit.Text = g_colUITextValues.getTextString("SetupAccountsEdit")
            btnRemove.Text = g_colUITextValues.getTextString("SetupAccountsRemove")
            btnDone.Text = g_colUITextValues.getTextString("SetupAccountsDone")
        End If

        '   If .Images folder is present, use the ca32x32x256.ico file in .Images as the form Icon.

        If Dir$(g_DataFolder & "\images\ca32x32x256.ico") <> "" Then
            ' Dir$ returns an empty string for a missing file, so the icon is replaced only when
            ' the file exists.
            Me.Icon = New Drawing.Icon(g_DataFolder & "\images\ca32x32x256.ico")
        End If

        LoadAdminList()                                                 'load the Admin list

        ' ShwPrflOptnChkBx must hold a number; with 1 the box starts checked, so Done changes
        ' nothing unless the user unchecks it.
        If CInt(g_Parameters.ShwPrflOptnChkBx) = 1 Then
            chkProfileOption.Visible = True
            chkProfileOption.Text = g_Parameters.PrflOptnChkBxLbl
            chkProfileOption.CheckState = CheckState.Checked
        Else
            chkProfileOption.Visible = False
        End If

        ' Only New and Remove depend on g_RegMode; Edit stays enabled in every mode.
        btnNew.Enabled = g_RegMode
        btnRemove.Enabled = g_RegMode

    End Sub
End Class
