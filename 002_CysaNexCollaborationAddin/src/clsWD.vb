Imports System.Windows.Forms

''' <summary>
''' Holds the details of one web session as settable properties with no checks on their values.
''' Provider, brand, host and the e-mail defaults come from g_Parameters when the object is created.
''' </summary>
Friend Class clsWD
    Private Const clsWD_marker As String = "^*|clsWD.cls,$Revision: 2 $,$Date: 8/05/13 12:03a $|"

    ''' <summary>
    ''' Fields not set in New keep their defaults: Nothing for strings, False for flags and 0 for
    ''' indexes. An ItmIndx or PrtcpntCdIndx of 0 is therefore the same as the first item.
    ''' </summary>
    Private m_Mm1 As String                     'account/customer ID
    Private m_Mm2 As String                     'Meeting password   
    Private m_EmlChkVlu As CheckState           'Select Contact checkbox value 
    Private m_EmlAdrs As String                 'email address of selected contact 
    Private m_FrmNw As Boolean                  'User has selected a conference from form
    Private m_ItmIndx As Integer                'item selected in the List box
    Private m_BtnInstncId As Integer            'Button owning the Form
    Private m_WndwHndl As Integer               'Window handle to use when starting a meeting

    Private m_Unld As Boolean                   'True-on exit, useproperties of the main form to get data, False-get dta from form  
    Private m_SvDfltVlus As CheckState          'Save default email recipient values checked
    Private m_PrtcpntCdIndx As Integer          'Selected item in the drop-down Collaborator list
    Private m_OTPrtcpntCd As String             'One-time collaborator code entered by user
    Private m_PrmntPrtcpntCd As String          'Permanent collaborator code selected from drop-down list
    Private m_Eml As Boolean                    'True-email web session details, False-Do not email web session details
    Private m_PrtcpntCd As String               'collaborator code to be used
    Private m_SrvcPrvdr As String               'service provider
    Private m_BrndNm As String                  'Brand name
    Private m_HstNm As String                   'email host name

    Friend Property HstNm() As String
        Get
            Return m_HstNm
        End Get
        Set(ByVal value As String)
            m_HstNm = value
        End Set
    End Property

    Friend Property BrndNm() As String
        Get
            Return m_BrndNm         'brand name
        End Get
        Set(ByVal value As String)
            m_BrndNm = value
        End Set
    End Property

    Friend Property SrvcPrvdr() As String
        Get
            Return m_SrvcPrvdr        'Service provider
        End Get
        Set(ByVal value As String)
            m_SrvcPrvdr = value
        End Set
    End Property

    Friend Property Eml() As Boolean
        Get
            Return m_Eml
        End Get
        Set(ByVal value As Boolean)
            m_Eml = value
        End Set
    End Property

    Friend Property PrtcpntCdindx() As Integer
        Get
            Return m_PrtcpntCdIndx
        End Get
        Set(ByVal value As Integer)
            m_PrtcpntCdIndx = value
        End Set
    End Property

    Friend Property PrmntPrtcpntCd() As String
        Get
            Return m_PrmntPrtcpntCd
        End Get
        Set(ByVal value As String)
            m_PrmntPrtcpntCd = value
        End Set
    End Property

    Friend Property OTPrtcpntCd() As String
        Get
            Return m_OTPrtcpntCd
        End Get
        Set(ByVal value As String)
            m_OTPrtcpntCd = value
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

    Friend Property Unld() As Boolean
        Get
            Return m_Unld
        End Get
        Set(ByVal value As Boolean)
            m_Unld = value
        End Set
    End Property

    Friend Property ItmIndx() As Integer
        Get
            Return m_ItmIndx
        End Get
        Set(ByVal value As Integer)
            m_ItmIndx = value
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

    Friend Property WndwHndl() As Integer
        Get
            Return m_WndwHndl
        End Get
        Set(ByVal value As Integer)
            m_WndwHndl = value
        End Set
    End Property

    Public Property FrmNw() As Boolean
        Get
            Return m_FrmNw
        End Get
        Set(ByVal value As Boolean)
            m_FrmNw = value
        End Set
    End Property

    Public Property EmlAdrs() As String
        Get
            Return m_EmlAdrs
        End Get
        Set(ByVal value As String)
            m_EmlAdrs = value
        End Set
    End Property

    Public Property EmlChkVlu() As CheckState
        Get
            Return m_EmlChkVlu
        End Get
        Set(ByVal value As CheckState)
            m_EmlChkVlu = value
        End Set
    End Property

    Public Property Mm2() As String
        Get
            Return m_Mm2
        End Get
        Set(ByVal value As String)
            m_Mm2 = value
        End Set
    End Property

    Public Property Mm1() As String
        Get
            Return m_Mm1
        End Get
        Set(ByVal value As String)
            m_Mm1 = value
        End Set
    End Property

    Public Property PrtcpntCd() As String
        Get
            Return m_PrtcpntCd
        End Get
        Set(ByVal value As String)
            m_PrtcpntCd = value
        End Set
    End Property

    Public Sub New()
        'Initialize Class variables
        m_SrvcPrvdr = g_Parameters.SrvcPrvdr
        m_BrndNm = g_Parameters.BrndNm
        m_HstNm = g_Parameters.HstNm
        ' The stored text is read as a number: 0 is Unchecked, 1 is Checked and 2 is
        ' Indeterminate. Non-numeric text throws, and other integers are cast to CheckState
        ' without any check.
        m_EmlChkVlu = CType(CInt(g_Parameters.EmlChkVlu), CheckState)
        m_EmlAdrs = g_Parameters.EmlAdrs
        ' Saving default recipients always starts unchecked, whatever is stored.
        m_SvDfltVlus = CheckState.Unchecked
    End Sub
End Class
