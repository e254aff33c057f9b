' Acts as the root object XmlSerializer reads from and writes to Profiles.xml, holding every saved
' profile in one array. clsProfileCollection turns the array into its name-keyed SortedList after
' loading and rebuilds it with ReDim Preserve before saving.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.Xml.Serialization

<Serializable()> _
Public Class clsProfiles
    Const clsProfiles_marker = "^*|clsProfiles.vb,$Revision: 11 $,$Date: 11/29/15 3:43p $|"
    ''' <summary>
    ''' Nothing on a new instance, which is what ReadFile returns when Profiles.xml is absent;
    ''' CreateCollection checks for that before looping.
    ''' </summary>
    Private _Profiles() As clsProfile

    Public Property Profiles() As clsProfile()
        Get
            Return _Profiles
        End Get
        Set(ByVal value As clsProfile())
            _Profiles = value
        End Set
    End Property

    ' Refer to INI value
    Friend Function getProfileTemplate() As clsProfile
        ' Builds an unsaved profile from the global parameter values; RecipientList alone is set
        ' empty instead of copied.
        Dim oProfile As New clsProfile
        With oProfile
            .ProfilePrmtrName = g_Parameters.PrflNmVlu
            .CSPPRMTR0 = g_Parameters.CSPPRMTR0
            .CSPPRMTR1 = g_Parameters.CSPPRMTR1
            .CSPPRMTR2 = g_Parameters.CSPPRMTR2
            .CSPPRMTR3 = g_Parameters.CSPPRMTR3
            .CSPPRMTR4 = g_Parameters.CSPPRMTR4
            .CSPPRMTR5 = g_Parameters.CSPPRMTR5
            .CSPPRMTR6 = g_Parameters.CSPPRMTR6
            .CSPPRMTR7 = g_Parameters.CSPPRMTR7
            .CSPPRMTR8 = g_Parameters.CSPPRMTR8
            .CSPPRMTR9 = g_Parameters.CSPPRMTR9
            .CSPLST0 = g_Parameters.CSPLST0
            .CSPLST1 = g_Parameters.CSPLST1
            .CstmPrmtr1 = g_Parameters.CstmPrmtr1
            .CstmPrmtr2 = g_Parameters.CstmPrmtr2
            .CstmPrmtr3 = g_Parameters.CstmPrmtr3
            .CstmPrmtr4 = g_Parameters.CstmPrmtr4
            .Subject = g_Parameters.Subject
            .RecipientList = String.Empty
        End With
        Return oProfile
    End Function
End Class
