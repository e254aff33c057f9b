Option Compare Text
Imports System
Imports System.IO
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports System.Collections.ObjectModel

Public Module modLanguages
    'Version 12.0.2.7 09/30/2015
    Const modLanguages_marker As String = "^*|modLanguages.vb,$Revision: 10 $,$Date: 12/20/15 9:59p $|"
    '*************************************************************
    'Load UI Language Collection
    '
    'Function:
    '   Load all UI Languages supported by this version of 
    '   addin into a collection.  This only needs to be done 
    '   once each Outlook session.
    '
    'In Parameters: n/a
    '
    'Out Parameters: n/a
    '
    '*************************************************************
    Friend Sub loadUILanguageCollection()
        Dim colFiles As ReadOnlyCollection(Of String)
        Dim intKey As Integer = 0
        Dim strValue As String
        Dim strResrcFilter As String = " PluginStrings"
        ' Only top-level .xml files are counted, and each one becomes a single language entry.
        colFiles = My.Computer.FileSystem.GetFiles(ParametersINI.g_DataFolder & "\Documents", FileIO.SearchOption.SearchTopLevelOnly, "*.xml")
        For Each strFile As String In colFiles
            strValue = System.IO.Path.GetFileNameWithoutExtension(strFile)
            ' A file named just "PluginStrings" keeps that name. Any other name loses its last 14
            ' characters, the length of " PluginStrings", so "English en-US PluginStrings.xml"
            ' gives "English en-US". A name shorter than 14 characters makes Substring throw.
            If strValue <> strResrcFilter.Trim Then
                strValue = strValue.Substring(0, strValue.Length - strResrcFilter.Length)
            End If
            ' Keys start at 0 on every call, so this relies on a single load into an empty
            ' collection.
            g_colUILanguageValues.Add(intKey, strValue)
            intKey += 1
        Next
        colFiles = Nothing
    End Sub
    '*************************************************************
    'getLanguage
    '
    'Function:
    '   Get the full System language name using locale code.
    '   This gets stored into the addin parameters as CstmPrmtr1
    '	as the UI Language that will be used.
    '   This routine only uses the resource files that were
    '   copied into the users data folder in the Documents folder.
    '
    'In Parameters: n/a
    '
    'Out Parameters: Exact matching System Language
    '
    'Error handling: called by form load routine in Error trap
    '
    '*************************************************************
    Public Function getLanguage() As String
        Dim strSysLngCurCltr As String
        Dim strReturn As String = String.Empty
        ' With no languages loaded, the result is an empty string.
        If g_colUILanguageValues.Count > 0 Then
            ' get the current culture defined for the system as a CultureInfo type 
            ' (Language ShortName-country code as a string)
            strSysLngCurCltr = System.Globalization.CultureInfo.CurrentUICulture.ToString
            strReturn = getMatchingLanguage(strSysLngCurCltr)
            If strReturn = String.Empty Then
                'get sysLngCurCltr to only the language without the country abbreviation
                strSysLngCurCltr = " " & strSysLngCurCltr.Substring(0, 3)
                strReturn = getMatchingLanguage(strSysLngCurCltr)
            End If
        End If
        Return strReturn
    End Function
    '*************************************************************
    'getMatchingLanguage
    '
    'Function:
    '   Search the g_colUILanguageValues collection for item matching the given language
    '
    'In Parameters: 
    '       Searched language
    '
    'Out Parameters: 
    '       Exact matching System Language
    '
    'Error handling: called by form load routine in Error trap
    '
    '*************************************************************
    Public Function getMatchingLanguage(ByVal strSystemLanguage As String) As String
        Dim strCapturedValue As String
        Dim strReturn As String = String.Empty
        For Each MyObject As Object In g_colUILanguageValues.Values
            strCapturedValue = MyObject.ToString()
            ' String.Contains is case-sensitive, and the first value in enumeration order that
            ' contains the search text wins.
            If strCapturedValue.Contains(strSystemLanguage) Then
                strReturn = strCapturedValue
                Exit For
            End If
        Next
        Return strReturn
    End Function
    '*************************************************************
    'getLanguageList
    '
    'Function:
    '   Get the list of languages from the names of the files
    '   with the given extension in the Documents folder,
    '   separated by "|".
    '
    'In Parameters: String
    '       The file extension to search for.
    '
    'Out Parameters: String
    '       The list of languages.
    '
    'Error handling: not called by form load routine
    '
    '*************************************************************
    Friend Function getLanguageList(ByRef strFileExtension As String) As String
        Dim colFiles As ReadOnlyCollection(Of String)
        ' Create a string builder to build the list into
        Dim sbLanguageList As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim arrsplit() As String
        Dim strPreviousValue As String = String.Empty
        Dim strReturn As String = String.Empty
        ' strFileExtension is given without the dot, for example "docx".
        colFiles = My.Computer.FileSystem.GetFiles(ParametersINI.g_DataFolder & "\Documents", FileIO.SearchOption.SearchTopLevelOnly, "*." & strFileExtension)
        If colFiles.Count > 0 Then
            For Each strFile As String In colFiles
                strReturn = System.IO.Path.GetFileName(strFile)
                arrsplit = strReturn.Split(New Char() {CChar(" ")})
                ' The first two blank-separated words of the file name form the language, so
                ' "English en-US Button1.docx" gives "English en-US". A name without a blank
                ' throws here.
                strReturn = arrsplit(0) & " " & arrsplit(1)
                ' Only repeats next to each other are dropped, so this relies on the files of one
                ' language being listed together.
                If strReturn <> strPreviousValue Then
                    strPreviousValue = strReturn
                    sbLanguageList.Append(strReturn & "|")
                End If
            Next
            strReturn = sbLanguageList.ToString
            ' Drops the trailing "|", giving for example "English en-US|French fr-FR".
            strReturn = strReturn.Substring(0, strReturn.Length - 1)
        End If
        Return strReturn.ToString
    End Function
End Module
