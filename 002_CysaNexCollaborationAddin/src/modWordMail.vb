' Tracks Outlook inspectors and, for mail edited in Word, hooks the Word application so the
' add-in's command bar is added or removed as Word windows activate. When Outlook version 11
' raises NewInspector, the handler stores each new mail or appointment in the first free of
' fifteen global slots for its kind. It then adds the command bar straight to the inspector unless
' the mail uses WordMail, and runs the mail or appointment start routine. For WordMail, the held
' inspector's Activate event captures the Word application, and Word's WindowActivate event then
' adds or deletes the bar using the slot index saved in g_MlItmIndx. The file also declares a
' six-byte SID authority structure and a safe handle that closes a token through CloseHandle.
Option Compare Text
Option Explicit On

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Win32.SafeHandles
Imports System.Security.Permissions
Imports System.Diagnostics.CodeAnalysis
Imports System.Runtime.InteropServices
Imports System.Globalization.CultureInfo

Module modWordMail

#Region "Module-Level Declarations"
    Private Const modWordMail_marker As String = "^*|modWordMail.vb,$Revision: 18 $,$Date: 10/24/13 10:38p $|"

    'Object for WINWORD inspector item 
    Friend WithEvents m_olInspector As Outlook.Inspector
    'Object for Microsoft Word mail item
    Friend WithEvents m_olWordApp As Word.Application
    ''' <summary>
    ''' Source of the NewInspector events that drive the slot allocation below; as a WithEvents
    ''' field, its handler only runs once a collection has been assigned to it.
    ''' </summary>
    Friend WithEvents m_colInspectors As Outlook.Inspectors
#End Region
#Region "Activate Colab Addin on Inspector Activate"
    ''' <summary>
    ''' Runs each time the held inspector activates. For a WordMail inspector it takes the
    ''' Word.Application that owns the editor document and stores it, which connects the Quit and
    ''' WindowActivate handlers below. Any COM failure is shown as message 400001 instead of
    ''' reaching Outlook.
    ''' </summary>
    Friend Sub m_olInspector_Activate() Handles m_olInspector.Activate

        Try
            'Test the inspector to see if it is using Microsoft Word for email.
            If m_olInspector.IsWordMail() Then
                'Set a reference to the Microsoft Word document.
                Dim objDoc As Word.Document
                ' TryCast gives Nothing rather than throwing when the editor is not a Word
                ' document, so the check below also covers non-Word editors.
                objDoc = TryCast(m_olInspector.WordEditor, Word.Document)
                'No word document obviously no wordmail
                If Not objDoc Is Nothing Then
                    ' Assigning a WithEvents field detaches the handlers from any earlier Word
                    ' application and attaches them to this one.
                    m_olWordApp = TryCast(objDoc.Parent, Word.Application)
                    'This is needed since just using parent.parent
                    'does not release the object
                    ReleaseComObject(objDoc)
                    objDoc = Nothing
                End If
            End If
        Catch objException As Exception
            MsgBoxMsg("Message ID 400001 " &
                "Collaboration Addin detected a conflict between " &
                "Outlook Versions and cannot add the Dropdown." &
                vbCrLf & vbCrLf & objException.ToString(),
                MsgBoxStyle.Critical) '400001
        End Try

    End Sub

#End Region
#Region "Disable Colab Addin Word Activate Event on Word Quit m_olWordApp"
    ''' <summary>
    ''' Releases the COM reference to the Word application when Word quits; the field itself is not
    ''' cleared here.
    ''' </summary>
    Private Sub m_olWordApp_Quit() Handles m_olWordApp.Quit

        ReleaseComObject(m_olWordApp)

    End Sub
