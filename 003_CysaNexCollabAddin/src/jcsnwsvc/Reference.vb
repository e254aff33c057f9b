' Defines the request message for the registration operation: a request wrapping a body with one
' string, InputValue. With IsWrapped False, the body itself is the SOAP body element, named
' JCSOAddinReg in the service namespace.
Option Strict On
Option Explicit On


Namespace jcsnwsvc
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class JCSOAddinRegRequest
        
        ''' <summary>
        ''' Order 0 makes this the first and only part of the SOAP body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="JCSOAddinReg", [Namespace]:="http://www.jcstechnwsvc.com", Order:=0)>  _
        Public Body As JCSOAddinRegRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing until it is assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given body as is; a Nothing body is not checked here.
        ''' </summary>
        Public Sub New(ByVal Body As JCSOAddinRegRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.jcstechnwsvc.com")>  _
    Partial Public Class JCSOAddinRegRequestBody
        
        ''' <summary>
        ''' With EmitDefaultValue False, a Nothing InputValue is left out of the message instead of
        ''' being sent as an empty element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public InputValue As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal InputValue As String)
            MyBase.New
            Me.InputValue = InputValue
        End Sub
    End Class
End Namespace
