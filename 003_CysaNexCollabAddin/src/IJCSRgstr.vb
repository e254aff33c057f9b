' Contract for a registration call that exchanges one string message.
Imports CysaNex.CollabAddin.jcsnwsvc

Public Interface IJCSRgstr
    Function Register(ByVal RgstrMsg As String) As String
End Interface
