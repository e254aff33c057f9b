' Keeps up to fifteen Outlook appointment items in fixed WithEvents slots so that their Close and
' Send events reach the add-in. GetApntmntIndx puts an item in the lowest free slot and tags the
' item with that slot number. From then on, each slot's Close handler calls HndlApntmntCls and
' each Send handler calls HndlApntmntSnd, and the slot number is the only argument that tells them
' which item fired. Close empties the slot after its handler runs, which unhooks the events and
' lets GetApntmntIndx reuse the slot. Option Compare Text makes string comparisons in this module
' ignore case.
Option Compare Text
Option Explicit On

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop

''' <summary>
''' Every member is Friend, so any code in the assembly can read or overwrite a slot directly and
''' skip the lowest-free-slot rule in GetApntmntIndx.
''' </summary>
Module modAppointmentItems
    Private Const modAppointmentItems_marker As String = "^*|modAppointmentItems.vb,$Revision: 12 $,$Date: 9/26/15 11:19p $|"

#Region "Appointment Items"

    ''' <summary>
    ''' These are slots 0 to 14. Because they are WithEvents, assigning an item wires its Close and
    ''' Send events to the matching handlers below, and assigning Nothing detaches them. A slot
    ''' holding Nothing counts as free for GetApntmntIndx.
    ''' </summary>
    Friend WithEvents m_olAppointmentItem0 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem1 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem2 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem3 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem4 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem5 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem6 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem7 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem8 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem9 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem10 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem11 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem12 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem13 As Outlook.AppointmentItem
    Friend WithEvents m_olAppointmentItem14 As Outlook.AppointmentItem

    ''' <summary>
    ''' Every Close handler uses the same order. HndlApntmntCls runs while the slot still holds the
    ''' item, and only then is the slot cleared, so GetApntmntIndx cannot give this slot to another
    ''' item until the call returns. Cancel is never set here, so this code does not stop the close.
    ''' </summary>
    Friend Sub m_olAppointmentItem0_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem0.Close
        HndlApntmntCls(0)
        m_olAppointmentItem0 = Nothing
    End Sub

    ''' <summary>
    ''' Cancel is passed on to HndlApntmntSnd. If that routine takes it by reference and sets it to
    ''' True, Outlook cancels the send. The slot is not cleared on Send, so a sent item keeps its
    ''' slot until its Close event arrives.
    ''' </summary>
    Friend Sub m_olAppointmentItem0_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem0.Send
        HndlApntmntSnd(0, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem1_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem1.Close
        HndlApntmntCls(1)
        m_olAppointmentItem1 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem1_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem1.Send
        HndlApntmntSnd(1, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem2_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem2.Close
        HndlApntmntCls(2)
        m_olAppointmentItem2 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem2_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem2.Send
        HndlApntmntSnd(2, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem3_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem3.Close
        HndlApntmntCls(3)
        m_olAppointmentItem3 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem3_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem3.Send
        HndlApntmntSnd(3, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem4_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem4.Close
        HndlApntmntCls(4)
        m_olAppointmentItem4 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem4_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem4.Send
        HndlApntmntSnd(4, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem5_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem5.Close
        HndlApntmntCls(5)
        m_olAppointmentItem5 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem5_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem5.Send
        HndlApntmntSnd(5, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem6_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem6.Close
        HndlApntmntCls(6)
        m_olAppointmentItem6 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem6_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem6.Send
        HndlApntmntSnd(6, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem7_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem7.Close
        HndlApntmntCls(7)
        m_olAppointmentItem7 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem7_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem7.Send
        HndlApntmntSnd(7, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem8_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem8.Close
        HndlApntmntCls(8)
        m_olAppointmentItem8 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem8_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem8.Send
        HndlApntmntSnd(8, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem9_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem9.Close
        HndlApntmntCls(9)
        m_olAppointmentItem9 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem9_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem9.Send
        HndlApntmntSnd(9, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem10_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem10.Close
        HndlApntmntCls(10)
        m_olAppointmentItem10 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem10_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem10.Send
        HndlApntmntSnd(10, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem11_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem11.Close
        HndlApntmntCls(11)
        m_olAppointmentItem11 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem11_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem11.Send
        HndlApntmntSnd(11, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem12_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem12.Close
        HndlApntmntCls(12)
        m_olAppointmentItem12 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem12_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem12.Send
        HndlApntmntSnd(12, Cancel)
    End Sub

    Friend Sub m_olAppointmentItem13_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem13.Close
        HndlApntmntCls(13)
        m_olAppointmentItem13 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem13_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem13.Send
        HndlApntmntSnd(13, Cancel)
    End Sub

    ''' <summary>
    ''' Slot 14 has the same pattern as the others. A sixteenth slot would need a new field, a Close
    ''' handler and a Send handler, plus a new branch in GetApntmntIndx.
    ''' </summary>
    Friend Sub m_olAppointmentItem14_Close(ByRef Cancel As Boolean) Handles m_olAppointmentItem14.Close
        HndlApntmntCls(14)
        m_olAppointmentItem14 = Nothing
    End Sub

    Friend Sub m_olAppointmentItem14_Send(ByRef Cancel As Boolean) Handles m_olAppointmentItem14.Send
        HndlApntmntSnd(14, Cancel)
    End Sub

    ''' <summary>
    ''' Stores the item in the lowest empty slot and returns that slot number, from 0 to 14. For
    ''' example, if slots 0 and 1 are filled and slot 2 is free, the item goes into slot 2 and 2 is
    ''' returned; -1 when all slots are filled.
    ''' </summary>
    Friend Function GetApntmntIndx(ByVal AptmntItem As Outlook.AppointmentItem) As Integer
        ' This stays -1 when all fifteen slots are filled. The item is then stored nowhere, is not
        ' tagged, and -1 is returned.
        Dim Ndx As Integer = -1

        ' Slots are tried strictly from 0 to 14, so freed slots are reused before higher ones. For
        ' example, with slots 0 to 4 filled and slot 2 then closed, the next item goes into slot
        ' 2, not 5. No slot is checked for the same item, so passing one item twice uses two
        ' slots.
        If m_olAppointmentItem0 Is Nothing Then
            m_olAppointmentItem0 = AptmntItem
            Ndx = 0
        ElseIf m_olAppointmentItem1 Is Nothing Then
            m_olAppointmentItem1 = AptmntItem
            Ndx = 1
        ElseIf m_olAppointmentItem2 Is Nothing Then
            m_olAppointmentItem2 = AptmntItem
            Ndx = 2
        ElseIf m_olAppointmentItem3 Is Nothing Then
            m_olAppointmentItem3 = AptmntItem
            Ndx = 3
        ElseIf m_olAppointmentItem4 Is Nothing Then
            m_olAppointmentItem4 = AptmntItem
            Ndx = 4
        ElseIf m_olAppointmentItem5 Is Nothing Then
            m_olAppointmentItem5 = AptmntItem
            Ndx = 5
        ElseIf m_olAppointmentItem6 Is Nothing Then
            m_olAppointmentItem6 = AptmntItem
            Ndx = 6
        ElseIf m_olAppointmentItem7 Is Nothing Then
            m_olAppointmentItem7 = AptmntItem
            Ndx = 7
        ElseIf m_olAppointmentItem8 Is Nothing Then
            m_olAppointmentItem8 = AptmntItem
            Ndx = 8
        ElseIf m_olAppointmentItem9 Is Nothing Then
            m_olAppointmentItem9 = AptmntItem
            Ndx = 9
        ElseIf m_olAppointmentItem10 Is Nothing Then
            m_olAppointmentItem10 = AptmntItem
            Ndx = 10
        ElseIf m_olAppointmentItem11 Is Nothing Then
            m_olAppointmentItem11 = AptmntItem
            Ndx = 11
        ElseIf m_olAppointmentItem12 Is Nothing Then
            m_olAppointmentItem12 = AptmntItem
            Ndx = 12
        ElseIf m_olAppointmentItem13 Is Nothing Then
            m_olAppointmentItem13 = AptmntItem
            Ndx = 13
        ElseIf m_olAppointmentItem14 Is Nothing Then
            m_olAppointmentItem14 = AptmntItem
            Ndx = 14
        End If

        ' The slot number is written to the item as text under "RENRAVELItemIndex", so slot 12 is
        ' stored as "12".
        If Ndx >= 0 Then
            AddItemProperty("RENRAVELItemIndex", AptmntItem, CStr(Ndx))
        End If

        Return Ndx
    End Function

#End Region

End Module
