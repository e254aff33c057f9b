' Builds the legacy Office command bars for Outlook version 12 or lower and fills them with
' caption buttons. Each button is described by a column of CBButtonArray, and every OnAction is
' "!<progId>". AddCmdBr and AddCmdBtns serve item windows: AddBtn adds each button and records its
' InstanceId, keyed by the window index, in g_WndwIndx and g_BtnInstncMlItm. AddCmdBrExpl serves
' the main window. It builds one group per item class through AddCstmBrExpl, AddCmdBtnsExpl and
' AddBtnExpl, and SetBtn stores the resulting buttons in the module-level slots. The shared flag
' g_BgnGrp marks where a new button group starts, and the two Reset routines later reapply
' visibility to bars that already exist.
Option Compare Text
Option Explicit On
Option Strict On

Imports Microsoft.Office.Interop.Outlook
Imports CysaNex.CollaborationAddin.basOutlook
Imports CysaNex.CollaborationAddin.modButtons

Module mdlCmdBarFunctions
    Const mdlCmdBarFunctions_marker As String = "^*|mdlCmdBarFunctions.vb,$Revision: 28 $,$Date: 8/24/14 9:01a $|"
    ''' <summary>
    ''' Set to True by AddCstmBrExpl before a group's label and again before its first button.
    ''' AddBtnExpl copies it into BeginGroup and then clears it, so only the next button added after
    ''' each set starts a separator group.
    ''' </summary>
    Friend g_BgnGrp As Boolean

    ''' <summary>
    ''' Gets or creates the named bar and fills it with buttons. When g_CntrlBtn is set, buttons are
    ''' added only in the call that first creates the popup tagged RENRAVELCollabCntrl; a later call
    ''' for the same bar only makes it visible again, so buttons are not duplicated. Any exception
    ''' is swallowed, leaving whatever was built before it.
    ''' </summary>
    Public Sub AddCmdBr(ByVal CmdBrs As Microsoft.Office.Core.CommandBars, ByVal ThisCmdBrNm As String, _
                        ByVal MlItmIndx As Integer, ByVal ThsHndl As Long, ByVal ItmCls As OlObjectClass)

        Dim MyCmdBr As Microsoft.Office.Core.CommandBar = Nothing
        Dim MyNewBar As Microsoft.Office.Core.CommandBar = Nothing
        Dim MyCntrlBtn As Microsoft.Office.Core.CommandBarControl
        Dim MyCmdBrNm As String = ""
        Dim MyWndwHndlMnu As String = ""

        Try
            Try
                ' CommandBars.Item throws for an unknown name, so the Catch is the not-found path.
                ' It adds a new top-docked bar that is not a menu bar and is temporary.
                MyCmdBr = CmdBrs.Item(ThisCmdBrNm)
            Catch
                MyCmdBr = CmdBrs.Add(ThisCmdBrNm, Microsoft.Office.Core.MsoBarPosition.msoBarTop, False, True)
                MyCmdBr.Enabled = True
            End Try
            If g_CntrlBtn Then
                MyCntrlBtn = MyCmdBr.FindControl(, , "RENRAVELCollabCntrl", , )
                If MyCntrlBtn Is Nothing Then
                    MyCntrlBtn = MyCmdBr.Controls.Add(Type:=Microsoft.Office.Core.MsoControlType.msoControlPopup, _
                                                      Temporary:=True)

                    With MyCntrlBtn
                        .Enabled = True
                        .Tag = "RENRAVELCollabCntrl"
                        .Caption = g_Parameters.CntrlBtnCptn
                        .TooltipText = g_Parameters.CntrlBtnTltp
                        ' A nonzero handle is passed on to AddBtn as WrdHndl; with that handle the
                        ' popup itself gets no OnAction.
                        If ThsHndl = 0 Then
                            .OnAction = "!<" & m_olProgId & ">"
                        End If
                    End With
                    ' The popup must exist first, because AddBtn looks it up by this same tag and
                    ' adds no button when it is missing.
                    AddCmdBtns(CmdBrs, ThisCmdBrNm, MlItmIndx, ThsHndl, ItmCls)
                    MyCntrlBtn.Visible = True
                End If
            Else
                ' Without the popup, AddBtn puts the buttons straight on the bar and reuses any
                ' button that already has the same JCSCBB tag.
                AddCmdBtns(CmdBrs, ThisCmdBrNm, MlItmIndx, ThsHndl, ItmCls)
            End If
            MyCmdBr.Visible = True
        Catch myException As System.Exception
            'do nothing
        Finally
            MyCntrlBtn = Nothing
            MyCmdBr = Nothing
        End Try
    End Sub
    
    ''' <summary>
    ''' Acts only when the version is 12 or lower and CBExplr is "1". If no bar named ThsCmdBrNm
    ''' exists, it creates a separate bar with the suffix Eml, Apt or Cstm for each group that has
    ''' any button, each with its own popup tag. If the bar exists, all groups go into it under the
    ''' shared RENRAVELCollabCntrl popup, gated by the CalendarHome/InboxHome and ExplorerCustom
    ''' settings.
    ''' </summary>
    Friend Sub AddCmdBrExpl(ByVal CmdBrs As Microsoft.Office.Core.CommandBars, ByVal ThsCmdBrNm As String)

        Dim MyCntrlBtn As Microsoft.Office.Core.CommandBarControl
        Dim MyCmdBr As Microsoft.Office.Core.CommandBar
        Dim CntrlNm As String = ""
        Dim CmdBrNm As String = ""
        Dim MyNewBar As Microsoft.Office.Core.CommandBar = Nothing
        Dim BtnCls As Microsoft.Office.Core.CommandBarButton
        Dim lngExpList As Long
        Dim thsGrp, thsGrpLbl, thsCntrl, thsCmdBr As String

        With g_Parameters
            If g_OLVrsn <= 12 And .CBExplr = "1" Then
                thsCmdBr = ThsCmdBrNm

                ' Explorer
                thsGrp = ThsCmdBrNm
                thsGrpLbl = ThsCmdBrNm
                thsCntrl = "RENRAVELCollabCntrl"

                ' Item raises an error for a missing name. Resume Next leaves MyCmdBr as Nothing,
                ' and that selects the create branch. Any later error jumps to L0, which only
                ' clears references.
                On Error Resume Next
                MyCmdBr = CmdBrs.Item(ThsCmdBrNm)
                On Error GoTo L0

                If MyCmdBr Is Nothing Then
                    ' The group numbers 1, 2 and 4 are also passed as Shw. AddBtnExpl tests them
                    ' as bits for the label button: 1 for mail, 2 for appointment, 4 for explorer.
                    If blnAnyBtnInGroup(1) Then
                        MyCmdBr = CmdBrs.Add(ThsCmdBrNm & "Eml", Microsoft.Office.Core.MsoBarPosition.msoBarTop, False, True)
                        MyCmdBr.Enabled = True
                        ' These bars stay hidden while g_ShowProfileBtn is True.
                        ' ResetExplrCmdBarBtns later toggles the same three suffixed names.
                        MyCmdBr.Visible = Not (g_ShowProfileBtn)
                        AddCstmBrExpl(MyCmdBr, _
                                      "RENRAVELCollabCntrlEml", _
                                      .Group1Label, _
                                      "These buttons open an Email", OlObjectClass.olMail, 1, oBtn100, 100)
                    End If

                    If blnAnyBtnInGroup(2) Then
                        MyCmdBr = CmdBrs.Add(ThsCmdBrNm & "Apt", Microsoft.Office.Core.MsoBarPosition.msoBarTop, False, True)
                        MyCmdBr.Enabled = True
                        MyCmdBr.Visible = Not (g_ShowProfileBtn)
                        AddCstmBrExpl(MyCmdBr, _
                                      "RENRAVELCollabCntrlApt", _
                                      .Group2Label, _
                                      "These buttons open an Appointment", OlObjectClass.olAppointment, 2, oBtn101, 101)
                    End If

                    If blnAnyBtnInGroup(4) Then
                        MyCmdBr = CmdBrs.Add(ThsCmdBrNm & "Cstm", Microsoft.Office.Core.MsoBarPosition.msoBarTop, False, True)
                        MyCmdBr.Enabled = True
                        MyCmdBr.Visible = Not (g_ShowProfileBtn)
                        AddCstmBrExpl(MyCmdBr, _
                                      "RENRAVELCollabCntrlCstm", _
                                      .Group3Label, _
                                      "", OlObjectClass.olExplorer, 4, oBtn102, 102)
                    End If
                Else    ' if there already exists a Add-In bar, use the existing one to make sure that legacy Add-In is also handled
                    ' On a reused bar every group shares the RENRAVELCollabCntrl popup. AddCntrl
                    ' creates it at most once, and each group's label and buttons are appended to
                    ' it. Groups 1 and 2 are both gated by the same CalendarHome plus InboxHome
                    ' sum.
                    If CInt(.CalendarHome) + CInt(.InboxHome) > 0 Then
                        If blnAnyBtnInGroup(1) Then
                            AddCstmBrExpl(MyCmdBr, _
                                          "RENRAVELCollabCntrl", _
                                          .Group1Label, _
                                          "These buttons open an Email", OlObjectClass.olMail, 1, oBtn100, 100)
                        End If
                    End If

                    If CInt(.CalendarHome) + CInt(.InboxHome) > 0 Then
                        If blnAnyBtnInGroup(2) Then
                            AddCstmBrExpl(MyCmdBr, _
                                          "RENRAVELCollabCntrl", _
                                          .Group2Label, _
                                          "These buttons open an Appointment", OlObjectClass.olAppointment, 2, oBtn101, 101)
                        End If
                    End If

                    If CInt(.ExplorerCustom) > 0 Then
                        If blnAnyBtnInGroup(4) Then
                            AddCstmBrExpl(MyCmdBr, _
                                          "RENRAVELCollabCntrl", _
                                          .Group3Label, _
                                          "", OlObjectClass.olExplorer, 4, oBtn102, 102)
                        End If
                    End If
                End If
            End If
        End With