#End Region
#Region "Enable Colab Addin to Word Window Activate Event m_olWordApp"
    ''' <summary>
    ''' Decides the bar for each activated Word window: only a window showing the mail envelope,
    ''' with the email settings turned on, gets the bar, built with g_MlItmIndx and the window's
    ''' handle; every other case deletes it. Errors are shown as message 400002.
    ''' </summary>
    Friend Sub m_olWordApp_WindowActivate(ByVal Doc As Word.Document, ByVal Wn As Word.Window) Handles m_olWordApp.WindowActivate

        Dim oApp As Object = Nothing
        Try
            ' Captured before the command bar work and written back afterwards, so Word's
            ' customization context is left as it was found.
            oApp = Doc.Application.CustomizationContext
            If Wn.EnvelopeVisible Then
                ' Either setting being positive enables the bar; for example, EmailHome 0 and
                ' EmailCustom 2 sum to 2, so the bar is added, while both at 0 delete it.
                If ParametersINI.g_Parameters.GetIntParameterByKey("EmailHome") +
                    ParametersINI.g_Parameters.GetIntParameterByKey("EmailCustom") > 0 Then
                    Call AddCmdBr(Doc.CommandBars, g_WECmdBrNm,
                                       g_MlItmIndx,
                                       m_OutAddin.GetWndwHndl(Wn), Outlook.OlObjectClass.olMail)
                Else
                    m_OutAddin.DeleteWordMailCB(Doc.CommandBars)
                End If
            Else
                m_OutAddin.DeleteWordMailCB(Doc.CommandBars)
            End If
            Doc.Application.CustomizationContext = oApp

        Catch objException As Exception
            MsgBoxMsg("Message ID 400002 " &
                "Collaboration Addin detected a conflict between " &
                "Outlook Versions and cannot add the Buttons." &
                vbCrLf & vbCrLf & objException.ToString(),
                MsgBoxStyle.Critical) '400002
        Finally
            'always set oApp to nothing
            oApp = Nothing
        End Try

    End Sub
#End Region
#Region "MailItemIsNew()"
    ''' <summary>
    ''' Mail counts as new while it is unsent, so an opened sent message gets no slot, no bar and no
    ''' start routine.
    ''' </summary>
    Friend Function MailItemIsNew(ByVal objMailItem As Outlook.MailItem) As Boolean
        Return Not objMailItem.Sent
    End Function
#End Region
#Region "AppointmentItemIsNew()"
    ''' <summary>
    ''' Every appointment counts as new; the argument is never read.
    ''' </summary>
    Friend Function AppointmentItemIsNew(ByVal objAppointment As Outlook.AppointmentItem) As Boolean
        Return True
    End Function
