Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.dorneto.www
    
    ''' <summary>
    ''' A SOAP client proxy for a web service with five operations: a version check, a security
    ''' token request, user validation, token relay and file upload. Each operation has a blocking
    ''' method and a Begin/End pair for asynchronous use. Every method packs its arguments into an
    ''' object array in parameter order and passes the operation name to the base class's Invoke or
    ''' BeginInvoke. The base class then sends a document/literal wrapped request using the action
    ''' and namespace from the method's attribute. The first element of the reply array is cast to
    ''' the declared return type. RelayToken and UploadFile both take a securityToken string as
    ''' their first argument, and every call goes to the endpoint held in Url.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://www.dorneto.com/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor sets the protocol defaults first, so the endpoint assignment
            ' below is not overwritten.
            MyBase.New
            ' Url is shared state for every call on this instance; assign a different value after
            ' construction to target another server.
            Me.Url = "http://www.dorneto.com/upload.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dorneto.com/CheckVersion", RequestNamespace:="http://www.dorneto.com/", ResponseNamespace:="http://www.dorneto.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckVersion(ByVal platform As String, ByVal clientVersion As String) As String
            ' The array order must match the parameter order, because the elements are serialized
            ' by position into the wrapped request. Invoke raises a SoapException when the server
            ' returns a fault.
            Dim results() As Object = Me.Invoke("CheckVersion", New Object() {platform, clientVersion})
            ' results holds the return value first, followed by any out parameters; there are none
            ' here, so only element 0 is read.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginCheckVersion(ByVal platform As String, ByVal clientVersion As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This returns at once. The callback runs when the reply arrives, and asyncState comes
            ' back through IAsyncResult.AsyncState.
            Return Me.BeginInvoke("CheckVersion", New Object() {platform, clientVersion}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCheckVersion(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke blocks until the reply arrives and rethrows any fault from the call, so
            ' pass only the IAsyncResult from BeginCheckVersion.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dorneto.com/SecurityToken", RequestNamespace:="http://www.dorneto.com/", ResponseNamespace:="http://www.dorneto.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityToken(ByVal passcode As String, ByVal usercode As String) As String
            ' The passcode and usercode are sent in that order.
            Dim results() As Object = Me.Invoke("SecurityToken", New Object() {passcode, usercode})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginSecurityToken(ByVal passcode As String, ByVal usercode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityToken", New Object() {passcode, usercode}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSecurityToken(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dorneto.com/ValidateUser", RequestNamespace:="http://www.dorneto.com/", ResponseNamespace:="http://www.dorneto.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateUser(ByVal usercode As String) As Boolean
            ' The single usercode argument is sent, and the reply's boolean element is returned.
            Dim results() As Object = Me.Invoke("ValidateUser", New Object() {usercode})
            ' This unboxes element 0, which the serializer produced as a Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginValidateUser(ByVal usercode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidateUser", New Object() {usercode}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndValidateUser(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dorneto.com/RelayToken", RequestNamespace:="http://www.dorneto.com/", ResponseNamespace:="http://www.dorneto.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RelayToken(ByVal securityToken As String, ByVal usercode As String, ByVal valrovik As Boolean, ByVal viddler As Boolean, ByVal youtube As Boolean) As String
            ' The three Boolean flags are serialized as XML booleans in the order given, after the
            ' token and user code.
            Dim results() As Object = Me.Invoke("RelayToken", New Object() {securityToken, usercode, valrovik, viddler, youtube})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginRelayToken(ByVal securityToken As String, ByVal usercode As String, ByVal valrovik As Boolean, ByVal viddler As Boolean, ByVal youtube As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RelayToken", New Object() {securityToken, usercode, valrovik, viddler, youtube}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRelayToken(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dorneto.com/UploadFile", RequestNamespace:="http://www.dorneto.com/", ResponseNamespace:="http://www.dorneto.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadFile(ByVal securityToken As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal fileByte() As Byte, ByVal fileName As String, ByVal uploadTitle As String, ByVal usercode As String, ByVal utcOffset As Integer, ByVal nsfwFlag As Integer, ByVal relayOptions As String) As Boolean
            ' The XmlElementAttribute on fileByte makes the serializer send the whole file
            ' base64-encoded inside one request, which grows the payload by about a third.
            ' utcOffset and nsfwFlag go as integers.
            Dim results() As Object = Me.Invoke("UploadFile", New Object() {securityToken, fileByte, fileName, uploadTitle, usercode, utcOffset, nsfwFlag, relayOptions})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginUploadFile(ByVal securityToken As String, ByVal fileByte() As Byte, ByVal fileName As String, ByVal uploadTitle As String, ByVal usercode As String, ByVal utcOffset As Integer, ByVal nsfwFlag As Integer, ByVal relayOptions As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array must keep the same order as in UploadFile, because the operation
            ' name ties this call to that operation's mapping.
            Return Me.BeginInvoke("UploadFile", New Object() {securityToken, fileByte, fileName, uploadTitle, usercode, utcOffset, nsfwFlag, relayOptions}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndUploadFile(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' The reply's element 0 is the Boolean result of the upload.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
    End Class
End Namespace
