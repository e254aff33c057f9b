Option Compare Text

Imports CysaNex.CollabAddin
Imports CysaNex.AddInUtils
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Hooks left for a conference service provider to fill in. Their default return values decide
''' whether the add-in's own processing carries on.
''' </summary>
Module modCSPCstmztn
    Private Const modCSPCstmztn_marker As String = "^*|modCSPCstmztn.vb,$Revision: 23 $,$Date: 12/20/15 12:57a $|"

    Public Sub ApntmntStrt(ByVal ThsAppntmnt As Outlook.AppointmentItem, _
          ByVal ThsInspctr As Outlook.Inspector)

    End Sub

    Public Sub EmlStrt(ByVal ThsEMl As Outlook.MailItem)

    End Sub

    ''' <summary>
    ''' Setup runs only while RanOnce is "0" and RnStUp is "1".
    ''' </summary>
    Public Sub OutlookStart()
        'If you need to do something when Outlook starts (common functions etc.) put the code in this sub

        If g_Parameters.RanOnce = "0" And g_Parameters.RnStUp = "1" Then CSPSetUp()

        'Add your stuff before the above line, not after
    End Sub

    Public Sub HndlCstmBtnClick(ByVal BtnIndx As Integer, _
                         ByVal InstncID As Integer)

    End Sub

    Public Function CSPRbnXML(ByVal BtnIndx As Integer, ByVal RbnID As String, ByVal RbnXml As String) As Boolean
        'BtnIndx will be passed the number of custom buttons you are wanting

        Return True
    End Function

    ''' <summary>
    ''' BtnIndx is ByRef, so a hook can change the caller's button count.
    ''' </summary>
    Public Sub BtnStrt(ByRef BtnIndx As Integer, _
                       ByVal InstncID As Integer)

    End Sub

    Public Sub CSPCstmImg(ByVal ThsFrm As System.Windows.Forms.Form)

    End Sub

    ''' <summary>
    ''' Both the ByRef result and the return value are False unless this hook sets them.
    ''' </summary>
    Public Function CSPCstmShwBtn(ByVal BtnIndx As Integer, ByRef blnResults As Boolean) As Boolean
        blnResults = False

        Return blnResults
    End Function

    Public Sub HndlCstmPstStUpFrm(ByVal StUpCncl As Boolean)

    End Sub

    Friend Sub CSPSetUp()
        'This section writes the core Server, Port and PassWord to Outlook and the registry
        HndlStUpBtn_Click(False)
    End Sub

    'This routine can be used to add custom logic before the login process begins. A true response will 
    'cause processing to stop for the ApntmntStrt routine.
    Public Function CSPLgn() As Boolean
        ' False by default, so login processing carries on.
        Dim blnRtn As Boolean = False

        Return blnRtn

    End Function

    'This function can be used for your own custom logic for the ApntmntStrt routine
    'Return False to stop further processing
    Public Function CSPCstmStUp(ByRef MZStUpFrm As frmStUp) As Boolean
        ' True by default, so ApntmntStrt processing carries on.
        Dim blnRtn As Boolean = True

        Return blnRtn

    End Function

    'This function can be used for your own custom processing after the startup form returns with a 
    'save code.
    'Return False to stop further processing
    Public Function CSPCstmStUpRslt(ByRef ths_frmStUp As frmStUp) As Boolean
        ' True by default, so processing after the startup form carries on.
        Dim blnRtn As Boolean = True

        Return blnRtn

    End Function

    Public Sub CSPRplcBdyVrbls(ByRef oWrdDoc As Word.Document)
        Dim blnDbg As Boolean = False

        ' All body variable replacement is passed to WordRplcBdyVrbls.
        WordRplcBdyVrbls(oWrdDoc)
    End Sub

    Friend Sub MakeCSPParmAdjustment()
        'This will fire after the Datawarehouse file is selected. It will make any needed adjustments to the
        'ParametersINI parameters based on company preferences usually in the STALOR. If none are needed simply
        'do nothing

    End Sub
End Module