#End Region
#Region "m_colInspectors_NewInspector()"
    ''' <summary>
    ''' Acts only when g_OLVrsn is 11 and g_Initialization is False; in every other case the new
    ''' inspector is ignored.
    ''' </summary>
    Friend Sub m_colInspectors_NewInspector(ByVal Inspector As Microsoft.Office.Interop.Outlook.Inspector) Handles m_colInspectors.NewInspector
        If g_OLVrsn = 11 Then
            Dim olItmType As Outlook.OlObjectClass
            Dim intItmIndx As Integer
            olItmType = Outlook.OlObjectClass.olApplication
            Dim bAddCB As Boolean = False
            If Not g_Initialization Then
                'The Initialization Routine must complete its loop 
                'then this code will work
                'globalizing the inspector keeps the event handler alive
                m_olInspector = Inspector
                If TypeOf Inspector.CurrentItem Is Microsoft.Office.Interop.Outlook.MailItem Then
                    ' CurrentItem is typed Object, so it is converted to MailItem at run time; the
                    ' TypeOf test above makes that conversion succeed.
                    If MailItemIsNew(Inspector.CurrentItem) Then
                        If ParametersINI.g_Parameters.GetIntParameterByKey("EmailHome") +
                        ParametersINI.g_Parameters.GetIntParameterByKey("EmailCustom") > 0 Then
                            olItmType = Outlook.OlObjectClass.olMail
                            'Only create as many objects at can be active at one time 
                            'based on which is active, Word 97/2000 only allows 15
                            'These objects are global so we need to keep this routine from crashing
                            'Which might be caused by using the same global and two differant
                            'Instances open awaiting send
                            If m_olMailItem0 Is Nothing Then
                                m_olMailItem0 = Inspector.CurrentItem
                                intItmIndx = 0
                            ElseIf m_olMailItem1 Is Nothing Then
                                m_olMailItem1 = Inspector.CurrentItem
                                intItmIndx = 1
                            ElseIf m_olMailItem2 Is Nothing Then
                                m_olMailItem2 = Inspector.CurrentItem
                                intItmIndx = 2
                            ElseIf m_olMailItem3 Is Nothing Then
                                m_olMailItem3 = Inspector.CurrentItem
                                intItmIndx = 3
                            ElseIf m_olMailItem4 Is Nothing Then
                                m_olMailItem4 = Inspector.CurrentItem
                                intItmIndx = 4
                            ElseIf m_olMailItem5 Is Nothing Then
                                m_olMailItem5 = Inspector.CurrentItem
                                intItmIndx = 5
                            ElseIf m_olMailItem6 Is Nothing Then
                                m_olMailItem6 = Inspector.CurrentItem
                                intItmIndx = 6
                            ElseIf m_olMailItem7 Is Nothing Then
                                m_olMailItem7 = Inspector.CurrentItem
                                intItmIndx = 7
                            ElseIf m_olMailItem8 Is Nothing Then
                                m_olMailItem8 = Inspector.CurrentItem
                                intItmIndx = 8
                            ElseIf m_olMailItem9 Is Nothing Then
                                m_olMailItem9 = Inspector.CurrentItem
                                intItmIndx = 9
                            ElseIf m_olMailItem10 Is Nothing Then
                                m_olMailItem10 = Inspector.CurrentItem
                                intItmIndx = 10
                            ElseIf m_olMailItem11 Is Nothing Then
                                m_olMailItem11 = Inspector.CurrentItem
                                intItmIndx = 11
                            ElseIf m_olMailItem12 Is Nothing Then
                                m_olMailItem12 = Inspector.CurrentItem
                                intItmIndx = 12
                            ElseIf m_olMailItem13 Is Nothing Then
                                m_olMailItem13 = Inspector.CurrentItem
                                intItmIndx = 13
                            ElseIf m_olMailItem14 Is Nothing Then
                                m_olMailItem14 = Inspector.CurrentItem
                                intItmIndx = 14
                            End If
                            bAddCB = True
                            ' Because this code only runs for version 11, the version test always
                            ' passes here, so WordMail alone decides. WordMail mail skips the
                            ' inspector bar and leaves it to the Word WindowActivate handler,
                            ' which reads the index saved in g_MlItmIndx.
                            If Inspector.IsWordMail And g_OLVrsn < 12 Then
                                bAddCB = False
                                'Set a global object for the inspector and inspectors collection.
                                m_olInspector = Inspector
                                'Save this for later because if the Inspector
                                'Does not have WordMail then this is all stored in the property bag.
                                g_MlItmIndx = intItmIndx 'set the global Index
                            End If
                        End If
                    End If
                ElseIf TypeOf Inspector.CurrentItem Is Microsoft.Office.Interop.Outlook.AppointmentItem Then
                    If AppointmentItemIsNew(Inspector.CurrentItem) Then
                        If ParametersINI.g_Parameters.GetIntParameterByKey("AppointmentHome") +
                        ParametersINI.g_Parameters.GetIntParameterByKey("AppointmentCustom") > 0 Then
                            olItmType = Outlook.OlObjectClass.olAppointment
                            ' Same first-free-slot scheme for appointments; unlike mail, there is
                            ' no WordMail branch, so an enabled appointment always gets the
                            ' inspector bar.
                            If m_olAppointmentItem0 Is Nothing Then
                                m_olAppointmentItem0 = Inspector.CurrentItem
                                intItmIndx = 0
                            ElseIf m_olAppointmentItem1 Is Nothing Then
                                m_olAppointmentItem1 = Inspector.CurrentItem
                                intItmIndx = 1
                            ElseIf m_olAppointmentItem2 Is Nothing Then
                                m_olAppointmentItem2 = Inspector.CurrentItem
                                intItmIndx = 2
                            ElseIf m_olAppointmentItem3 Is Nothing Then
                                m_olAppointmentItem3 = Inspector.CurrentItem
                                intItmIndx = 3
                            ElseIf m_olAppointmentItem4 Is Nothing Then
                                m_olAppointmentItem4 = Inspector.CurrentItem
                                intItmIndx = 4
                            ElseIf m_olAppointmentItem5 Is Nothing Then
                                m_olAppointmentItem5 = Inspector.CurrentItem
                                intItmIndx = 5
                            ElseIf m_olAppointmentItem6 Is Nothing Then
                                m_olAppointmentItem6 = Inspector.CurrentItem
                                intItmIndx = 6
                            ElseIf m_olAppointmentItem7 Is Nothing Then
                                m_olAppointmentItem7 = Inspector.CurrentItem
                                intItmIndx = 7
                            ElseIf m_olAppointmentItem8 Is Nothing Then
                                m_olAppointmentItem8 = Inspector.CurrentItem
                                intItmIndx = 8
                            ElseIf m_olAppointmentItem9 Is Nothing Then
                                m_olAppointmentItem9 = Inspector.CurrentItem
                                intItmIndx = 9
                            ElseIf m_olAppointmentItem10 Is Nothing Then
                                m_olAppointmentItem10 = Inspector.CurrentItem
                                intItmIndx = 10
                            ElseIf m_olAppointmentItem11 Is Nothing Then
                                m_olAppointmentItem11 = Inspector.CurrentItem
                                intItmIndx = 11
                            ElseIf m_olAppointmentItem12 Is Nothing Then
                                m_olAppointmentItem12 = Inspector.CurrentItem
                                intItmIndx = 12
                            ElseIf m_olAppointmentItem13 Is Nothing Then
                                m_olAppointmentItem13 = Inspector.CurrentItem
                                intItmIndx = 13
                            ElseIf m_olAppointmentItem14 Is Nothing Then
                                m_olAppointmentItem14 = Inspector.CurrentItem
                                intItmIndx = 14
                            End If
                            bAddCB = True
                        End If
                    End If
                End If

                ' Here the bar goes onto the inspector's own CommandBars with a window handle of
                ' 0, unlike the Word path, which passes a real window handle.
                If bAddCB And g_OLVrsn < 12 Then
                    Call AddCmdBr(Inspector.CommandBars, g_OECmdBrNm, intItmIndx, 0, olItmType)
                End If
                ' olItmType is still olApplication when the item was neither kind, was sent mail,
                ' or had its settings turned off, so neither start routine runs in those cases.
                If olItmType = Outlook.OlObjectClass.olMail Then
                    Call EmlStrt(Inspector.CurrentItem)
                ElseIf olItmType = Outlook.OlObjectClass.olAppointment Then
                    Call ApntmntStrt(Inspector.CurrentItem, Inspector)
                End If
                olItmType = Outlook.OlObjectClass.olApplication
            End If
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Returns False for every item type; the mail settings test is evaluated, but its branch does
    ''' nothing.
    ''' </summary>
    Public Function CreateButtons(ByVal InspctrType As Outlook.OlObjectClass) As Boolean
        'Called from CreateCmdBar to add a new button
        'CreateCmdBar is called when Inspector is Activated Event in EmailColab
        'Outlook97 buttons for new items are added in the code above because different 
        'controls have to be manipulated in Word 2000 and higher

        If InspctrType = Outlook.OlObjectClass.olMail Then
            If ParametersINI.g_Parameters.GetIntParameterByKey("EmailHome") +
            ParametersINI.g_Parameters.GetIntParameterByKey("EmailCustom") > 0 Then
            End If
        End If
        CreateButtons = False
    End Function

