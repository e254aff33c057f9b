Option Compare Text
Option Explicit On 
Option Strict On

Imports System.Text
Imports System.IO
Imports System.Xml.Serialization

Public Class clsTextCollection

    Const clsTextCollection_marker = "^*|clsTextCollection.vb,$Revision: 10 $,$Date: 10/13/15 11:42p $|"

    Private m_colTextValues As New SortedList()

    ' Error, F_0043
    Friend ReadOnly Property StringCount() As Integer
        Get
            If IsNothing(m_colTextValues) Then
                Return 0
            Else
                Return m_colTextValues.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' Loads the text file here. A missing file leaves the collection empty, so any lookup without
    ''' an INI value returns Nothing.
    ''' </summary>
    Public Sub New(ByVal strFlPth As String)
        Dim oTextValues As New clsTextValues
        oTextValues = ReadFile(strFlPth)
        CreateCollection(oTextValues)

        'Clean up
        oTextValues = Nothing
    End Sub

    '''***************************************************************************
    '''*  Reads the specified TextValues file.  This could be in one of several
    '''*  languages depending on the end user's Regional and Language settings.
    '''*   
    '''*  Inputs:  strFlPth - the fully qualified path to the file
    '''* 
    '''*  Returns: TextValues object
    '''***************************************************************************
    Private Function ReadFile(ByVal strFlPth As String) As clsTextValues

        Dim serializer = New XmlSerializer(GetType(clsTextValues))
        Dim oTextValues = New clsTextValues()

        Dim xmlIn As String

        ' H_0099 - Revise Norwegian Translation
        If My.Computer.FileSystem.FileExists(strFlPth) Then
            ' Paths containing nb-NO are read in the system ANSI code page, all others as UTF-8.
            ' String.Contains is case-sensitive here.
            If strFlPth.Contains("nb-NO") Then
                xmlIn = My.Computer.FileSystem.ReadAllText(strFlPth, System.Text.Encoding.Default)
            Else
                xmlIn = My.Computer.FileSystem.ReadAllText(strFlPth, System.Text.Encoding.UTF8)
            End If
            Using reader As New StringReader(xmlIn)
                oTextValues = DirectCast(serializer.Deserialize(reader), clsTextValues)
            End Using
        End If

        'Clean up
        serializer = Nothing

        Return oTextValues

    End Function

    '***************************************************************************
    '*  Creates the SortedList of textvalues given the text values object.
    '*   
    '*  Inputs:  objTextValues - the TextValues object
    '*  
    '*  Returns: none
    '***************************************************************************
    Private Sub CreateCollection(ByVal objTextValues As clsTextValues)

        m_colTextValues.Clear()
        If Not IsNothing(objTextValues.Strings) Then
            For i As Integer = 0 To objTextValues.Strings.Length - 1
                ' A repeated or missing Name throws, so each key may appear only once in the file.
                m_colTextValues.Add(objTextValues.Strings(i).Name, objTextValues.Strings(i).Value)
            Next i
        End If

        'Clean up
        objTextValues = Nothing

    End Sub

    '***************************************************************************
    '*  Returns the text string given the key value.
    '*
    '*  Inputs:  strKey - the key to lookup the value
    '*
    '*  Returns: string corresponding to the key
    '***************************************************************************
    Public Function getTextString(ByVal strKey As String) As String

        ' H_0077 - When using the ini file, ensure defaults are obtained from the file as expected
        If g_Parameters.UseINI = "1" Then
            ' With UseINI "1", an INI value overrides the file text. An empty or Nothing result
            ' compares equal to String.Empty and falls back to the file entry.
            getTextString = g_Parameters.GetStringParameterByKey(strKey)
            If getTextString = String.Empty Then
                getTextString = CType(m_colTextValues(strKey), String)
            End If
        Else
            ' Keys are case-sensitive, and an unknown key returns Nothing.
            getTextString = CType(m_colTextValues(strKey), String)
        End If

    End Function

End Class
