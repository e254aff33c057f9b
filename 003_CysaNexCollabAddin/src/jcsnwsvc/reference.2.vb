' Client proxy for a SOAP registration operation exposed as a WCF service contract. A caller
' passes a string to JCSOAddinReg, which packs it into a request body and sends it through the
' contract interface to the ClientBase channel. It then takes the string result from the response
' body. The response message is unwrapped, so its body class is serialized directly as the SOAP
' body element.
Option Compare Text
Option Strict On
Option Explicit On


Namespace jcsnwsvc
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class JCSOAddinRegResponse
        
        ''' <summary>
        ''' Because the message is unwrapped, this single member is the SOAP body, and its element
        ''' name and namespace must match the service's reply for deserialization to bind it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="JCSOAddinRegResponse", [Namespace]:="http://addinsvc.example", Order:=0)>  _
        Public Body As JCSOAddinRegResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As JCSOAddinRegResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://addinsvc.example")>  _
    Partial Public Class JCSOAddinRegResponseBody
        
        ''' <summary>
        ''' With EmitDefaultValue false, a Nothing result is left out of the serialized XML rather
        ''' than written as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public JCSOAddinRegResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal JCSOAddinRegResult As String)
            MyBase.New
            Me.JCSOAddinRegResult = JCSOAddinRegResult
        End Sub
    End Class
    
    ''' <summary>
    ''' ConfigurationName is the contract name that endpoint entries in application configuration
    ''' must give for the constructors taking an endpoint configuration name to find them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://addinsvc.example", ConfigurationName:="jcsnwsvc.JCSOAddinServiceSoap")>  _
    Public Interface JCSOAddinServiceSoap
        
        ''' <summary>
        ''' ReplyAction "*" accepts a reply with any SOAP action, while the request Action must
        ''' match the operation the service exposes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://addinsvc.example/JCSOAddinReg", ReplyAction:="*")>  _
        Function JCSOAddinReg(ByVal request As JCSOAddinRegRequest) As JCSOAddinRegResponse
    End Interface
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class JCSOAddinServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of JCSOAddinServiceSoap)
        Implements JCSOAddinServiceSoap
        
        ''' <summary>
        ''' With no arguments, ClientBase reads the endpoint for this contract from application
        ''' configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function jcsnwsvc_JCSOAddinServiceSoap_JCSOAddinReg(ByVal request As JCSOAddinRegRequest) As JCSOAddinRegResponse Implements JCSOAddinServiceSoap.JCSOAddinReg
            ' Channel is the proxy that ClientBase builds, and calling it performs the SOAP
            ' exchange, waiting until a reply or fault arrives.
            Return MyBase.Channel.JCSOAddinReg(request)
        End Function
        
        Public Function JCSOAddinReg(ByVal InputValue As String) As String
            Dim inValue As JCSOAddinRegRequest = New JCSOAddinRegRequest()
            inValue.Body = New JCSOAddinRegRequestBody()
            inValue.Body.InputValue = InputValue
            ' The cast routes the call through the interface method, because the public
            ' JCSOAddinReg here takes a String and the method implementing the contract has a
            ' different name.
            Dim retVal As JCSOAddinRegResponse = CType(Me,JCSOAddinServiceSoap).JCSOAddinReg(inValue)
            ' Expects the reply to carry a body, and the result can be Nothing if the service left
            ' the element out.
            Return retVal.Body.JCSOAddinRegResult
        End Function
    End Class
End Namespace
