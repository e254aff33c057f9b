Option Compare Text
Imports Microsoft.Office.Interop.Outlook
Imports System.Runtime.InteropServices
Module modMailItems
    Const modMailItems_marker As String = "^*|modMailItems.vb,$Revision: 10 $,$Date: 10/24/13 12:59a $|"

    ''' <summary>
    ''' Handles binds to a named field, so there are fifteen separate WithEvents fields, slots 0 to
    ''' 14. GetMailIndx stores the slot number on the item, and each handler passes the same number
    ''' on.
    ''' </summary>
    Friend WithEvents m_olMailItem0 As MailItem
    Friend WithEvents m_olMailItem1 As MailItem
    Friend WithEvents m_olMailItem2 As MailItem
    Friend WithEvents m_olMailItem3 As MailItem
    Friend WithEvents m_olMailItem4 As MailItem
    Friend WithEvents m_olMailItem5 As MailItem
    Friend WithEvents m_olMailItem6 As MailItem
    Friend WithEvents m_olMailItem7 As MailItem
    Friend WithEvents m_olMailItem8 As MailItem
    Friend WithEvents m_olMailItem9 As MailItem
    Friend WithEvents m_olMailItem10 As MailItem
    Friend WithEvents m_olMailItem11 As MailItem
    Friend WithEvents m_olMailItem12 As MailItem
    Friend WithEvents m_olMailItem13 As MailItem
    Friend WithEvents m_olMailItem14 As MailItem

    '*************************************************************
    'm_olMailItem0_Close
    '
    'Function:
    '   Event handler for m_olMailItem0 close event
    '
    '   m_olMailItem0_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem0_Close(ByRef Cancel As Boolean) Handles m_olMailItem0.Close
        ' HndlMlCls gets the item while the field still holds it. Cancel is not passed on, so
        ' nothing here can stop the close.
        HndlMlCls(m_olMailItem0, 0)
        ' Setting a WithEvents field to Nothing detaches its Close and Send handlers and frees
        ' slot 0 for GetMailIndx.
        m_olMailItem0 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem0_Send
    '
    'Function:
    '   Event handler for m_olMailItem0 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem0_Send(ByRef Cancel As Boolean) Handles m_olMailItem0.Send
        ' Cancel is passed by reference so that HndlMlSnd can stop the send. The slot is freed
        ' only in the Close handler, never here.
        HndlMlSnd(m_olMailItem0, 0, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem1_Close
    '
    'Function:
    '   Event handler for m_olMailItem1 close event
    '
    '   m_olMailItem1_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem1_Close(ByRef Cancel As Boolean) Handles m_olMailItem1.Close
        ' The index passed here and in the Send handler must equal the field's own number, 1, to
        ' match the value GetMailIndx stored on the item. The same holds for every slot below.
        HndlMlCls(m_olMailItem1, 1)
        m_olMailItem1 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem1_Send
    '
    'Function:
    '   Event handler for m_olMailItem1 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem1_Send(ByRef Cancel As Boolean) Handles m_olMailItem1.Send
        HndlMlSnd(m_olMailItem1, 1, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem2_Close
    '
    'Function:
    '   Event handler for m_olMailItem2 close event
    '
    '   m_olMailItem2_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem2_Close(ByRef Cancel As Boolean) Handles m_olMailItem2.Close
        HndlMlCls(m_olMailItem2, 2)
        m_olMailItem2 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem2_Send
    '
    'Function:
    '   Event handler for m_olMailItem2 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem2_Send(ByRef Cancel As Boolean) Handles m_olMailItem2.Send
        HndlMlSnd(m_olMailItem2, 2, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem3_Close
    '
    'Function:
    '   Event handler for m_olMailItem3 close event
    '
    '   m_olMailItem3_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem3_Close(ByRef Cancel As Boolean) Handles m_olMailItem3.Close
        HndlMlCls(m_olMailItem3, 3)
        m_olMailItem3 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem3_Send
    '
    'Function:
    '   Event handler for m_olMailItem3 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem3_Send(ByRef Cancel As Boolean) Handles m_olMailItem3.Send
        HndlMlSnd(m_olMailItem3, 3, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem4_Close
    '
    'Function:
    '   Event handler for m_olMailItem4 close event
    '
    '   m_olMailItem4_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem4_Close(ByRef Cancel As Boolean) Handles m_olMailItem4.Close
        HndlMlCls(m_olMailItem4, 4)
        m_olMailItem4 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem4_Send
    '
    'Function:
    '   Event handler for m_olMailItem4 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem4_Send(ByRef Cancel As Boolean) Handles m_olMailItem4.Send
        HndlMlSnd(m_olMailItem4, 4, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem5_Close
    '
    'Function:
    '   Event handler for m_olMailItem5 close event
    '
    '   m_olMailItem5_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem5_Close(ByRef Cancel As Boolean) Handles m_olMailItem5.Close
        HndlMlCls(m_olMailItem5, 5)
        m_olMailItem5 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem5_Send
    '
    'Function:
    '   Event handler for m_olMailItem5 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem5_Send(ByRef Cancel As Boolean) Handles m_olMailItem5.Send
        HndlMlSnd(m_olMailItem5, 5, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem6_Close
    '
    'Function:
    '   Event handler for m_olMailItem6 close event
    '
    '   m_olMailItem6_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem6_Close(ByRef Cancel As Boolean) Handles m_olMailItem6.Close
        HndlMlCls(m_olMailItem6, 6)
        m_olMailItem6 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem6_Send
    '
    'Function:
    '   Event handler for m_olMailItem6 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem6_Send(ByRef Cancel As Boolean) Handles m_olMailItem6.Send
        HndlMlSnd(m_olMailItem6, 6, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem7_Close
    '
    'Function:
    '   Event handler for m_olMailItem7 close event
    '
    '   m_olMailItem7_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem7_Close(ByRef Cancel As Boolean) Handles m_olMailItem7.Close
        HndlMlCls(m_olMailItem7, 7)
        m_olMailItem7 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem7_Send
    '
    'Function:
    '   Event handler for m_olMailItem7 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem7_Send(ByRef Cancel As Boolean) Handles m_olMailItem7.Send
        HndlMlSnd(m_olMailItem7, 7, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem8_Close
    '
    'Function:
    '   Event handler for m_olMailItem8 close event
    '
    '   m_olMailItem8_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem8_Close(ByRef Cancel As Boolean) Handles m_olMailItem8.Close
        HndlMlCls(m_olMailItem8, 8)
        m_olMailItem8 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem8_Send
    '
    'Function:
    '   Event handler for m_olMailItem8 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem8_Send(ByRef Cancel As Boolean) Handles m_olMailItem8.Send
        HndlMlSnd(m_olMailItem8, 8, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem9_Close
    '
    'Function:
    '   Event handler for m_olMailItem9 close event
    '
    '   m_olMailItem9_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem9_Close(ByRef Cancel As Boolean) Handles m_olMailItem9.Close
        HndlMlCls(m_olMailItem9, 9)
        m_olMailItem9 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem9_Send
    '
    'Function:
    '   Event handler for m_olMailItem9 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem9_Send(ByRef Cancel As Boolean) Handles m_olMailItem9.Send
        HndlMlSnd(m_olMailItem9, 9, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem10_Close
    '
    'Function:
    '   Event handler for m_olMailItem10 close event
    '
    '   m_olMailItem10_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem10_Close(ByRef Cancel As Boolean) Handles m_olMailItem10.Close
        HndlMlCls(m_olMailItem10, 10)
        m_olMailItem10 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem10_Send
    '
    'Function:
    '   Event handler for m_olMailItem10 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem10_Send(ByRef Cancel As Boolean) Handles m_olMailItem10.Send
        HndlMlSnd(m_olMailItem10, 10, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem11_Close
    '
    'Function:
    '   Event handler for m_olMailItem11 close event
    '
    '   m_olMailItem11_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem11_Close(ByRef Cancel As Boolean) Handles m_olMailItem11.Close
        HndlMlCls(m_olMailItem11, 11)
        m_olMailItem11 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem11_Send
    '
    'Function:
    '   Event handler for m_olMailItem11 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem11_Send(ByRef Cancel As Boolean) Handles m_olMailItem11.Send
        HndlMlSnd(m_olMailItem11, 11, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem12_Close
    '
    'Function:
    '   Event handler for m_olMailItem12 close event
    '
    '   m_olMailItem12_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem12_Close(ByRef Cancel As Boolean) Handles m_olMailItem12.Close
        HndlMlCls(m_olMailItem12, 12)
        m_olMailItem12 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem12_Send
    '
    'Function:
    '   Event handler for m_olMailItem12 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem12_Send(ByRef Cancel As Boolean) Handles m_olMailItem12.Send
        HndlMlSnd(m_olMailItem12, 12, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem13_Close
    '
    'Function:
    '   Event handler for m_olMailItem13 close event
    '
    '   m_olMailItem13_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem13_Close(ByRef Cancel As Boolean) Handles m_olMailItem13.Close
        HndlMlCls(m_olMailItem13, 13)
        m_olMailItem13 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem13_Send
    '
    'Function:
    '   Event handler for m_olMailItem13 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem13_Send(ByRef Cancel As Boolean) Handles m_olMailItem13.Send
        HndlMlSnd(m_olMailItem13, 13, Cancel)
    End Sub
    '*************************************************************
    'm_olMailItem14_Close
    '
    'Function:
    '   Event handler for m_olMailItem14 close event
    '
    '   m_olMailItem14_Close(ByRef Cancel As Boolean)
    '
    '   Dispose of the object
    '
    '*************************************************************
    Friend Sub m_olMailItem14_Close(ByRef Cancel As Boolean) Handles m_olMailItem14.Close
        ' Slot 14 is the last one; while all fifteen are held, GetMailIndx has no free field for a
        ' new item.
        HndlMlCls(m_olMailItem14, 14)
        m_olMailItem14 = Nothing
    End Sub
    '*************************************************************
    'm_olMailItem14_Send
    '
    'Function:
    '   Event handler for m_olMailItem14 send event
    '
    '*************************************************************
    Friend Sub m_olMailItem14_Send(ByRef Cancel As Boolean) Handles m_olMailItem14.Send
        HndlMlSnd(m_olMailItem14, 14, Cancel)
    End Sub

    '*************************************************************
    'GetMailIndx
    '
    'Function:
    '   Accepts new variable AS outlook.MailItem.  Searches a group
    '   of variables, Outlook.MailItems. Tags the first empty one 
    '   with an index number.  Then returns that same MailItem, its 
    '   associated index number and then terminates.
    '
    'In Parameters: MailItem
    '
    'Out Parameters: Integer
    '   The index of the variable that now holds the MailItem.
    '
    'Error handling: standard error handling in effect
    '
    '*************************************************************
    Friend Function GetMailIndx(ByVal MlItem As MailItem) As Integer
        ' When all fifteen slots are taken, no field receives the item. The result stays 0, so the
        ' item is tagged 0, the same as slot 0, and raises no Close or Send events here.
        GetMailIndx = 0
        ' Slots are tried from 0 upward, so the lowest slot freed by a Close handler is reused
        ' first. Nothing checks whether the item already sits in a slot, so passing it twice takes
        ' two slots.
        If m_olMailItem0 Is Nothing Then
            ' Assigning to a WithEvents field hooks this item's Close and Send events to the
            ' handlers above.
            m_olMailItem0 = MlItem
            GetMailIndx = 0
        ElseIf m_olMailItem1 Is Nothing Then
            m_olMailItem1 = MlItem
            GetMailIndx = 1
        ElseIf m_olMailItem2 Is Nothing Then
            m_olMailItem2 = MlItem
            GetMailIndx = 2
        ElseIf m_olMailItem3 Is Nothing Then
            m_olMailItem3 = MlItem
            GetMailIndx = 3
        ElseIf m_olMailItem4 Is Nothing Then
            m_olMailItem4 = MlItem
            GetMailIndx = 4
        ElseIf m_olMailItem5 Is Nothing Then
            m_olMailItem5 = MlItem
            GetMailIndx = 5
        ElseIf m_olMailItem6 Is Nothing Then
            m_olMailItem6 = MlItem
            GetMailIndx = 6
        ElseIf m_olMailItem7 Is Nothing Then
            m_olMailItem7 = MlItem
            GetMailIndx = 7
        ElseIf m_olMailItem8 Is Nothing Then
            m_olMailItem8 = MlItem
            GetMailIndx = 8
        ElseIf m_olMailItem9 Is Nothing Then
            m_olMailItem9 = MlItem
            GetMailIndx = 9
        ElseIf m_olMailItem10 Is Nothing Then
            m_olMailItem10 = MlItem
            GetMailIndx = 10
        ElseIf m_olMailItem11 Is Nothing Then
            m_olMailItem11 = MlItem
            GetMailIndx = 11
        ElseIf m_olMailItem12 Is Nothing Then
            m_olMailItem12 = MlItem
            GetMailIndx = 12
        ElseIf m_olMailItem13 Is Nothing Then
            m_olMailItem13 = MlItem
            GetMailIndx = 13
        ElseIf m_olMailItem14 Is Nothing Then
            m_olMailItem14 = MlItem
            GetMailIndx = 14
        End If
        ' The slot number is written on the item as text under "RENRAVELItemIndex", for example "3"
        ' for the fourth slot.
        AddItemProperty("RENRAVELItemIndex", MlItem, CStr(GetMailIndx))
    End Function
End Module
