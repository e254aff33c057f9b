#Region "clsProfile object class"

Option Strict On
Option Explicit On
Option Infer Off

''' <summary>
''' One named profile as stored in Profiles.xml. XmlSerializer writes only public read/write
''' properties, so every public property here becomes an element and Action is never saved.
''' </summary>
<Serializable()> Public Class clsProfile

#Region "Member Data - Stores Profile properties values from configuration file"

    ''' <summary>
    ''' Private and constant, so XmlSerializer ignores it and it never appears as an element in
    ''' Profiles.xml.
    ''' </summary>
    Private Const clsProfile_marker As String = "^*|clsProfile.vb,$Revision: 13 $,$Date: 11/27/14 9:29a $|"
    ''' <summary>
    ''' Holds Nothing until it is assigned, so a profile built with New has no name. XmlSerializer
    ''' leaves a Nothing string property out of the XML it writes, so such a value reads back as
    ''' Nothing.
    ''' </summary>
    Private _ProfilePrmtrName As String
    ''' <summary>
    ''' Ten string slots, numbered 0 to 9. Each has a matching public property and can be reached by
    ''' name through setPropertyByName and getPropertyByName. Like every String field here, they
    ''' start as Nothing.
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
    ''' Two list slots, numbered from 0 like the CSPPRMTR fields. Their values are stored and
    ''' serialized as plain strings, and this class never parses them.
    ''' </summary>
    Private _CSPLST0 As String
    Private _CSPLST1 As String
    ''' <summary>
    ''' Custom slots are numbered from 1, not 0, so a name such as CstmPrmtr0 falls to Case Else in
    ''' both name-based accessors.
    ''' </summary>
    Private _CstmPrmtr1 As String
    Private _CstmPrmtr2 As String
    Private _CstmPrmtr3 As String
    Private _CstmPrmtr4 As String
    Private _Subject As String
    ''' <summary>
    ''' An Integer, so it starts at 0. It has no case label in either name-based accessor, and only
    ''' the Friend Action property reaches it.
    ''' </summary>
    Private _Action As Integer
#End Region
#Region "Constructor for class"

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor to rebuild profiles from
    ''' Profiles.xml.
    ''' </summary>
    Public Sub New()

    End Sub
