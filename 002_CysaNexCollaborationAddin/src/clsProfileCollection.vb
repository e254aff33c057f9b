Option Compare Text
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Keeps profiles keyed by ProfilePrmtrName in a SortedList and mirrors every saved change to
''' Profiles.xml in g_DataFolder.
''' </summary>
Public Class clsProfileCollection

    Const clsProfileCollection_marker = "^*|clsProfileCollection.vb,$Revision: 9 $,$Date: 11/22/14 8:57p $|"

    ''' <summary>
    ''' The default comparer is case-sensitive despite Option Compare Text, so "Sales" and
    ''' "sales" are separate keys. Indexes follow sorted key order.
    ''' </summary>
    Private m_colProfiles As New SortedList()

    Friend ReadOnly Property ProfileCount() As Integer
        Get
            If IsNothing(m_colProfiles) Then
                Return 0
            Else
                Return m_colProfiles.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' Loads the file here. Malformed XML, or a repeated or missing profile name in the file,
    ''' makes the constructor throw.
    ''' </summary>
    Public Sub New()
        Dim oProfiles As New clsProfiles
        oProfiles = ReadFile()
        CreateCollection(oProfiles)

        'Clean up
        oProfiles = Nothing
    End Sub

    '***************************************************************************
    '*  Reads the Profiles file.  
    '*   
    '*  Inputs:  none
    '* 
    '*  Returns: Profiles object
    '***************************************************************************
    Private Function ReadFile() As clsProfiles
        Dim serializer = New XmlSerializer(GetType(clsProfiles))
        Dim oProfiles = New clsProfiles()

        ' A missing file is not an error. The collection simply starts empty.
        If My.Computer.FileSystem.FileExists(g_DataFolder + "\Profiles.xml") Then
            Dim xmlIn As String = My.Computer.FileSystem.ReadAllText(g_DataFolder + "\Profiles.xml")
            Using reader As New StringReader(xmlIn)
                oProfiles = DirectCast(serializer.Deserialize(reader), clsProfiles)
            End Using
        End If

        serializer = Nothing

        Return oProfiles
    End Function

    '***************************************************************************
    '*  Writes the Profiles file.
    '*   
    '*  Inputs:  none
    '*  
    '*  Returns: none
    '***************************************************************************
    Private Sub WriteProfilesFile()
        Dim serializer = New XmlSerializer(GetType(clsProfiles))
        Dim namespaces = New XmlSerializerNamespaces()
        ' The empty prefix mapping keeps the xsi and xsd namespace declarations off the root
        ' element.
        namespaces.Add(String.Empty, String.Empty)
        Dim objProfile As New clsProfile
        Dim objProfiles As New clsProfiles
        Dim i As Integer = 0
        ' Profiles are written in sorted key order. With none, Profiles stays Nothing and the
        ' file holds only the root element.
        For Each key As String In m_colProfiles.Keys
            ReDim Preserve objProfiles.Profiles(i)
            objProfiles.Profiles(i) = DirectCast(m_colProfiles(key), clsProfile)
            i += 1
        Next
        Using writer = New StringWriter()
            serializer.Serialize(writer, objProfiles, namespaces)
            ' Every save overwrites the whole file.
            My.Computer.FileSystem.WriteAllText(g_DataFolder + "\Profiles.xml", writer.ToString(), False)
        End Using

        'Clean up
        serializer = Nothing
    End Sub

    '***************************************************************************
    '*  Creates the SortedList of Profile collections given the Profiles object.
    '*   
    '*  Inputs:  objProfiles - the Profiles object
    '*  
    '*  Returns: none
    '***************************************************************************
    Private Sub CreateCollection(ByVal objProfiles As clsProfiles)
        m_colProfiles.Clear()
        If Not IsNothing(objProfiles.Profiles) Then
            For i As Integer = 0 To objProfiles.Profiles.Length - 1
                ' Add throws on a repeated name and on a Nothing name, so each profile in the
                ' file needs a distinct, present ProfilePrmtrName.
                m_colProfiles.Add(objProfiles.Profiles(i).ProfilePrmtrName, objProfiles.Profiles(i))
            Next i
        End If

        'Clean up
        objProfiles = Nothing
    End Sub

    '***************************************************************************
    '*  Function to check for existence of Profile Name in Parameters.
    '*
    '*  Inputs: strProfileName - the unique profile name
    '*
    '*  Returns: TRUE if PrflNm exists
    '***************************************************************************
    Friend Function containsProfileName(ByVal strProfileName As String) As Boolean
        Return m_colProfiles.ContainsKey(strProfileName)
    End Function

    '***************************************************************************
    '*  Returns the Profile object given the name.
    '*
    '*  Inputs:  strProfileName - the unique profile name
    '*
    '*  Returns: Profile object
    '***************************************************************************
    Friend Function getProfileByName(ByVal strProfileName As String) As clsProfile
        ' A name not in the list gives Nothing rather than an error.
        Return CType(m_colProfiles(strProfileName), clsProfile)
    End Function

    '***************************************************************************
    '*  Returns the Profile object given the index.
    '*
    '*  Inputs:  Index - the requested index
    '*
    '*  Returns: Profile object
    '***************************************************************************
    Friend Function getProfileByIndex(ByVal Index As Integer) As clsProfile
        ' Indexes follow sorted name order and shift after any add or delete. An index outside
        ' 0 to ProfileCount - 1 throws.
        Return CType(m_colProfiles.GetByIndex(Index), clsProfile)
    End Function

    '***************************************************************************
    '*  Returns the index for the given the Profile Name.
    '*
    '*  Inputs:  strProfileName - the Profile name
    '*
    '*  Returns: Index
    '***************************************************************************
    Friend Function getIndexByName(ByVal strProfileName As String) As Integer
        Dim Idx As Integer
        ' Returns -1 when the name is not present.
        Idx = m_colProfiles.IndexOfKey(strProfileName)
        Return Idx
    End Function

    '***************************************************************************
    '*  Returns Name given the Index.
    '*
    '*  Inputs:  Index - the requested index
    '*
    '*  Returns: Profile Name
    '***************************************************************************
    Friend Function getNameByIndex(ByVal Index As Integer) As String
        Return CType(m_colProfiles.GetKey(Index), String)
    End Function

    '***************************************************************************
    '*  Returns the list of Profile names in the collection.
    '*   
    '*  Inputs:  none
    '*  
    '*  Returns:  IList of Profile names
    '***************************************************************************
    Friend Function getProfileNameList() As IList
        ' A read-only live view: later adds and deletes show in it, and it cannot be changed
        ' through it.
        Return CType(m_colProfiles.GetKeyList, IList)
    End Function

    '***************************************************************************
    '*  Adds a Profile to the collection and writes the Profiles file
    '*
    '*  Inputs: oProfile - the Profile object
    '*          
    '*  Returns: True if successful
    '**************************************************************************
    Friend Function addProfile(ByVal oProfile As clsProfile, Optional ByVal SvFl As Boolean = True) As Boolean

        ' A duplicate name is offered as an overwrite. Ok replaces the stored profile and
        ' always writes the file, whatever SvFl says.
        If containsProfileName(oProfile.ProfilePrmtrName) Then
            Dim msg As String
            Dim intResult As Integer

            msg = oProfile.ProfilePrmtrName & " is already in use. Select Continue to update the current profile " + _
                    "or Cancel to return and enter a unique Profile Name."

            intResult = MsgBox(msg, MsgBoxStyle.Exclamation Or _
                     MsgBoxStyle.OkCancel, Nothing)
            If intResult = MsgBoxResult.Ok Then
                updateProfile(oProfile.ProfilePrmtrName, oProfile)
                Return True
            Else
                Return False
            End If
        End If

        ' Add Profile
        m_colProfiles.Add(oProfile.ProfilePrmtrName, oProfile)

        ' Write the file
        If SvFl Then
            ' The stored entry is oProfile itself, not a copy, so later edits to that object
            ' reach the file on the next save.
            WriteProfilesFile()
        End If

        Return True

    End Function

    '***************************************************************************
    '*  Deletes a Profile from the collection and writes the Profiles file
    '*
    '*  Inputs: strProfileName - the profile name
    '*          
    '*  Returns: none
    '**************************************************************************
    Friend Sub deleteProfile(ByVal strProfileName As String, Optional ByVal SvFl As Boolean = True)

        ' Remove Profile
        m_colProfiles.Remove(strProfileName)

        ' Write the file
        If SvFl Then
            ' A name not in the list is ignored without error.
            WriteProfilesFile()
        End If

    End Sub

    '***************************************************************************
    '*  Updates a Profile in the collection and writes the Profiles file
    '*
    '*  Inputs: strOriginalProfileName - original Profile name
    '*          oProfile - the Profile object (updated )
    '*          
    '*  Returns: none
    '**************************************************************************
    Friend Sub updateProfile(ByVal strOriginalProfileName As String, ByVal oProfile As clsProfile)

        ' Removing first lets an unchanged name pass addProfile without the duplicate prompt,
        ' and covers renames, since the key is the old name. Both steps skip saving, so the
        ' file is written once below.
        Dim oOriginalProfile As clsProfile = getProfileByName(strOriginalProfileName)
        deleteProfile(strOriginalProfileName, False)
        If Not addProfile(oProfile, False) Then
            ' Cancelled at the overwrite prompt: put the original back and leave the file as is.
            If Not IsNothing(oOriginalProfile) Then
                ' The caller may have renamed this same object already.
                oOriginalProfile.ProfilePrmtrName = strOriginalProfileName
                m_colProfiles.Add(strOriginalProfileName, oOriginalProfile)
            End If
            Return
        End If

        ' Write the file
        WriteProfilesFile()

    End Sub

    '***************************************************************************
    '*  Returns template Profile.
    '*
    '*  Inputs:  none
    '*
    '*  Returns: Profile object
    '***************************************************************************
    Public Function getProfileTemplate() As clsProfile
        ' Returns a new profile from g_Parameters. It is not added to the collection.
        Dim objProfiles As New clsProfiles
        Dim oProfile As clsProfile
        oProfile = objProfiles.getProfileTemplate
        Return oProfile
    End Function


End Class
