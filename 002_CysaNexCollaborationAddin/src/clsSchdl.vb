Imports System.Windows.Forms

''' <summary>
''' Holds the details of one scheduled meeting as settable properties with no checks on their values.
''' The reminder and calendar defaults come from g_Parameters when the object is created.
''' </summary>
Friend Class clsSchdl

    Private m_Lctn As String                    'meeting location
    Private m_BtnInstncId As Integer            'item owning the schedule
    Private m_BtnIndx As Integer                'button owning the schedule
    Private m_FrmNw As Boolean                  'True until the schedule form has been created
    Private m_Unld As Boolean                   'True-drop the schedule once the form closes
    Private m_StrtDtTm As Date                  'meeting start
    Private m_EndDtTm As Date                   'meeting end
    Private m_Drtn As Integer                   'meeting length in minutes
    Private m_TmFrmt As String                  'pattern the times are shown in
    Private m_RmdrVlu As CheckState             'Reminder checkbox value
    Private m_RmdrTm As String                  'reminder lead time, e.g. "15 minutes"
    Private m_AdTClndr As CheckState            'Add to calendar checkbox value
    Private m_SvDfltVlus As CheckState          'Save default reminder values checked
    Private m_Sbjct As String                   'meeting subject

    Friend Property Lctn() As String
        Get
            Return m_Lctn
        End Get
        Set(ByVal value As String)
            m_Lctn = value
        End Set
    End Property

    Friend Property BtnInstncId() As Integer
        Get
            Return m_BtnInstncId
        End Get
        Set(ByVal value As Integer)
            m_BtnInstncId = value
        End Set
    End Property

    Friend Property BtnIndx() As Integer
        Get
            Return m_BtnIndx
        End Get
        Set(ByVal value As Integer)
            m_BtnIndx = value
        End Set
    End Property

    Friend Property FrmNw() As Boolean
        Get
            Return m_FrmNw
        End Get
        Set(ByVal value As Boolean)
            m_FrmNw = value
        End Set
    End Property

    Friend Property Unld() As Boolean
        Get
            Return m_Unld
        End Get
        Set(ByVal value As Boolean)
            m_Unld = value
        End Set
    End Property

    Friend Property StrtDtTm() As Date
        Get
            Return m_StrtDtTm
        End Get
        Set(ByVal value As Date)
            m_StrtDtTm = value
        End Set
    End Property

    Friend Property EndDtTm() As Date
        Get
            Return m_EndDtTm
        End Get
        Set(ByVal value As Date)
            m_EndDtTm = value
        End Set
    End Property

    Friend Property Drtn() As Integer
        Get
            Return m_Drtn
        End Get
        Set(ByVal value As Integer)
            m_Drtn = value
        End Set
    End Property

    Friend Property TmFrmt() As String
        Get
            Return m_TmFrmt
        End Get
        Set(ByVal value As String)
            m_TmFrmt = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the local time zone at the start, the daylight name when daylight saving applies.
    ''' </summary>
    Friend ReadOnly Property TmZnNm() As String
        Get
            If TimeZoneInfo.Local.IsDaylightSavingTime(m_StrtDtTm) Then
                Return TimeZoneInfo.Local.DaylightName
            End If
            Return TimeZoneInfo.Local.StandardName
        End Get
    End Property

    Friend Property RmdrVlu() As CheckState
        Get
            Return m_RmdrVlu
        End Get
        Set(ByVal value As CheckState)
            m_RmdrVlu = value
        End Set
    End Property

    Friend Property RmdrTm() As String
        Get
            Return m_RmdrTm
        End Get
        Set(ByVal value As String)
            m_RmdrTm = value
        End Set
    End Property

    Friend Property AdTClndr() As CheckState
        Get
            Return m_AdTClndr
        End Get
        Set(ByVal value As CheckState)
            m_AdTClndr = value
        End Set
    End Property

    Friend Property SvDfltVlus() As CheckState
        Get
            Return m_SvDfltVlus
        End Get
        Set(ByVal value As CheckState)
            m_SvDfltVlus = value
        End Set
    End Property

    Friend Property Sbjct() As String
        Get
            Return m_Sbjct
        End Get
        Set(ByVal value As String)
            m_Sbjct = value
        End Set
    End Property

    Public Sub New()
        'Initialize Class variables
        m_FrmNw = True
        ' The meeting starts at the next full hour and lasts one hour.
        m_StrtDtTm = Today.AddHours(Now.Hour + 1)
        m_Drtn = 60
        m_EndDtTm = m_StrtDtTm.AddMinutes(m_Drtn)
        m_TmFrmt = Replace(Globalization.DateTimeFormatInfo.CurrentInfo.ShortTimePattern, ":ss", "")
        ' The stored texts are numbers: 0 is Unchecked, 1 is Checked.
        m_RmdrVlu = CType(NumericOnly(g_Parameters.RmndrVlu), CheckState)
        m_RmdrTm = g_Parameters.RmndrTm
        m_AdTClndr = CType(NumericOnly(g_Parameters.AdTClndr), CheckState)
        ' Saving the reminder defaults always starts unchecked, whatever is stored.
        m_SvDfltVlus = CheckState.Unchecked
    End Sub
End Class
