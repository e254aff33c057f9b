' Holds one named profile as a set of string settings plus an integer action code, with a
' name-based getter and setter that map each public string property by its exact property name.
' clsProfileCollection keys these objects by ProfilePrmtrName in a SortedList and saves them
' inside clsProfiles to Profiles.xml through XmlSerializer, which writes the public properties.
' Action is Friend, so it is neither saved to the file nor reachable by name. Because Option
' Compare Text is on, the Select Case name matches in both lookup functions ignore letter case.
Option Compare Text
Option Explicit On 
Option Strict On

''' <summary>
''' The attribute marks the class for runtime serialization; the XML file itself is produced by
''' XmlSerializer from the public properties and does not depend on it.
''' </summary>
<Serializable()> _
Public Class clsProfile

    Const clsProfile_marker = "^*|clsProfile.vb,$Revision: 14 $,$Date: 11/29/15 3:43p $|"

    ''' <summary>
    ''' Profile name; clsProfileCollection uses it as the SortedList key when adding, so it must be
    ''' unique there, and a duplicate makes addProfile ask whether to overwrite.
    ''' </summary>
    Private _ProfilePrmtrName As String
    ''' <summary>
    ''' Ten numbered parameters, 0 to 9, each settable and readable by its property name through the
    ''' two functions below.
    ''' </summary>
    Private _CSPPRMTR0 As String
    Private _CSPPRMTR1 As String
    Private _CSPPRMTR2 As String
    Private _CSPPRMTR3 As String
    Private _CSPPRMTR4 As String
    Private _CSPPRMTR5 As String
    Private _CSPPRMTR6 As String
    Private _CSPPRMTR7 As String
    Private _CSPPRMTR8 As String
    Private _CSPPRMTR9 As String
    ''' <summary>
    ''' Two list values, also reachable by name as CSPLST0 and CSPLST1.
    ''' </summary>
    Private _CSPLST0 As String
    Private _CSPLST1 As String
    ''' <summary>
    ''' Four custom parameters, numbered from 1 rather than 0, so CstmPrmtr0 is not a recognised
    ''' name.
    ''' </summary>
    Private _CstmPrmtr1 As String
    Private _CstmPrmtr2 As String
    Private _CstmPrmtr3 As String
    Private _CstmPrmtr4 As String
    Private _Subject As String
    ''' <summary>
    ''' Stored as one string; nothing here splits it into separate recipients, and the template from
    ''' clsProfiles starts it empty.
    ''' </summary>
    Private _RecipientList As String
    ''' <summary>
    ''' Action sits outside the name lookups and, being Friend, is not written to Profiles.xml, so
    ''' it is 0 on any profile reloaded from the file.
    ''' </summary>
    Private _Action As Integer

    Public Property ProfilePrmtrName() As String
        Get
            Return _ProfilePrmtrName
        End Get
        Set(ByVal value As String)
            _ProfilePrmtrName = value
        End Set
    End Property

    Public Property CSPPRMTR0() As String
        Get
            Return _CSPPRMTR0
        End Get
        Set(ByVal value As String)
            _CSPPRMTR0 = value
        End Set
    End Property

    Public Property CSPPRMTR1() As String
        Get
            Return _CSPPRMTR1
        End Get
        Set(ByVal value As String)
            _CSPPRMTR1 = value
        End Set
    End Property

    Public Property CSPPRMTR2() As String
        Get
            Return _CSPPRMTR2
        End Get
        Set(ByVal value As String)
            _CSPPRMTR2 = value
        End Set
    End Property

    Public Property CSPPRMTR3() As String
        Get
            Return _CSPPRMTR3
        End Get
        Set(ByVal value As String)
            _CSPPRMTR3 = value
        End Set
    End Property

    Public Property CSPPRMTR4() As String
        Get
            Return _CSPPRMTR4
        End Get
        Set(ByVal value As String)
            _CSPPRMTR4 = value
        End Set
    End Property

    Public Property CSPPRMTR5() As String
        Get
            Return _CSPPRMTR5
        End Get
        Set(ByVal value As String)
            _CSPPRMTR5 = value
        End Set
    End Property

    Public Property CSPPRMTR6() As String
        Get
            Return _CSPPRMTR6
        End Get
        Set(ByVal value As String)
            _CSPPRMTR6 = value
        End Set
    End Property

    Public Property CSPPRMTR7() As String
        Get
            Return _CSPPRMTR7
        End Get
        Set(ByVal value As String)
            _CSPPRMTR7 = value
        End Set
    End Property

    Public Property CSPPRMTR8() As String
        Get
            Return _CSPPRMTR8
        End Get
        Set(ByVal value As String)
            _CSPPRMTR8 = value
        End Set
    End Property

    Public Property CSPPRMTR9() As String
        Get
            Return _CSPPRMTR9
        End Get
        Set(ByVal value As String)
            _CSPPRMTR9 = value
        End Set
    End Property

    Public Property CSPLST0() As String
        Get
            Return _CSPLST0
        End Get
        Set(ByVal value As String)
            _CSPLST0 = value
        End Set
    End Property

    Public Property CSPLST1() As String
        Get
            Return _CSPLST1
        End Get
        Set(ByVal value As String)
            _CSPLST1 = value
        End Set
    End Property

    Public Property CstmPrmtr1() As String
        Get
            Return _CstmPrmtr1
        End Get
        Set(ByVal value As String)
            _CstmPrmtr1 = value
        End Set
    End Property

    Public Property CstmPrmtr2() As String
        Get
            Return _CstmPrmtr2
        End Get
        Set(ByVal value As String)
            _CstmPrmtr2 = value
        End Set
    End Property

    Public Property CstmPrmtr3() As String
        Get
            Return _CstmPrmtr3
        End Get
        Set(ByVal value As String)
            _CstmPrmtr3 = value
        End Set
    End Property

    Public Property CstmPrmtr4() As String
        Get
            Return _CstmPrmtr4
        End Get
        Set(ByVal value As String)
            _CstmPrmtr4 = value
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return _Subject
        End Get
        Set(ByVal value As String)
            _Subject = value
        End Set
    End Property

    Public Property RecipientList() As String
        Get
            Return _RecipientList
        End Get
        Set(ByVal value As String)
            _RecipientList = value
        End Set
    End Property

    Friend Property Action() As Integer
        Get
            Return _Action
        End Get
        Set(ByVal value As Integer)
            _Action = value
        End Set
    End Property

    '***************************************************************************
    '*  Sets the Parameter value given the Name.
    '*
    '*  Inputs: PrmtrNm - the parameter name
    '*          PrmtrValue - the parameter value
    '*
    '*  Returns: TRUE if node found and value set
    '***************************************************************************
    Friend Function setPropertyByName(ByVal PrmtrNm As String, ByVal PrmtrValue As String) As Boolean

        ' b starts True and only the Case Else branch clears it, so any listed name reports
        ' success even when the value is Nothing or empty.
        Dim b As Boolean

        b = True

        ' Matching ignores case under Option Compare Text: setPropertyByName("subject", "Hi")
        ' takes the Subject branch and returns True, while "Subjects" or "Action" falls to Case
        ' Else and returns False with no field changed.
        Select Case PrmtrNm
            Case "ProfilePrmtrName"
                ' Changing the name here does not re-key an object already stored in
                ' clsProfileCollection; updateProfile removes the entry under the original name
                ' and adds it again under the new one.
                ProfilePrmtrName = PrmtrValue
            Case "CSPPRMTR0"
                CSPPRMTR0 = PrmtrValue
            Case "CSPPRMTR1"
                CSPPRMTR1 = PrmtrValue
            Case "CSPPRMTR2"
                CSPPRMTR2 = PrmtrValue
            Case "CSPPRMTR3"
                CSPPRMTR3 = PrmtrValue
            Case "CSPPRMTR4"
                CSPPRMTR4 = PrmtrValue
            Case "CSPPRMTR5"
                CSPPRMTR5 = PrmtrValue
            Case "CSPPRMTR6"
                CSPPRMTR6 = PrmtrValue
            Case "CSPPRMTR7"
                CSPPRMTR7 = PrmtrValue
            Case "CSPPRMTR8"
                CSPPRMTR8 = PrmtrValue
            Case "CSPPRMTR9"
                CSPPRMTR9 = PrmtrValue
            Case "CSPLST0"
                CSPLST0 = PrmtrValue
            Case "CSPLST1"
                CSPLST1 = PrmtrValue
            Case "CstmPrmtr1"
                CstmPrmtr1 = PrmtrValue
            Case "CstmPrmtr2"
                CstmPrmtr2 = PrmtrValue
            Case "CstmPrmtr3"
                CstmPrmtr3 = PrmtrValue
            Case "CstmPrmtr4"
                CstmPrmtr4 = PrmtrValue
            Case "Subject"
                Subject = PrmtrValue
            Case "RecipientList"
                RecipientList = PrmtrValue
            Case Else
                b = False
        End Select

        Return b

    End Function


    '***************************************************************************
    '*  Returns the Parameter value if given the Name.
    '*
    '*  Inputs: PropertyName - the parameter name
    '*
    '*  Returns: the parameter value
    '***************************************************************************
    Friend Function getPropertyByName(ByVal PropertyName As String) As String

        ' Unknown names and unset fields both come back as an empty string, so a caller cannot
        ' tell a misspelt name from a property that was never set.
        Dim str As String = String.Empty

        ' Uses the same nineteen case-insensitive names as setPropertyByName, so a value set by
        ' name can be read back by the same name in any letter case.
        Select Case PropertyName
            Case "ProfilePrmtrName"
                str = ProfilePrmtrName
            Case "CSPPRMTR0"
                str = CSPPRMTR0
            Case "CSPPRMTR1"
                str = CSPPRMTR1
            Case "CSPPRMTR2"
                str = CSPPRMTR2
            Case "CSPPRMTR3"
                str = CSPPRMTR3
            Case "CSPPRMTR4"
                str = CSPPRMTR4
            Case "CSPPRMTR5"
                str = CSPPRMTR5
            Case "CSPPRMTR6"
                str = CSPPRMTR6
            Case "CSPPRMTR7"
                str = CSPPRMTR7
            Case "CSPPRMTR8"
                str = CSPPRMTR8
            Case "CSPPRMTR9"
                str = CSPPRMTR9
            Case "CSPLST0"
                str = CSPLST0
            Case "CSPLST1"
                str = CSPLST1
            Case "CstmPrmtr1"
                str = CstmPrmtr1
            Case "CstmPrmtr2"
                str = CstmPrmtr2
            Case "CstmPrmtr3"
                str = CstmPrmtr3
            Case "CstmPrmtr4"
                str = CstmPrmtr4
            Case "Subject"
                str = Subject
            Case "RecipientList"
                str = RecipientList
            Case Else
                str = ""
        End Select

        ' Fields never assigned are Nothing; this step turns them into String.Empty, so the
        ' function never returns Nothing. For example, a new clsProfile asked for "Subject" gives
        ' an empty string rather than Nothing.
        If IsNothing(str) Then
            str = String.Empty
        End If

        Return str

    End Function


End Class
