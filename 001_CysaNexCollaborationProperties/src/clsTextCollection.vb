' Loads text strings from an XML file into a SortedList keyed by name and answers lookups,
' preferring INI values when enabled. The constructor deserializes the given path into
' clsTextValues and copies each name/value pair into the list. After that the list is only read.
' Option Compare Text makes the = comparisons case-insensitive; it does not affect String.Contains
' or the SortedList keys.
Option Compare Text
#Region "clsTextCollection object class"

Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO
Imports System.Text
Imports System.Xml.Serialization

Public Class clsTextCollection

#Region "Member Data"

    Private Const clsTextCollection_marker As String = "^*|clsTextCollection.vb,$Revision: 9 $,$Date: 3/21/15 1:19p $|"
    Dim m_colTextValues As New SortedList

#End Region
#Region "Constructor for class"

    Public Sub New(ByVal strFlPth As String)
        Dim objTextValues As New clsTextValues

        objTextValues = ReadFile(strFlPth)
        CreateCollection(objTextValues)
        objTextValues = Nothing
    End Sub 'New

#End Region
#Region "Private Procedures"

    'Read text values file
    Private Function ReadFile(ByVal strFlPth As String) As clsTextValues

        Dim DataSerializer As XmlSerializer
        Dim DataString As String

        'initialize
        DataSerializer = New XmlSerializer(GetType(clsTextValues))
        ReadFile = New clsTextValues
        If My.Computer.FileSystem.FileExists(strFlPth) Then
            ' Paths containing nb-NO are decoded with the system default encoding, all others as
            ' UTF-8. Contains is a case-sensitive method call, unaffected by Option Compare Text.
            If strFlPth.Contains("nb-NO") Then
                DataString = CType(My.Computer.FileSystem.ReadAllText(strFlPth, Encoding.Default), String)
            Else
                DataString = CType(My.Computer.FileSystem.ReadAllText(strFlPth, Encoding.UTF8), String)
            End If
            Using DataReader As New StringReader(DataString)
                ReadFile = CType(DataSerializer.Deserialize(DataReader), clsTextValues)
            End Using
        End If
        DataSerializer = Nothing

    End Function

    'transfer the text values into collection
    Private Sub CreateCollection(ByVal objTextValues As clsTextValues)

        m_colTextValues.Clear()
        If Not IsNothing(objTextValues.Strings) Then
            For i As Integer = 0 To objTextValues.Strings.Length - 1
                ' A repeated Name in the file makes Add throw, so names must be unique.
                m_colTextValues.Add(objTextValues.Strings(i).Name, objTextValues.Strings(i).Value)
            Next i
        End If
        objTextValues = Nothing

    End Sub

#End Region
#Region "Collection Property methods"

    Friend ReadOnly Property StringCount() As Integer
        Get
            If IsNothing(m_colTextValues) Then
                Return 0
            Else
                Return m_colTextValues.Count
            End If
        End Get
    End Property

#End Region
#Region "Collection Public methods"

    Public Function getTextString(strKey As String) As String

        If ParametersINI.g_Parameters.UseINI = "1" Then
            getTextString = ParametersINI.g_Parameters.GetStringParameterByKey(strKey)
            ' VB string equality treats Nothing as empty, so a missing or blank INI value both
            ' fall back to the XML text. For example, INI "" with XML "Save" gives "Save". A key
            ' absent from both yields Nothing.
            If getTextString = String.Empty Then getTextString = CType(m_colTextValues(strKey), String)
        Else
            getTextString = CType(m_colTextValues(strKey), String)
        End If
    End Function

#End Region

End Class
#End Region
