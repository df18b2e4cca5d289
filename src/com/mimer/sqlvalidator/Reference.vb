' Client proxy for a remote SQL validation SOAP service over HTTP. openSession sends caller and
' target details and returns a SessionData. Its integer sessionId and sessionKey match the first
' two parameters of validateSQL, which also takes SQL text and a result type and returns a
' ValidatorResult. Each operation has a blocking form and a Begin/End pair. All of them pass
' arguments as an object array and cast the first returned element.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.mimer.sqlvalidator
    
    ''' <summary>
    ''' SoapHttpClientProtocol serializes each call as a SOAP message. The binding attribute fixes
    ''' the binding name and namespace that the messages use.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SQL99ValidatorSoapBinding", [Namespace]:="http://sqlvalidator.mimer.com/v1/services/SQL99Validator/v1/services/SQL99Validator")>  _
    Public Class ValidateSQL99Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New()
            ' This is only the default endpoint. Callers can change Url on an instance before any
            ' call.
            Me.Url = "http://sqlvalidator.mimer.com/v1/services/SQL99Validator"
        End Sub
        
        ''' <summary>
        ''' RPC style with an empty SOAP action. Each namespace is split across lines by
        ''' concatenation but forms one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://sqlvalidator.mimer.com/v1/services/SQL99Validator/v1/services/SQL99Vali"& _ 
            "dator", ResponseNamespace:="http://sqlvalidator.mimer.com/v1/services/SQL99Validator/v1/services/SQL99Vali"& _ 
            "dator")>  _
        Public Function validateSQL(ByVal a_sessionId As Integer, ByVal a_sessionKey As Integer, ByVal a_SQL As String, ByVal a_resultType As String) As <System.Xml.Serialization.SoapElementAttribute("return")> ValidatorResult
            ' The array order must match the remote parameter order. results(0) holds the return
            ' value, and CType throws if it is not a ValidatorResult.
            Dim results() As Object = Me.Invoke("validateSQL", New Object() {a_sessionId, a_sessionKey, a_SQL, a_resultType})
            Return CType(results(0),ValidatorResult)
        End Function
        
        ''' <summary>
        ''' Starts the same call without blocking. The callback runs on completion, and asyncState
        ''' is returned through the IAsyncResult.
        ''' </summary>
        Public Function BeginvalidateSQL(ByVal a_sessionId As Integer, ByVal a_sessionKey As Integer, ByVal a_SQL As String, ByVal a_resultType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("validateSQL", New Object() {a_sessionId, a_sessionKey, a_SQL, a_resultType}, callback, asyncState)
        End Function
        
        Public Function EndvalidateSQL(ByVal asyncResult As System.IAsyncResult) As ValidatorResult
            ' Pass the IAsyncResult from BeginvalidateSQL. EndInvoke blocks until the response
            ' arrives.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ValidatorResult)
        End Function
        
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace:="http://sqlvalidator.mimer.com/v1/services/SQL99Validator/v1/services/SQL99Vali"& _ 
            "dator", ResponseNamespace:="http://sqlvalidator.mimer.com/v1/services/SQL99Validator/v1/services/SQL99Vali"& _ 
            "dator")>  _
        Public Function openSession(ByVal a_userName As String, ByVal a_password As String, ByVal a_callingProgram As String, ByVal a_callingProgramVersion As String, ByVal a_targetDbms As String, ByVal a_targetDbmsVersion As String, ByVal a_connectionTechnology As String, ByVal a_connectionTechnologyVersion As String, ByVal a_interactive As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> SessionData
            ' Nine arguments in this exact order. a_interactive is sent as an Integer, not a
            ' Boolean.
            Dim results() As Object = Me.Invoke("openSession", New Object() {a_userName, a_password, a_callingProgram, a_callingProgramVersion, a_targetDbms, a_targetDbmsVersion, a_connectionTechnology, a_connectionTechnologyVersion, a_interactive})
            Return CType(results(0),SessionData)
        End Function
        
        Public Function BeginopenSession(ByVal a_userName As String, ByVal a_password As String, ByVal a_callingProgram As String, ByVal a_callingProgramVersion As String, ByVal a_targetDbms As String, ByVal a_targetDbmsVersion As String, ByVal a_connectionTechnology As String, ByVal a_connectionTechnologyVersion As String, ByVal a_interactive As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same argument array as openSession, plus the callback and asyncState.
            Return Me.BeginInvoke("openSession", New Object() {a_userName, a_password, a_callingProgram, a_callingProgramVersion, a_targetDbms, a_targetDbmsVersion, a_connectionTechnology, a_connectionTechnologyVersion, a_interactive}, callback, asyncState)
        End Function
        
        Public Function EndopenSession(ByVal asyncResult As System.IAsyncResult) As SessionData
            ' Pass the IAsyncResult from BeginopenSession.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SessionData)
        End Function
    End Class
    
    ''' <summary>
    ''' Maps this class to the SOAP-encoded type named ValidatorResult in the given namespace.
    ''' </summary>
    <System.Xml.Serialization.SoapTypeAttribute("ValidatorResult", "http://sqlvalidator.mimer.com/v1.0")>  _
    Public Class ValidatorResult
        
        ''' <summary>
        ''' Public fields let XmlSerializer fill them directly from the response elements.
        ''' </summary>
        Public data As String
        
        Public standard As Integer
    End Class
    
    <System.Xml.Serialization.SoapTypeAttribute("SessionData", "http://sqlvalidator.mimer.com/v1.0")>  _
    Public Class SessionData
        
        ''' <summary>
        ''' sessionId and sessionKey are the values that validateSQL takes as its first two
        ''' arguments.
        ''' </summary>
        Public sessionId As Integer
        
        Public sessionKey As Integer
        
        Public target As String
    End Class
End Namespace
