' Routes Click events from Office command bar buttons to the add-in's button handling. Command bar
' buttons 0 to 6 pass their own button number and the clicked control's InstanceId to HndlBtnClck,
' and the register button goes to HndlRgstrBtn. The mail group (10 to 16) and the appointment
' group (20 to 26) map to the same button numbers 0 to 6. Each first opens a new mail or
' appointment item, unless that button's type in CBButtonArray is 3 or 4. It then passes the new
' item's instance id, or 0, to HndlBtnClck. No handler sets CancelDefault.
Option Compare Text
Option Explicit On

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop

Module modButtons
    Private Const modButtons_marker As String = "^*|modButtons.vb,$Revision: 7 $,$Date: 9/05/13 10:21p $|"

#Region "Buttons"

    ''' <summary>
    ''' Only WithEvents fields get Click handlers. The numbering skips 7 to 9 and 17 to 19, and the
    ''' last digit of each field name is the button number passed to HndlBtnClck.
    ''' </summary>
    Friend WithEvents oBtn0 As CommandBarButton
    Friend WithEvents oBtn1 As CommandBarButton
    Friend WithEvents oBtn2 As CommandBarButton
    Friend WithEvents oBtn3 As CommandBarButton
    Friend WithEvents oBtn4 As CommandBarButton
    Friend WithEvents oBtn5 As CommandBarButton
    Friend WithEvents oBtn6 As CommandBarButton
    Friend WithEvents oRegBtn As CommandBarButton
    Friend WithEvents oBtn10 As CommandBarButton
    Friend WithEvents oBtn11 As CommandBarButton
    Friend WithEvents oBtn12 As CommandBarButton
    Friend WithEvents oBtn13 As CommandBarButton
    Friend WithEvents oBtn14 As CommandBarButton
    Friend WithEvents oBtn15 As CommandBarButton
    Friend WithEvents oBtn16 As CommandBarButton
    Friend WithEvents oBtn20 As CommandBarButton
    Friend WithEvents oBtn21 As CommandBarButton
    Friend WithEvents oBtn22 As CommandBarButton
    Friend WithEvents oBtn23 As CommandBarButton
    Friend WithEvents oBtn24 As CommandBarButton
    Friend WithEvents oBtn25 As CommandBarButton
    Friend WithEvents oBtn26 As CommandBarButton
    ''' <summary>
    ''' These five are plain fields rather than WithEvents, so a click on a button stored here
    ''' reaches no handler in this module.
    ''' </summary>
    Friend oBtn100 As CommandBarButton = Nothing
    Friend oBtn101 As CommandBarButton = Nothing
    Friend oBtn102 As CommandBarButton = Nothing
    Friend oBtn103 As CommandBarButton = Nothing
    Friend oBtn104 As CommandBarButton = Nothing