' Reached both on normal completion and from any error after the lookup; errors while clearing
' references are ignored.
L0:     On Error Resume Next

        MyCntrlBtn = Nothing
        MyCmdBr = Nothing

    End Sub

    ''' <summary>
    ''' Adds one group to a bar. It first adds the popup if g_CntrlBtn is set, then a disabled
    ''' caption button that serves as the group label and is returned through oBtn, then the
    ''' configured buttons for ThsItmTyp.
    ''' </summary>
    Friend Sub AddCstmBrExpl(ByVal MyCmdBr As Microsoft.Office.Core.CommandBar, _
                                   ByVal ThsCntrlNm As String, _
                                   ByVal GrpLbl As String, _
                                   ByVal TlTp As String, _
                                   ByVal ThsItmTyp As OlObjectClass, _
                                   ByVal Shw As Integer, ByRef oBtn As Microsoft.Office.Core.CommandBarButton, ByVal BtnIndx As Integer)

        If g_CntrlBtn Then
            AddCntrl(MyCmdBr, ThsCntrlNm)
        End If

        ' The first True makes the label start a new group. AddBtnExpl clears the flag, so setting
        ' it again makes the first configured button start a second group right under the disabled
        ' label.
        g_BgnGrp = True
        Dim localoBtn As Microsoft.Office.Core.CommandBarButton = AddBtnExpl(BtnIndx, MyCmdBr, ThsCntrlNm, ThsItmTyp, GrpLbl, TlTp, 0, Shw)
        localoBtn.Enabled = False
        oBtn = localoBtn
        g_BgnGrp = True

        AddCmdBtnsExpl(MyCmdBr, ThsCntrlNm, ThsItmTyp)

    End Sub

    ''' <summary>
    ''' Walks every CBButtonArray column from 0 to g_Max_Btn_Indx and adds a button for each column
    ''' whose show value is above 0. Because each index is within range, AddBtnExpl replaces the
    ''' default type 4 and show bits 1 passed here with that column's own values.
    ''' </summary>
    Public Sub AddCmdBtnsExpl(ByVal MyCmdBr As Microsoft.Office.Core.CommandBar, _
                          ByVal ThsCntrlNm As String, _
                          ByVal ItmCls As OlObjectClass)

        Dim i As Integer
        Dim MyCmdBtn As Microsoft.Office.Core.CommandBarButton


        For i = 0 To g_Max_Btn_Indx
            If CInt(CBButtonArray(CBB_INDX_SHW_BTN, i)) > 0 Then
                MyCmdBtn = AddBtnExpl(i, MyCmdBr, ThsCntrlNm, ItmCls, , , 4, 1)
                SetBtn(i, MyCmdBtn, ItmCls)
            End If
            MyCmdBtn = Nothing
        Next i
    End Sub

    ''' <summary>
    ''' Stores a button in the fixed slot for its class and index: mail goes to oBtn10–oBtn16,
    ''' appointment to oBtn20–oBtn26, explorer to oBtn0–oBtn6. An index above 6, any other class, or
    ''' a Nothing button leaves every slot unchanged.
    ''' </summary>
    Friend Sub SetBtn(ByVal BtnIndx As Integer, ByVal ThsBtn As Microsoft.Office.Core.CommandBarButton, ByVal ItmCls As OlObjectClass)


        If Not ThsBtn Is Nothing Then
            If ItmCls = OlObjectClass.olMail Then
                Select Case BtnIndx
                    Case 0
                        oBtn10 = ThsBtn
                    Case 1
                        oBtn11 = ThsBtn
                    Case 2
                        oBtn12 = ThsBtn
                    Case 3
                        oBtn13 = ThsBtn
                    Case 4
                        oBtn14 = ThsBtn
                    Case 5
                        oBtn15 = ThsBtn
                    Case 6
                        oBtn16 = ThsBtn
                End Select
            ElseIf ItmCls = OlObjectClass.olAppointment Then
                Select Case BtnIndx
                    Case 0
                        oBtn20 = ThsBtn
                    Case 1
                        oBtn21 = ThsBtn
                    Case 2
                        oBtn22 = ThsBtn
                    Case 3
                        oBtn23 = ThsBtn
                    Case 4
                        oBtn24 = ThsBtn
                    Case 5
                        oBtn25 = ThsBtn
                    Case 6
                        oBtn26 = ThsBtn
                End Select
            ElseIf ItmCls = OlObjectClass.olExplorer Then
                Select Case BtnIndx
                    Case 0
                        ' Explorer buttons share oBtn0–oBtn6 with AddCmdBtns, so the slot holds
                        ' whichever button was assigned last.
                        oBtn0 = ThsBtn
                    Case 1
                        oBtn1 = ThsBtn
                    Case 2
                        oBtn2 = ThsBtn
                    Case 3
                        oBtn3 = ThsBtn
                    Case 4
                        oBtn4 = ThsBtn
                    Case 5
                        oBtn5 = ThsBtn
                    Case 6
                        oBtn6 = ThsBtn
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the configured buttons to the named bar through AddBtn and keeps them in oBtn0–oBtn6
    ''' whatever ItmCls is. It then adds an Activate button when the registration or licence
    ''' condition below holds.
    ''' </summary>
    Friend Sub AddCmdBtns(ByVal CmdBrs As Microsoft.Office.Core.CommandBars, _
                          ByVal ThisCmdBrNm As String, _
                          ByVal MlItmIndx As Integer, _
                          ByVal WrdHndl As Long, _
                          ByVal ItmCls As OlObjectClass)

        Dim i As Integer

        For i = 0 To g_Max_Btn_Indx
            If CInt(CBButtonArray(CBB_INDX_SHW_BTN, i)) > 0 Then
                ' Only indexes 0 to 6 have a case, so a shown column beyond 6 gets no button,
                ' because AddBtn is called only inside the cases.
                Select Case i
                    Case 0
                        oBtn0 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, i), i, CBButtonArray(CBB_INDX_TLTP, i), NumericOnly(CBButtonArray(CBB_INDX_TYP, i)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, i)), ItmCls)
                    Case 1
                        oBtn1 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, i), i, CBButtonArray(CBB_INDX_TLTP, i), NumericOnly(CBButtonArray(CBB_INDX_TYP, i)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, i)), ItmCls)
                    Case 2
                        oBtn2 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, i), i, CBButtonArray(CBB_INDX_TLTP, i), NumericOnly(CBButtonArray(CBB_INDX_TYP, i)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, i)), ItmCls)
                    Case 3
                        oBtn3 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, i), i, CBButtonArray(CBB_INDX_TLTP, i), NumericOnly(CBButtonArray(CBB_INDX_TYP, i)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, i)), ItmCls)
                    Case 4
                        oBtn4 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, i), i, CBButtonArray(CBB_INDX_TLTP, i), NumericOnly(CBButtonArray(CBB_INDX_TYP, i)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, i)), ItmCls)
                    Case 5
                        oBtn5 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, i), i, CBButtonArray(CBB_INDX_TLTP, i), NumericOnly(CBButtonArray(CBB_INDX_TYP, i)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, i)), ItmCls)
                    Case 6
                        oBtn6 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, i), i, CBButtonArray(CBB_INDX_TLTP, i), NumericOnly(CBButtonArray(CBB_INDX_TYP, i)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, i)), ItmCls)
                End Select
            End If
        Next i

        ' Whole days from now to the licence expiry date, as counted by DateDiff("d"). For
        ' example, an expiry ten days ahead gives 10, and a date already passed gives a negative
        ' number. CDate throws if LcnsExprtnDt is not a date.
        Dim lngExpList As Long = DateDiff("d", Now, CDate(g_Parameters.LcnsExprtnDt))

        ' And binds tighter than Or. The Activate button is therefore added when g_RegMode is
        ' False, or when AnlLcns is 1 and expiry is under 31 days away: 10 days left qualifies, 40
        ' does not.
        If (g_RegMode = False) Or NumericOnly(g_Parameters.AnlLcns) = 1 And lngExpList < 31 Then
            ' Index g_Max_Btn_Indx + 1 gives it a JCSCBB tag that no configured button uses. Type
            ' 0 keeps its id out of g_WndwIndx.
            oRegBtn = AddBtn(CmdBrs, ThisCmdBrNm, "Activate", g_Max_Btn_Indx + 1, "Activate this Collaboration Addin", 0, MlItmIndx, WrdHndl, 0, ItmCls)
        End If
    End Sub

    ''' <summary>
    ''' Adds the popup tagged ThsCntrlNm only if the bar has no control with that tag yet, so
    ''' calling it once per group on a shared bar creates a single popup.
    ''' </summary>
    Public Sub AddCntrl(ByVal MyCmdBr As Microsoft.Office.Core.CommandBar, ByVal ThsCntrlNm As String)
        Dim MyCntrlBtn As Microsoft.Office.Core.CommandBarControl

        MyCntrlBtn = MyCmdBr.FindControl(, , ThsCntrlNm, , )
        If MyCntrlBtn Is Nothing Then
            MyCntrlBtn = MyCmdBr.Controls.Add(Type:=Microsoft.Office.Core.MsoControlType.msoControlPopup, Temporary:=True)

            With MyCntrlBtn
                .Enabled = True
                .Tag = ThsCntrlNm
                .Caption = g_Parameters.CntrlBtnCptn
                .TooltipText = g_Parameters.CntrlBtnTltp
                .OnAction = "!<" & m_olProgId & ">"
                .Visible = Not (g_ShowProfileBtn)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Returns the button for a group's label or for one configured button. It returns Nothing when
    ''' ShwBtnCls does not enable MyItmCls, when a type-1 button would go on an appointment bar, or
    ''' when the popup is missing. For an index within the array, that column's caption, tooltip,
    ''' type and show bits replace the arguments passed in.
    ''' </summary>
    Public Function AddBtnExpl(ByVal BtnIndx As Integer, _
                               ByVal MyCmdBr As Microsoft.Office.Core.CommandBar, _
                               ByVal ThsCntrlNm As String, _
                                   ByVal MyItmCls As OlObjectClass, _
                                   Optional ByVal Cptn As String = "", _
                                   Optional ByVal TlTp As String = "", _
                                   Optional ByVal MyBtnTyp As Integer = 4, _
                                   Optional ByVal ShwBtnCls As Integer = 1 _
                                   ) As Microsoft.Office.Core.CommandBarButton
        'popup btn on cnt button in UC Collab cmd Bar

        Dim MyBtn As Microsoft.Office.Core.CommandBarButton = Nothing
        If BtnIndx <= g_Max_Btn_Indx Then
            Cptn = CBButtonArray(CBB_INDX_CPTN, BtnIndx)
            TlTp = CBButtonArray(CBB_INDX_TLTP, BtnIndx)
            MyBtnTyp = NumericOnly(CBButtonArray(CBB_INDX_TYP, BtnIndx))
            ShwBtnCls = NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, BtnIndx))
        End If
        Dim MyItmNm As String = ""
        ' The class suffix keeps tags unique across the three main-window bars; for example, index
        ' 2 on the appointment bar is tagged JCSCBB2Apt. Any other class gets no suffix.
        Select Case MyItmCls
            Case OlObjectClass.olAppointment
                MyItmNm = "Apt"
            Case OlObjectClass.olMail
                MyItmNm = "Eml"
            Case OlObjectClass.olExplorer
                MyItmNm = "Expl"
        End Select
        AddBtnExpl = Nothing
        ' GoTo L0 skips the final assignment, so the function returns the Nothing set just above.
        If MyItmCls = OlObjectClass.olAppointment And MyBtnTyp = 1 Then 'btn not for popup menu on Appointment
            GoTo L0
        End If
        ' ShwBtnCls is a bit set: 1 for mail, 2 for appointment, 4 for explorer. For example, 5
        ' shows the button on the mail and explorer bars but not on the appointment bar.
        If ((ShwBtnCls And 1) > 0 And MyItmCls = OlObjectClass.olMail) Or ((ShwBtnCls And 2) > 0 And MyItmCls = OlObjectClass.olAppointment) Or ((ShwBtnCls And 4) > 0 And MyItmCls = OlObjectClass.olExplorer) Then
            Dim MyCntrlBtn As Microsoft.Office.Core.CommandBarPopup
            Dim blnBtnAdd As Boolean = False
            If g_CntrlBtn Then
                Dim oCBP As Microsoft.Office.Core.CommandBarPopup
                'Control within Collaboration bar
                oCBP = CType(MyCmdBr.FindControl(, , ThsCntrlNm, , ), Microsoft.Office.Core.CommandBarPopup)

                ' If the popup is not found, no button is added and the function returns Nothing.
                If Not IsNothing(oCBP) Then
                    MyBtn = CType(oCBP.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True), Microsoft.Office.Core.CommandBarButton)
                    blnBtnAdd = True
                Else
                End If
            Else    ' Outlook 2010
                ' Without the popup the button sits directly on the bar. A button that already
                ' carries this tag is returned as it is after the message, and none of its
                ' properties are set again.
                MyBtn = CType(MyCmdBr.FindControl(, , "JCSCBB" & BtnIndx & MyItmNm, , ), Microsoft.Office.Core.CommandBarButton)
                If MyBtn Is Nothing Then
                    MyBtn = CType(MyCmdBr.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True), Microsoft.Office.Core.CommandBarButton)
                    blnBtnAdd = True
                Else
                    MsgBox("shouldn't found the button")
                End If

            End If

            If blnBtnAdd Then
                With MyBtn
                    .Caption = " " & Cptn & " "
                    .Enabled = True
                    .Style = Microsoft.Office.Core.MsoButtonStyle.msoButtonCaption
                    .Tag = "JCSCBB" & CStr(BtnIndx) & MyItmNm
                    .TooltipText = TlTp
                    .OnAction = "!<" & m_olProgId & ">"
                    .Visible = True
                    ' Only the first button added after g_BgnGrp is set gets a separator.
                    .BeginGroup = g_BgnGrp
                    g_BgnGrp = False
                End With
            End If
        End If
        AddBtnExpl = MyBtn
