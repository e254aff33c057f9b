' Stand-in for the Office core interop types (Microsoft.Office.Core): Outlook and Word are host
' programs that cannot be had here. Command bars keep their bars and controls in memory; the host
' presses a button with Execute and gives the ribbon callbacks an IRibbonControl.

Namespace Microsoft.Office.Core

    Public Enum MsoControlType
        msoControlButton = 1
        msoControlPopup = 10
    End Enum

    Public Enum MsoButtonStyle
        msoButtonCaption = 2
    End Enum

    Public Enum MsoBarPosition
        msoBarTop = 1
    End Enum

    ''' <summary>
    ''' Implemented by an add-in that gives Office its ribbon XML.
    ''' </summary>
    Public Interface IRibbonExtensibility
        Function GetCustomUI(ByVal RibbonID As String) As String
    End Interface

    ''' <summary>
    ''' The ribbon handed to the onLoad callback; invalidating tells the host to ask the callbacks
    ''' again.
    ''' </summary>
    Public Class IRibbonUI
        Public Event Invalidated(ByVal ControlID As String)

        Public Sub InvalidateControl(ByVal ControlID As String)
            RaiseEvent Invalidated(ControlID)
        End Sub
    End Class

    ''' <summary>
    ''' The control passed to a ribbon callback: its id and tag from the XML, and the window
    ''' (inspector or explorer) it sits in.
    ''' </summary>
    Public Class IRibbonControl
        Public Property Id As String
        Public Property Tag As String
        Public Property Context As Object
    End Class

    ''' <summary>
    ''' The add-in as Office lists it; the host sets ProgId.
    ''' </summary>
    Public Class COMAddIn
        Public Property ProgId As String
        Public Property [Object] As Object
    End Class

    ''' <summary>
    ''' The bars of one window. Item fails for an unknown bar, as in Office.
    ''' </summary>
    Public Class CommandBars
        Implements IEnumerable

        Private Shared s_LastId As Integer
        Private m_Lst As New List(Of CommandBar)

        ''' <summary>
        ''' With the window's built-in bars.
        ''' </summary>
        Friend Sub New(ByVal ParamArray BltInNms() As String)
            For Each strNm As String In BltInNms
                m_Lst.Add(New CommandBar(Me, strNm, True))
            Next
        End Sub

        ''' <summary>
        ''' Each bar and control gets its own InstanceId.
        ''' </summary>
        Friend Shared Function NewId() As Integer
            Return Interlocked.Increment(s_LastId)
        End Function

        ''' <summary>
        ''' By name.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As CommandBar
            Get
                Dim b As CommandBar = m_Lst.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If b Is Nothing Then Throw New ArgumentException("Value does not fall within the expected range: no command bar """ & CStr(Index) & """.")
                Return b
            End Get
        End Property

        ''' <summary>
        ''' A new custom bar; a bar of that name must not exist yet.
        ''' </summary>
        Public Function Add(Optional ByVal Name As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal MenuBar As Object = Nothing, Optional ByVal Temporary As Object = Nothing) As CommandBar
            Dim strNm As String = If(Name Is Nothing, "Custom " & (m_Lst.Count + 1), CStr(Name))
            If m_Lst.Exists(Function(x) String.Equals(x.Name, strNm, StringComparison.OrdinalIgnoreCase)) Then
                Throw New ArgumentException("Invalid procedure call or argument: command bar """ & strNm & """ exists.")
            End If
            Dim b As New CommandBar(Me, strNm, False)
            m_Lst.Add(b)
            Return b
        End Function

        ''' <summary>
        ''' The first control on any bar, popups included, that matches.
        ''' </summary>
        Public Function FindControl(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing, Optional ByVal Tag As Object = Nothing, Optional ByVal Visible As Object = Nothing) As CommandBarControl
            For Each b As CommandBar In m_Lst.ToArray
                Dim c As CommandBarControl = b.FindControl(Type, Id, Tag, Visible, True)
                If c IsNot Nothing Then Return c
            Next
            Return Nothing
        End Function

        Friend Sub Remove(ByVal b As CommandBar)
            m_Lst.Remove(b)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Lst.ToArray.GetEnumerator
        End Function
    End Class

    Public Class CommandBar
        Private m_Ownr As CommandBars
        Private m_BltIn As Boolean
        Private m_Cntrls As New CommandBarControls

        Friend Sub New(ByVal Ownr As CommandBars, ByVal Name As String, ByVal BltIn As Boolean)
            m_Ownr = Ownr
            Me.Name = Name
            m_BltIn = BltIn
            Visible = BltIn
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property InstanceId As Integer = CommandBars.NewId()
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean

        Public ReadOnly Property Controls As CommandBarControls
            Get
                Return m_Cntrls
            End Get
        End Property

        ''' <summary>
        ''' The first control that matches the given type, tag and visibility; inside popups only
        ''' when Recursive.
        ''' </summary>
        Public Function FindControl(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing, Optional ByVal Tag As Object = Nothing, Optional ByVal Visible As Object = Nothing, Optional ByVal Recursive As Object = Nothing) As CommandBarControl
            Return m_Cntrls.Find(Type, Tag, Visible IsNot Nothing AndAlso CBool(Visible), Recursive IsNot Nothing AndAlso CBool(Recursive))
        End Function

        ''' <summary>
        ''' Removes a custom bar; a built-in bar cannot be deleted.
        ''' </summary>
        Public Sub Delete()
            If m_BltIn Then Throw New InvalidOperationException("The built-in command bar """ & Name & """ cannot be deleted.")
            m_Ownr.Remove(Me)
        End Sub
    End Class

    Public Class CommandBarControls
        Implements IEnumerable

        Private m_Lst As New List(Of CommandBarControl)

        ''' <summary>
        ''' A new popup for msoControlPopup, else a new button.
        ''' </summary>
        Public Function Add(Optional ByVal [Type] As Object = Nothing, Optional ByVal Id As Object = Nothing, Optional ByVal Parameter As Object = Nothing, Optional ByVal Before As Object = Nothing, Optional ByVal Temporary As Object = Nothing) As CommandBarControl
            Dim c As CommandBarControl
            If [Type] IsNot Nothing AndAlso CInt([Type]) = MsoControlType.msoControlPopup Then
                c = New CommandBarPopup
            Else
                c = New CommandBarButton
            End If
            c.m_Ownr = Me
            m_Lst.Add(c)
            Return c
        End Function

        Friend Function Find(ByVal Type As Object, ByVal Tag As Object, ByVal OnlyVsbl As Boolean, ByVal Rcrsv As Boolean) As CommandBarControl
            For Each c As CommandBarControl In m_Lst.ToArray
                If (Type Is Nothing OrElse CInt(Type) = c.m_Type) AndAlso
                   (Tag Is Nothing OrElse String.Equals(c.Tag, CStr(Tag), StringComparison.OrdinalIgnoreCase)) AndAlso
                   (Not OnlyVsbl OrElse c.Visible) Then Return c
                If Rcrsv AndAlso TypeOf c Is CommandBarPopup Then
                    Dim f As CommandBarControl = CType(c, CommandBarPopup).Controls.Find(Type, Tag, OnlyVsbl, True)
                    If f IsNot Nothing Then Return f
                End If
            Next
            Return Nothing
        End Function

        Friend Sub Remove(ByVal c As CommandBarControl)
            m_Lst.Remove(c)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Lst.ToArray.GetEnumerator
        End Function
    End Class

    Public MustInherit Class CommandBarControl
        Friend m_Ownr As CommandBarControls
        Friend m_Type As MsoControlType

        Public Property Caption As String = ""
        Public Property Tag As String = ""
        Public Property TooltipText As String = ""
        Public Property OnAction As String = ""
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property BeginGroup As Boolean
        Public ReadOnly Property InstanceId As Integer = CommandBars.NewId()

        Public Sub Delete()
            m_Ownr.Remove(Me)
        End Sub
    End Class

    Public Class CommandBarButton
        Inherits CommandBarControl

        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        Friend Sub New()
            m_Type = MsoControlType.msoControlButton
        End Sub

        Public Property Style As MsoButtonStyle

        ''' <summary>
        ''' Host: presses the button, raising Click.
        ''' </summary>
        Public Sub Execute()
            Dim blnCnclDflt As Boolean = False
            RaiseEvent Click(Me, blnCnclDflt)
        End Sub
    End Class

    Public Class CommandBarPopup
        Inherits CommandBarControl

        Private m_Cntrls As New CommandBarControls

        Friend Sub New()
            m_Type = MsoControlType.msoControlPopup
        End Sub

        Public ReadOnly Property Controls As CommandBarControls
            Get
                Return m_Cntrls
            End Get
        End Property
    End Class

End Namespace