End Module

''' <summary>
''' Marshalled inline as a fixed run of six bytes, matching the identifier authority field of a
''' Windows SID.
''' </summary>
Friend Structure SID_IDENTIFIER_AUTHORITY
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6, ArraySubType:=UnmanagedType.I1)>
    Public Value() As Byte

    ''' <summary>
    ''' Stores the given array itself, so the caller supplies the six authority bytes.
    ''' </summary>
    Public Sub New(ByVal newValue() As Byte)
        Value = newValue
    End Sub
End Structure

''' <summary>
''' Handle wrapper that treats 0 and -1 as invalid and owns the handle it holds, so the runtime
''' calls ReleaseHandle once, on dispose or finalization.
''' </summary>
Friend Class SafeTokenHandle
    Inherits SafeHandleZeroOrMinusOneIsInvalid

    ''' <summary>
    ''' Parameterless constructor kept for the interop marshaler, which creates the wrapper itself
    ''' when a native call returns this type.
    ''' </summary>
    Private Sub New()
        MyBase.New(True)
    End Sub

    ''' <summary>
    ''' Wraps a raw handle obtained elsewhere and takes ownership of it, so it is closed when this
    ''' object is released.
    ''' </summary>
    Friend Sub New(ByVal handle As IntPtr)
        MyBase.New(True)
        Me.SetHandle(handle)
    End Sub

    ''' <summary>
    ''' Passes CloseHandle's result back to the runtime; False reports that the handle could not be
    ''' released.
    ''' </summary>
    Protected Overrides Function ReleaseHandle() As Boolean
        Return NativeMethod.CloseHandle(handle)
    End Function
End Class