L0:

        On Error Resume Next
        MyBtn = Nothing
        MyCmdBr = Nothing

    End Function

    ''' <summary>
    ''' Adds one caption button to the named bar for an item window and records its InstanceId
    ''' against the window index MlItmIndx, so that window's buttons can be matched later. It
    ''' returns Nothing if the bar does not exist or if a type-1 button would go on an appointment.
    ''' If the popup is missing, MyBtn stays Nothing and the InstanceId lines raise an error that
    ''' jumps to L1, which also returns Nothing.
    ''' </summary>
    Friend Function AddBtn(ByVal CmdBrs As Microsoft.Office.Core.CommandBars, _
                           ByVal ThisCmdBrNm As String, _
                           ByVal Cptn As String, _
                           ByVal BtnIndx As Integer, _
                           ByVal TlTp As String, _
                           ByVal ThsBtnTyp As Integer, _
                           ByVal MlItmIndx As Integer, _
                           ByVal WrdHndl As Long, _
                           ByVal ShwBtnCls As Integer, _
                           ByVal MyItmCls As OlObjectClass _
                           ) As Microsoft.Office.Core.CommandBarButton
        'popup btn on cnt button in UC Collab cmd Bar

        Dim MyBtn As Microsoft.Office.Core.CommandBarButton = Nothing
        Dim Shw As Boolean = False
        Dim strError As String = ""

        ' Item raises an error for an unknown name. With Resume Next, MyCmdBr stays Nothing and
        ' the check below exits with a Nothing result.
        On Error Resume Next

        Dim MyCmdBr As Microsoft.Office.Core.CommandBar = CmdBrs.Item(ThisCmdBrNm)

        On Error GoTo L1
        If MyCmdBr Is Nothing Then
            Exit Function
        End If

        If MyItmCls = OlObjectClass.olAppointment And ThsBtnTyp = 1 Then 'the Email button type is not available for an email Meeting Request
            GoTo L1
        End If

        Dim MyCntrlBtn As Microsoft.Office.Core.CommandBarPopup
        Dim blnBtnAdd As Boolean = False

        If g_CntrlBtn Then  ' Outlook 2003 - 2007
            Dim oCBP As Microsoft.Office.Core.CommandBarPopup

            oCBP = CType(MyCmdBr.FindControl(, , "RENRAVELCollabCntrl", , ), Microsoft.Office.Core.CommandBarPopup)
            'Control within Collaboration bar
            If Not IsNothing(oCBP) Then
                MyBtn = CType(oCBP.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True), Microsoft.Office.Core.CommandBarButton)
                blnBtnAdd = True
            End If

        Else    ' Outlook 2010
            ' This tag has no class suffix. An existing button with the tag is reused with its
            ' properties untouched, but its InstanceId is still recorded below.
            MyBtn = CType(MyCmdBr.FindControl(, , "JCSCBB" & BtnIndx, , ), Microsoft.Office.Core.CommandBarButton)
            If MyBtn Is Nothing Then
                MyBtn = CType(MyCmdBr.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True), Microsoft.Office.Core.CommandBarButton)
                blnBtnAdd = True
            End If
        End If

        If blnBtnAdd Then
            With MyBtn
                .Caption = " " & Cptn & " "
                .Enabled = True
                .Style = Microsoft.Office.Core.MsoButtonStyle.msoButtonCaption
                .Tag = "JCSCBB" & CStr(BtnIndx)
                .TooltipText = TlTp
                .OnAction = "!<" & m_olProgId & ">"
                ' When CSPCstmShwBtn returns True, its Shw output decides visibility; otherwise
                ' the button is shown.
                If CSPCstmShwBtn(BtnIndx, Shw) Then
                    .Visible = Shw
                Else
                    .Visible = True
                End If
            End With
        End If

        ' With no handle, the ids of type-1 and type-2 buttons go into rows 0 and 1 of g_WndwIndx
        ' for window MlItmIndx.
        If WrdHndl = 0 And ThsBtnTyp = 1 Then
            g_WndwIndx(0, MlItmIndx) = MyBtn.InstanceId
        ElseIf WrdHndl = 0 And ThsBtnTyp = 2 Then
            g_WndwIndx(1, MlItmIndx) = MyBtn.InstanceId
        End If

        ' With handle 0 and index 3, the button id is stored at (3, MlItmIndx). Any nonzero handle
        ' is stored at (5, MlItmIndx) instead of a button id.
        If WrdHndl = 0 Then
            g_BtnInstncMlItm(BtnIndx, MlItmIndx) = MyBtn.InstanceId
        Else
            g_BtnInstncMlItm(5, MlItmIndx) = WrdHndl
        End If

        AddBtn = MyBtn
L1:
        On Error Resume Next
        MyBtn = Nothing
        MyCntrlBtn = Nothing
        MyCmdBr = Nothing

    End Function

    ''' <summary>
    ''' Applies g_ShowProfileBtn to the main window bars. For the single shared bar only its popup
    ''' is toggled; otherwise the three suffixed bars are. A missing suffixed bar is skipped and the
    ''' remaining bars are still toggled.
    ''' </summary>
    Friend Sub ResetExplrCmdBarBtns()
        Dim MyCmdBr As Microsoft.Office.Core.CommandBar
        Dim MyCntrlBtn As Microsoft.Office.Core.CommandBarControl

        With g_Parameters

            ' Uses the same version and CBExplr condition as AddCmdBrExpl, so it only looks for
            ' bars that method builds.
            If g_OLVrsn <= 12 And .CBExplr = "1" Then
                With m_olExplorer
                    Dim oCmdBars As Microsoft.Office.Core.CommandBars = .CommandBars

                    On Error Resume Next
                    ' Whether the unsuffixed bar exists tells which layout AddCmdBrExpl built: the
                    ' shared bar with one popup, or the three separate bars.
                    MyCmdBr = oCmdBars.Item(g_OECmdBrNm)
                    On Error GoTo 0

                    If Not MyCmdBr Is Nothing Then
                        ' explorer
                        MyCntrlBtn = MyCmdBr.FindControl(, , "RENRAVELCollabCntrl", , )
                        If Not MyCntrlBtn Is Nothing Then
                            MyCntrlBtn.Visible = Not (g_ShowProfileBtn)
                        End If
                    Else
                        On Error Resume Next
                        oCmdBars.Item(g_OECmdBrNm & "Apt").Visible = Not (g_ShowProfileBtn)
                        oCmdBars.Item(g_OECmdBrNm & "Eml").Visible = Not (g_ShowProfileBtn)
                        oCmdBars.Item(g_OECmdBrNm & "Cstm").Visible = Not (g_ShowProfileBtn)
                    End If
                End With
            End If
        End With

    End Sub

    ''' <summary>
    ''' Reapplies button visibility on the current inspector's bars for version 12 or lower, and
    ''' only when the bar named g_OECmdBrNm and its RENRAVELCollabCntrl popup are found. For
    ''' Word-editor mail the bars are passed to DeleteWordMailCB instead. Otherwise each JCSCBB0 to
    ''' JCSCBB(g_Max_Btn_Indx) button gets visibility from CSPCstmShwBtn, or is shown.
    ''' </summary>
    Friend Sub ResetCmdBarBtns()

        Dim MyCmdBr As Microsoft.Office.Core.CommandBar
        Dim MyCntrlBtn As Microsoft.Office.Core.CommandBarControl
        Dim MyCmdBrs As Microsoft.Office.Core.CommandBars
        Dim MyCmdBtns As Microsoft.Office.Core.CommandBarControls
        Dim MyCmdBtn As Microsoft.Office.Core.CommandBarButton = Nothing
        Dim i As Integer
        Dim Shw As Boolean

        With g_Parameters

            If g_OLVrsn <= 12 And Not IsNothing(m_olInspector) Then
                With m_olInspector
                    MyCmdBrs = m_olInspector.CommandBars
                    On Error Resume Next
                    MyCmdBr = MyCmdBrs.Item(g_OECmdBrNm)
                    On Error GoTo 0

                    If Not MyCmdBr Is Nothing Then
                        MyCntrlBtn = MyCmdBr.FindControl(, , "RENRAVELCollabCntrl", , )
                        If Not MyCntrlBtn Is Nothing Then
                            If m_olInspector.IsWordMail() Then
                                m_OutAddin.DeleteWordMailCB(MyCmdBrs)
                            Else
                                For i = 0 To g_Max_Btn_Indx
                                    ' FindControl on the CommandBars collection returns the first
                                    ' matching control across all of the inspector's bars, not
                                    ' only g_OECmdBrNm.
                                    MyCmdBtn = CType(MyCmdBrs.FindControl(, , ("JCSCBB" & CStr(i)), ), Microsoft.Office.Core.CommandBarButton)
                                    If Not MyCmdBtn Is Nothing Then
                                        If CSPCstmShwBtn(i, Shw) Then
                                            MyCmdBtn.Visible = Shw
                                        Else
                                            MyCmdBtn.Visible = True
                                        End If
                                    End If
                                Next i
                            End If
                        End If
                        ReleaseComObject(MyCmdBr)
                        ReleaseComObject(MyCmdBrs)
                        ReleaseComObject(MyCntrlBtn)
                        ReleaseComObject(MyCmdBtn)
                    End If
                End With
            End If
        End With

    End Sub

End Module
