' Keeps the saved profiles in memory in a SortedList keyed by profile name and mirrors changes
' back to Profiles.xml in the data folder. The constructor deserializes the file into a
' clsProfiles array and copies each element into the list. Add, delete and update change the list,
' then serialize the whole list back over the file. Index lookups follow sorted name order, not
' file order. Passing SvFl False leaves the file stale until a later write, which is how
' updateProfile writes only once.
#Region "clsProfileCollection object class"

Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO
Imports System.Xml.Serialization

Public Class clsProfileCollection

#Region "Member Data"

    Private Const clsProfileCollection_marker As String = "^*|clsProfileCollection.vb,$Revision: 9 $,$Date: 11/22/14 8:57p $|"
    ''' <summary>
    ''' Maps each profile name to its clsProfile; a name can appear once, since SortedList.Add
    ''' throws ArgumentException on a repeated key.
    ''' </summary>
    Dim m_colProfiles As New SortedList

#End Region
#Region "Constructor for class"

    Public Sub New()
        Dim objProfiles As New clsProfiles

        objProfiles = ReadFile()
        CreateCollection(objProfiles)
        objProfiles = Nothing
    End Sub 'New

#End Region
#Region "Private Procedures"

    'Read Profiles.xml file
    Private Function ReadFile() As clsProfiles
        Dim DataSerializer As XmlSerializer
        Dim DataString As String

        'initialize
        DataSerializer = New XmlSerializer(GetType(clsProfiles))
        ReadFile = New clsProfiles
        ' A missing file returns the empty clsProfiles, so the collection starts empty; malformed
        ' XML makes Deserialize throw out of the constructor.
        If My.Computer.FileSystem.FileExists(ParametersINI.g_DataFolder & "\Profiles.xml") Then
            DataString = CType(My.Computer.FileSystem.ReadAllText(ParametersINI.g_DataFolder & "\Profiles.xml"), String)
            Using DataReader As New StringReader(DataString)
                ReadFile = CType(DataSerializer.Deserialize(DataReader), clsProfiles)
            End Using
        End If
        DataSerializer = Nothing

    End Function

    'create Profiles.xml file
    Private Sub WriteProfilesFile()
        Dim DataSerializer As XmlSerializer
        Dim PrflPrmtrs As clsProfile
        Dim PrflsPrmtrs As clsProfiles
        Dim strKey As String
        Dim i As Integer
        Dim DataStringWriter As StringWriter
        Dim XmlNS As XmlSerializerNamespaces

        'set no namespace for serialized xml so no added fields included
        XmlNS = New XmlSerializerNamespaces
        ' Mapping an empty prefix to the empty namespace stops the serializer from adding
        ' xmlns:xsi and xmlns:xsd attributes to the root element.
        XmlNS.Add(String.Empty, String.Empty)

        'initialize for field values and write
        DataSerializer = New XmlSerializer(GetType(clsProfiles))
        PrflPrmtrs = New clsProfile
        PrflsPrmtrs = New clsProfiles
        i = 0
        ' Keys come out sorted, so the file is rewritten in name order, with the array growing one
        ' slot per key. With no profiles the array stays Nothing, which ReadFile and
        ' CreateCollection accept as empty.
        For Each strKey In m_colProfiles.Keys
            ReDim Preserve PrflsPrmtrs.Profiles(i)
            PrflsPrmtrs.Profiles(i) = CType(m_colProfiles(strKey), clsProfile)
            i += 1
        Next strKey
        DataStringWriter = New StringWriter()
        Using DataStringWriter
            DataSerializer.Serialize(DataStringWriter, PrflsPrmtrs, XmlNS)
            My.Computer.FileSystem.WriteAllText(ParametersINI.g_DataFolder & "\Profiles.xml", DataStringWriter.ToString, False)
        End Using
        DataSerializer = Nothing

    End Sub

    'transfer the profiles into collection
    Private Sub CreateCollection(ByVal objProfiles As clsProfiles)

        m_colProfiles.Clear()
        If Not IsNothing(objProfiles.Profiles) Then
            For i As Integer = 0 To objProfiles.Profiles.Length - 1
                ' A name repeated in the file makes Add throw here.
                m_colProfiles.Add(objProfiles.Profiles(i).ProfilePrmtrName, objProfiles.Profiles(i))
            Next i
        End If
        objProfiles = Nothing

    End Sub

#End Region
#Region "Collection Property methods"

    Friend ReadOnly Property ProfileCount() As Integer
        Get
            If IsNothing(m_colProfiles) Then
                Return 0
            Else
                Return m_colProfiles.Count
            End If
        End Get
    End Property

#End Region
#Region "Collection Public methods"

    Friend Function containsProfileName(ByVal strProfileName As String) As Boolean
        Return m_colProfiles.ContainsKey(strProfileName)
    End Function

    Friend Function getProfileByName(ByVal strProfileName As String) As clsProfile
        ' The SortedList indexer returns Nothing for an unknown name rather than throwing.
        Return CType(m_colProfiles(strProfileName), clsProfile)
    End Function

    Friend Function getProfileByIndex(ByVal Index As Integer) As clsProfile
        ' With profiles "Beta" and "Alpha", index 0 is "Alpha"; an out-of-range index throws
        ' ArgumentOutOfRangeException.
        Return CType(m_colProfiles.GetByIndex(Index), clsProfile)
    End Function

    Friend Function getIndexByName(ByVal strProfileName As String) As Integer
        Dim idx As Integer
        ' Returns -1 when the name is absent.
        idx = m_colProfiles.IndexOfKey(strProfileName)
        Return idx
    End Function

    Friend Function getNameByIndex(ByVal Index As Integer) As String
        Return CType(m_colProfiles.GetKey(Index), String)
    End Function

    Friend Function getProfileNameList() As IList
        Return m_colProfiles.GetKeyList()
    End Function

    Friend Function addProfile(ByVal oProfile As clsProfile, Optional ByVal SvFl As Boolean = True) As Boolean

        'check if profile name is already in use
        If containsProfileName(oProfile.ProfilePrmtrName) Then
            Dim strMsg As String = oProfile.ProfilePrmtrName & " is already in use. Select Continue to update the current profile or Cancel to return and enter a unique Profile Name."
            Dim answer As Integer = MsgBox(strMsg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
            If answer = MsgBoxResult.Ok Then
                updateProfile(oProfile.ProfilePrmtrName, oProfile)
                Return True
            Else
                Return False
            End If
        End If

        m_colProfiles.Add(oProfile.ProfilePrmtrName, oProfile)
        If SvFl Then WriteProfilesFile()
        Return True

    End Function

    Friend Sub deleteProfile(ByVal strProfileName As String, Optional ByVal SvFl As Boolean = True)

        m_colProfiles.Remove(strProfileName)
        If SvFl Then WriteProfilesFile()

    End Sub

    Friend Sub updateProfile(ByVal strOriginalProfileName As String, ByVal oProfile As clsProfile)

        'delete original object, add updated one, and write to file
        Dim oOriginalProfile As clsProfile = getProfileByName(strOriginalProfileName)
        deleteProfile(strOriginalProfileName, False)
        ' SvFl False here so the file is written once, below.
        If Not addProfile(oProfile, False) AndAlso oOriginalProfile IsNot Nothing Then
            m_colProfiles.Add(strOriginalProfileName, oOriginalProfile)
        End If
        WriteProfilesFile()

    End Sub

    Public Function getProfileTemplate() As clsProfile

        Dim objProfiles As New clsProfiles

        getProfileTemplate = objProfiles.getProfileTemplate()
        objProfiles = Nothing

    End Function

#End Region

End Class
#End Region