#Region "Command Bar"

    ''' <summary>
    ''' Every HndlBtnClck call in this module passes an empty string as the third argument. Here the
    ''' id is the InstanceId of the control Office passed in.
    ''' </summary>
    Friend Sub oBtn0_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn0.Click
        HndlBtnClck(0, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn1_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn1.Click
        HndlBtnClck(1, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn2_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn2.Click
        HndlBtnClck(2, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn3_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn3.Click
        HndlBtnClck(3, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn4_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn4.Click
        HndlBtnClck(4, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn5_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn5.Click
        HndlBtnClck(5, Ctrl.InstanceId, "")
    End Sub

    Friend Sub oBtn6_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn6.Click
        HndlBtnClck(6, Ctrl.InstanceId, "")
    End Sub

    ''' <summary>
    ''' Registration has its own handler and passes no button number or InstanceId.
    ''' </summary>
    Friend Sub oRegBtn_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oRegBtn.Click
        HndlRgstrBtn()
    End Sub

#End Region

#Region "Mail Ribbon"

    ''' <summary>
    ''' The group digit is dropped. oBtn10 calls CreateMailItem(0) and HndlBtnClck(0, ...), the same
    ''' button number oBtn0 uses, but the id comes from the new mail item rather than from Ctrl.
    ''' </summary>
    Friend Sub oBtn10_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn10.Click
        Dim InstanceID As Integer

        InstanceID = CreateMailItem(0)
        HndlBtnClck(0, InstanceID, "")
    End Sub

    Friend Sub oBtn11_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn11.Click
        Dim InstanceID As Integer

        InstanceID = CreateMailItem(1)
        HndlBtnClck(1, InstanceID, "")
    End Sub

    Friend Sub oBtn12_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn12.Click
        Dim InstanceID As Integer

        InstanceID = CreateMailItem(2)
        HndlBtnClck(2, InstanceID, "")
    End Sub

    Friend Sub oBtn13_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn13.Click
        Dim InstanceID As Integer

        InstanceID = CreateMailItem(3)
        HndlBtnClck(3, InstanceID, "")
    End Sub

    Friend Sub oBtn14_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn14.Click
        Dim InstanceID As Integer

        InstanceID = CreateMailItem(4)
        HndlBtnClck(4, InstanceID, "")
    End Sub

    Friend Sub oBtn15_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn15.Click
        Dim InstanceID As Integer

        InstanceID = CreateMailItem(5)
        HndlBtnClck(5, InstanceID, "")
    End Sub

    Friend Sub oBtn16_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn16.Click
        Dim InstanceID As Integer

        InstanceID = CreateMailItem(6)
        HndlBtnClck(6, InstanceID, "")
    End Sub

    ''' <summary>
    ''' Returns 0 without creating anything when the button's type is 3 or 4. Otherwise it opens a
    ''' new mail item and returns the id that RbnHndlr.getMailInstanceID gives for it. For example,
    ''' if CBButtonArray(CBB_INDX_TYP, 2) holds 4, clicking oBtn12 leads to HndlBtnClck(2, 0, "").
    ''' </summary>
    Private Function CreateMailItem(BtnNmbr As Integer) As Integer
        Dim oMailItem As Outlook.MailItem
        Dim InstanceID As Integer

        ' Or evaluates both comparisons, so CInt runs twice. An entry that cannot convert to
        ' Integer throws InvalidCastException before any item is created.
        If CInt(CBButtonArray(CBB_INDX_TYP, BtnNmbr)) = 4 Or CInt(CBButtonArray(CBB_INDX_TYP, BtnNmbr)) = 3 Then Return 0
        oMailItem = m_oApp.CreateItem(Outlook.OlItemType.olMailItem)
        ' Display comes before the id lookup, so the item's window is already open when RbnHndlr
        ' receives the item.
        oMailItem.Display()
        InstanceID = RbnHndlr.getMailInstanceID(oMailItem)
        Return InstanceID
    End Function

#End Region

#Region "Appointment Ribbon"

    ''' <summary>
    ''' Follows the mail group pattern: oBtn20 to oBtn26 map to button numbers 0 to 6, but open an
    ''' appointment instead of a mail item.
    ''' </summary>
    Friend Sub oBtn20_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn20.Click
        Dim InstanceID As Integer

        InstanceID = CreateAppointmentItem(0)
        HndlBtnClck(0, InstanceID, "")
    End Sub

    Friend Sub oBtn21_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn21.Click
        Dim InstanceID As Integer

        InstanceID = CreateAppointmentItem(1)
        HndlBtnClck(1, InstanceID, "")
    End Sub

    Friend Sub oBtn22_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn22.Click
        Dim InstanceID As Integer

        InstanceID = CreateAppointmentItem(2)
        HndlBtnClck(2, InstanceID, "")
    End Sub

    Friend Sub oBtn23_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn23.Click
        Dim InstanceID As Integer

        InstanceID = CreateAppointmentItem(3)
        HndlBtnClck(3, InstanceID, "")
    End Sub

    Friend Sub oBtn24_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn24.Click
        Dim InstanceID As Integer

        InstanceID = CreateAppointmentItem(4)
        HndlBtnClck(4, InstanceID, "")
    End Sub

    Friend Sub oBtn25_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn25.Click
        Dim InstanceID As Integer

        InstanceID = CreateAppointmentItem(5)
        HndlBtnClck(5, InstanceID, "")
    End Sub

    Friend Sub oBtn26_Click1(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles oBtn26.Click
        Dim InstanceID As Integer

        InstanceID = CreateAppointmentItem(6)
        HndlBtnClck(6, InstanceID, "")
    End Sub

    ''' <summary>
    ''' Mirrors CreateMailItem with the same type 3 and 4 check, but creates an appointment item and
    ''' asks RbnHndlr.getAppointmentInstanceID for its id. The new item is not put into an
    ''' appointment slot here.
    ''' </summary>
    Private Function CreateAppointmentItem(BtnNmbr As Integer) As Integer
        Dim oAppointmentItem As Outlook.AppointmentItem
        Dim InstanceID As Integer

        If CInt(CBButtonArray(CBB_INDX_TYP, BtnNmbr)) = 4 Or CInt(CBButtonArray(CBB_INDX_TYP, BtnNmbr)) = 3 Then Return 0
        oAppointmentItem = m_oApp.CreateItem(Outlook.OlItemType.olAppointmentItem)
        oAppointmentItem.Display()
        InstanceID = RbnHndlr.getAppointmentInstanceID(oAppointmentItem)
        Return InstanceID
    End Function

#End Region

#End Region

End Module
