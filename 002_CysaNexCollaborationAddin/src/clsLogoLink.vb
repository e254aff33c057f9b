Option Explicit On

''' <summary>
''' The custom logo text and link read from CustomText.xml with the XmlSerializer, which needs a
''' Public class with Public read/write properties.
''' </summary>
Public Class clsLogoLink
    Private m_AppointmentText As String         'text shown with the logo
    Private m_Link As String                    'web address the logo links to

    Public Property AppointmentText() As String
        Get
            Return m_AppointmentText
        End Get
        Set(ByVal value As String)
            m_AppointmentText = value
        End Set
    End Property

    Public Property Link() As String
        Get
            Return m_Link
        End Get
        Set(ByVal value As String)
            m_Link = value
        End Set
    End Property

End Class
