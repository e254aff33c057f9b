' Gives a text file of name/value strings its XML shape and loads such a file into a SortedList
' the caller owns. GetCollection must call ReadFile before CreateCollection, because the
' deserialized instance passes between them in m_objTxtVlus. XmlSerializer ignores private fields,
' so only Strings appears in the XML.
#Region "Text Values object class"

Option Strict On
Option Explicit On

Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

<Serializable()> Public Class clsTextValues

    ''' <summary>
    ''' Holds the last deserialized copy, or Nothing when the file was missing.
    ''' </summary>
    Private m_objTxtVlus As clsTextValues
    Private Const clsTextValues_marker As String = "^*|clsTextValues.vb,$Revision: 10 $,$Date: 3/01/15 8:34a $|"

#Region "Default constructor. Must be retained for serialization."

    Public Sub New()
    End Sub

#End Region
#Region "Property to store text string values"

    Private _Strings() As clsString
    Public Property Strings() As clsString()
        Get
            Return _Strings
        End Get
        Set(ByVal Value As clsString())
            _Strings = Value
        End Set
    End Property

    Friend Sub GetCollection(ByRef colGlobalCollection As SortedList, ByVal intSpclFldr As Environment.SpecialFolder, ByVal strFilePath As String)

        ReadFile(intSpclFldr, strFilePath)
        CreateCollection(colGlobalCollection)
        Return

    End Sub

    Private Sub ReadFile(ByVal intSpclFldr As Environment.SpecialFolder, ByVal strFilePath As String)

        Dim DataSerializer As XmlSerializer

        'initialize
        DataSerializer = New XmlSerializer(GetType(clsTextValues))
        ' The path is appended with no separator, so strFilePath must begin with one, e.g.
        ' "\App\Text.xml" under the chosen special folder.
        strFilePath = Environment.GetFolderPath(intSpclFldr) & strFilePath
        If My.Computer.FileSystem.FileExists(strFilePath) Then
            ' This constructor still detects a byte order mark; without one the bytes are read as UTF-8.
            Using DataFileStream As New StreamReader(strFilePath, System.Text.Encoding.UTF8)
                m_objTxtVlus = CType(DataSerializer.Deserialize(DataFileStream), clsTextValues)
            End Using
        Else
            m_objTxtVlus = Nothing
        End If
        DataSerializer = Nothing

    End Sub

    Private Sub CreateCollection(ByRef colGlobalCollection As SortedList)

        ' ByRef lets a Nothing collection be replaced by a new one the caller sees. An existing
        ' collection is emptied, so a missing file leaves it empty.
        If IsNothing(colGlobalCollection) Then
            colGlobalCollection = New SortedList
        Else
            colGlobalCollection.Clear()
        End If
        ' Processes pending window messages before filling, so the UI can respond during the load.
        System.Windows.Forms.Application.DoEvents()
        If Not IsNothing(m_objTxtVlus) AndAlso Not IsNothing(m_objTxtVlus.Strings) Then
            For i As Integer = 0 To m_objTxtVlus.Strings.Length - 1
                colGlobalCollection.Add(m_objTxtVlus.Strings(i).Name, m_objTxtVlus.Strings(i).Value)
            Next i
        End If

    End Sub

#End Region
End Class
#End Region
