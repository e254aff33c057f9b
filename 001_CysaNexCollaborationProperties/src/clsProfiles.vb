' Gives Profiles.xml its root shape: one array of profiles that XmlSerializer reads and writes
' through the public Profiles property. It also builds a new profile filled from the current
' global parameters. XmlSerializer uses the empty public constructor to create instances.
#Region "clsProfiles object class"

Option Strict On
Option Explicit On
Option Infer Off

<Serializable()> Public Class clsProfiles

    Private Const clsProfiles_marker As String = "^*|clsProfiles.vb,$Revision: 10 $,$Date: 11/27/14 9:29a $|"
    ''' <summary>
    ''' Stays Nothing until set; callers treat Nothing as having no profiles.
    ''' </summary>
    Private _Profiles() As clsProfile

    Public Sub New()

    End Sub

    Public Property Profiles() As clsProfile()
        Get
            Return _Profiles
        End Get
        Set(ByVal Value() As clsProfile)
            _Profiles = Value
        End Set
    End Property

    Friend Function getProfileTemplate() As clsProfile

        'create blank profile and return to calling module
        getProfileTemplate = New clsProfile

        With getProfileTemplate
            .ProfilePrmtrName = ParametersINI.g_Parameters.PrflNmVlu
            .CSPPRMTR0 = ParametersINI.g_Parameters.CSPPRMTR0
            .CSPPRMTR1 = ParametersINI.g_Parameters.CSPPRMTR1
            .CSPPRMTR2 = ParametersINI.g_Parameters.CSPPRMTR2
            .CSPPRMTR3 = ParametersINI.g_Parameters.CSPPRMTR3
            .CSPPRMTR4 = ParametersINI.g_Parameters.CSPPRMTR4
            .CSPPRMTR5 = ParametersINI.g_Parameters.CSPPRMTR5
            .CSPPRMTR6 = ParametersINI.g_Parameters.CSPPRMTR6
            .CSPPRMTR7 = ParametersINI.g_Parameters.CSPPRMTR7
            .CSPPRMTR8 = ParametersINI.g_Parameters.CSPPRMTR8
            .CSPPRMTR9 = ParametersINI.g_Parameters.CSPPRMTR9
            .CSPLST0 = ParametersINI.g_Parameters.CSPLST0
            .CSPLST1 = ParametersINI.g_Parameters.CSPLST1
            .CstmPrmtr1 = ParametersINI.g_Parameters.CstmPrmtr1
            .CstmPrmtr2 = ParametersINI.g_Parameters.CstmPrmtr2
            .CstmPrmtr3 = ParametersINI.g_Parameters.CstmPrmtr3
            .CstmPrmtr4 = ParametersINI.g_Parameters.CstmPrmtr4
            .Subject = ParametersINI.g_Parameters.Subject
        End With

    End Function

End Class
#End Region