#End Region
#Region "Profile Property methods"

    ''' <summary>
    ''' This name is the key in clsProfileCollection's sorted list. Changing it on a profile already
    ''' in the list does not re-key the entry, so rename through updateProfile.
    ''' </summary>
    Public Property ProfilePrmtrName() As String
        Get
            Return _ProfilePrmtrName
        End Get
        Set(ByVal Value As String)
            _ProfilePrmtrName = Value
        End Set
    End Property

    ''' <summary>
    ''' No XmlElement attribute is applied, so this property's name is its element name in
    ''' Profiles.xml. Renaming this or any sibling property changes the file format and must be
    ''' matched in both Select Case blocks below.
    ''' </summary>
    Public Property CSPPRMTR0() As String
        Get
            Return _CSPPRMTR0
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR0 = Value
        End Set
    End Property

    Public Property CSPPRMTR1() As String
        Get
            Return _CSPPRMTR1
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR1 = Value
        End Set
    End Property

    Public Property CSPPRMTR2() As String
        Get
            Return _CSPPRMTR2
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR2 = Value
        End Set
    End Property

    Public Property CSPPRMTR3() As String
        Get
            Return _CSPPRMTR3
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR3 = Value
        End Set
    End Property

    Public Property CSPPRMTR4() As String
        Get
            Return _CSPPRMTR4
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR4 = Value
        End Set
    End Property

    Public Property CSPPRMTR5() As String
        Get
            Return _CSPPRMTR5
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR5 = Value
        End Set
    End Property

    Public Property CSPPRMTR6() As String
        Get
            Return _CSPPRMTR6
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR6 = Value
        End Set
    End Property

    Public Property CSPPRMTR7() As String
        Get
            Return _CSPPRMTR7
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR7 = Value
        End Set
    End Property

    Public Property CSPPRMTR8() As String
        Get
            Return _CSPPRMTR8
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR8 = Value
        End Set
    End Property

    Public Property CSPPRMTR9() As String
        Get
            Return _CSPPRMTR9
        End Get
        Set(ByVal Value As String)
            _CSPPRMTR9 = Value
        End Set
    End Property

    Public Property CSPLST0() As String
        Get
            Return _CSPLST0
        End Get
        Set(ByVal Value As String)
            _CSPLST0 = Value
        End Set
    End Property

    Public Property CSPLST1() As String
        Get
            Return _CSPLST1
        End Get
        Set(ByVal Value As String)
            _CSPLST1 = Value
        End Set
    End Property

    Public Property CstmPrmtr1() As String
        Get
            Return _CstmPrmtr1
        End Get
        Set(ByVal Value As String)
            _CstmPrmtr1 = Value
        End Set
    End Property

    Public Property CstmPrmtr2() As String
        Get
            Return _CstmPrmtr2
        End Get
        Set(ByVal Value As String)
            _CstmPrmtr2 = Value
        End Set
    End Property

    Public Property CstmPrmtr3() As String
        Get
            Return _CstmPrmtr3
        End Get
        Set(ByVal Value As String)
            _CstmPrmtr3 = Value
        End Set
    End Property

    Public Property CstmPrmtr4() As String
        Get
            Return _CstmPrmtr4
        End Get
        Set(ByVal Value As String)
            _CstmPrmtr4 = Value
        End Set
    End Property

    ''' <summary>
    ''' This is a plain string slot like the others, and nothing in this class checks its content or
    ''' length.
    ''' </summary>
    Public Property Subject() As String
        Get
            Return _Subject
        End Get
        Set(ByVal Value As String)
            _Subject = Value
        End Set
    End Property

    ''' <summary>
    ''' Friend, so XmlSerializer skips it. Profiles read from the file always start with Action = 0.
    ''' </summary>
    Friend Property Action() As Integer
        Get
            Return _Action
        End Get
        Set(ByVal Value As Integer)
            _Action = Value
        End Set
    End Property

    ''' <summary>
    ''' Matches names exactly, case included, because this file uses the default binary compare;
    ''' "subject" returns False. An unknown name returns False and changes nothing. Action cannot be
    ''' set here. The case labels must stay equal to the property names, which are also the XML
    ''' element names.
    ''' </summary>
    Friend Function setPropertyByName(ByVal PrmtrNm As String, ByVal PrmtrValue As String) As Boolean

        ' Starts as True, so each matched case only needs to assign its property, and only Case
        ' Else turns the result to False. For example, ("CSPPRMTR3", "abc") sets CSPPRMTR3 and
        ' returns True, while ("Action", "1") returns False and leaves every field as it was.
        setPropertyByName = True

        ' Visual Basic string comparison treats a Nothing name as an empty string, so a Nothing
        ' PrmtrNm matches no label and ends in Case Else.
        Select Case PrmtrNm
            Case "ProfilePrmtrName"
                ' Values are stored as given, with no trimming or validation. Passing Nothing
                ' returns the slot to its unset state, which getPropertyByName then reports as
                ' String.Empty.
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
            Case Else
                ' The only path that returns False, so callers can use the result to detect a
                ' misspelled or unsupported property name.
                setPropertyByName = False
        End Select

    End Function

    ''' <summary>
    ''' Never returns Nothing. Unknown names and properties that were never set both give
    ''' String.Empty. Name matching is case-sensitive, as in setPropertyByName, and Action cannot be
    ''' read here.
    ''' </summary>
    Friend Function getPropertyByName(ByVal PropertyName As String) As String

        ' Preset so that an unmatched name already yields String.Empty before the Select runs.
        getPropertyByName = String.Empty

        Select Case PropertyName
            Case "ProfilePrmtrName"
                ' A matched case copies the property as it is, which is Nothing if the property
                ' was never set or was set to Nothing. The IsNothing check after the Select
                ' replaces that with String.Empty.
                getPropertyByName = ProfilePrmtrName
            Case "CSPPRMTR0"
                getPropertyByName = CSPPRMTR0
            Case "CSPPRMTR1"
                getPropertyByName = CSPPRMTR1
            Case "CSPPRMTR2"
                getPropertyByName = CSPPRMTR2
            Case "CSPPRMTR3"
                getPropertyByName = CSPPRMTR3
            Case "CSPPRMTR4"
                getPropertyByName = CSPPRMTR4
            Case "CSPPRMTR5"
                getPropertyByName = CSPPRMTR5
            Case "CSPPRMTR6"
                getPropertyByName = CSPPRMTR6
            Case "CSPPRMTR7"
                getPropertyByName = CSPPRMTR7
            Case "CSPPRMTR8"
                getPropertyByName = CSPPRMTR8
            Case "CSPPRMTR9"
                getPropertyByName = CSPPRMTR9
            Case "CSPLST0"
                getPropertyByName = CSPLST0
            Case "CSPLST1"
                getPropertyByName = CSPLST1
            Case "CstmPrmtr1"
                getPropertyByName = CstmPrmtr1
            Case "CstmPrmtr2"
                getPropertyByName = CstmPrmtr2
            Case "CstmPrmtr3"
                getPropertyByName = CstmPrmtr3
            Case "CstmPrmtr4"
                getPropertyByName = CstmPrmtr4
            Case "Subject"
                getPropertyByName = Subject
            Case Else
                ' Repeats the preset empty result. Unknown names end here, including Nothing and
                ' "Action".
                getPropertyByName = ""
        End Select

        'check if nothing
        If IsNothing(getPropertyByName) Then getPropertyByName = String.Empty

    End Function

#End Region

End Class
#End Region
