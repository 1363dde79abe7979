Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.draverix.sms
    
    ''' <summary>
    ''' SOAP client for the SMS account service: each operation comes as a blocking method plus a
    ''' Begin/End pair, and all of them post to the Url set in the constructor. DebuggerStepThrough
    ''' keeps the debugger from stepping into these wrappers.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PSLSMSServicesSoap", [Namespace]:="http://www.lorlaro.co.uk/PSLSMS/")>  _
    Public Class PSLSMSServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Endpoint every call posts to; callers can change Url on an instance before invoking
            ' to reach another server.
            Me.Url = "https://sms.textservice.example/smsaccounts/smsservices.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/CreateAccount", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateAccount(ByVal Name As String, ByVal Email As String, ByVal UserName As String, ByVal Password As String, ByVal DefaultFrom As String) As String
            ' Invoke matches "CreateAccount" to this method's SoapDocumentMethod attribute and
            ' writes the array as wrapped literal elements by position, so the order must stay
            ' Name, Email, UserName, Password, DefaultFrom. A server fault surfaces here as a
            ' SoapException.
            Dim results() As Object = Me.Invoke("CreateAccount", New Object() {Name, Email, UserName, Password, DefaultFrom})
            ' The deserialized return value is the first element of results, and CType only casts
            ' it to the declared String type.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginCreateAccount(ByVal Name As String, ByVal Email As String, ByVal UserName As String, ByVal Password As String, ByVal DefaultFrom As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without blocking; callback runs on completion and asyncState
            ' is handed back through the returned IAsyncResult. The array order must match
            ' CreateAccount.
            Return Me.BeginInvoke("CreateAccount", New Object() {Name, Email, UserName, Password, DefaultFrom}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCreateAccount(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits if the call is still running and rethrows any fault it raised, so
            ' pass the IAsyncResult that BeginCreateAccount returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/RegisterSMSSerial", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSMSSerial(ByVal UserName As String, ByVal Password As String, ByVal Serial As String) As String
            ' Sends the credentials followed by the serial, in that order; the String reply goes
            ' back to the caller as the server sent it.
            Dim results() As Object = Me.Invoke("RegisterSMSSerial", New Object() {UserName, Password, Serial})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginRegisterSMSSerial(ByVal UserName As String, ByVal Password As String, ByVal Serial As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same three arguments in the same order as RegisterSMSSerial, followed by callback
            ' and state, which BeginInvoke keeps out of the SOAP body.
            Return Me.BeginInvoke("RegisterSMSSerial", New Object() {UserName, Password, Serial}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRegisterSMSSerial(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/GetCredits", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCredits(ByVal UserName As String, ByVal Password As String) As String
            ' Credits come back as a String, not a number, so callers must parse the value
            ' themselves.
            Dim results() As Object = Me.Invoke("GetCredits", New Object() {UserName, Password})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCredits(ByVal UserName As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts GetCredits asynchronously; the credential strings are placed in the array
            ' now, so reassigning the caller's variables afterwards does not change this request.
            Return Me.BeginInvoke("GetCredits", New Object() {UserName, Password}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCredits(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Blocks until the GetCredits reply arrives if it has not yet, then returns the
            ' String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/GetSerials", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSerials(ByVal UserName As String, ByVal Password As String) As System.Data.DataSet
            ' The reply is an XML-serialized DataSet, which the SOAP layer rebuilds, schema
            ' included, before this cast.
            Dim results() As Object = Me.Invoke("GetSerials", New Object() {UserName, Password})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSerials(ByVal UserName As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of GetSerials; the DataSet only becomes available through
            ' EndGetSerials.
            Return Me.BeginInvoke("GetSerials", New Object() {UserName, Password}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSerials(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Casts the deserialized result to DataSet; a Nothing result passes through the cast
            ' as Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/GetAccount", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAccount(ByVal UserName As String, ByVal Password As String) As String
            ' frmLogin.Login treats a reply starting with "Error [" as a failure and otherwise
            ' splits it on tabs into account name, email and account ID.
            Dim results() As Object = Me.Invoke("GetAccount", New Object() {UserName, Password})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAccount(ByVal UserName As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous GetAccount; the String from EndGetAccount needs the same parsing that
            ' Login applies.
            Return Me.BeginInvoke("GetAccount", New Object() {UserName, Password}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAccount(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/DeleteAccount", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteAccount(ByVal UserName As String, ByVal Password As String) As String
            ' Takes only the credentials; the reply string is returned exactly as the server sends
            ' it.
            Dim results() As Object = Me.Invoke("DeleteAccount", New Object() {UserName, Password})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteAccount(ByVal UserName As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts DeleteAccount without waiting; only EndDeleteAccount reports whether the
            ' request faulted.
            Return Me.BeginInvoke("DeleteAccount", New Object() {UserName, Password}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteAccount(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/GetMessages", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMessages(ByVal UserName As String, ByVal Password As String, ByVal FromDate As String, ByVal ToDate As String) As System.Data.DataSet
            ' The date range travels as plain strings, so their format is whatever the caller
            ' builds; nothing here converts Date values.
            Dim results() As Object = Me.Invoke("GetMessages", New Object() {UserName, Password, FromDate, ToDate})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginGetMessages(ByVal UserName As String, ByVal Password As String, ByVal FromDate As String, ByVal ToDate As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same four arguments in the same order as GetMessages, plus callback and state.
            Return Me.BeginInvoke("GetMessages", New Object() {UserName, Password, FromDate, ToDate}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetMessages(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Returns the message DataSet once the asynchronous GetMessages has finished,
            ' rethrowing any fault it raised.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/SendSMS", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendSMS(ByVal UserName As String, ByVal Password As String, ByVal Message As String, ByVal MessageFrom As String, ByVal MessageTO As String) As String
            ' Order is credentials, then message text, sender and recipient; entries are bound to
            ' elements by their position in the array, so swapping MessageFrom and MessageTO in
            ' the array would swap them on the wire.
            Dim results() As Object = Me.Invoke("SendSMS", New Object() {UserName, Password, Message, MessageFrom, MessageTO})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginSendSMS(ByVal UserName As String, ByVal Password As String, ByVal Message As String, ByVal MessageFrom As String, ByVal MessageTO As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous send; completion and any fault are only observed through EndSendSMS.
            Return Me.BeginInvoke("SendSMS", New Object() {UserName, Password, Message, MessageFrom, MessageTO}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSendSMS(ByVal asyncResult As System.IAsyncResult) As String
            ' Returns the String reply of the asynchronous send; a SOAP fault from the send is
            ' rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.lorlaro.co.uk/PSLSMS/SMSCallback", RequestNamespace:="http://www.lorlaro.co.uk/PSLSMS/", ResponseNamespace:="http://www.lorlaro.co.uk/PSLSMS/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SMSCallback(ByVal apiMsgid As String, ByVal cliMsgId As String, ByVal api_id As String, ByVal status As String, ByVal charge As String) As String
            ' Passes the five delivery-report fields through as strings in declared order; this
            ' client adds no checks of its own.
            Dim results() As Object = Me.Invoke("SMSCallback", New Object() {apiMsgid, cliMsgId, api_id, status, charge})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginSMSCallback(ByVal apiMsgid As String, ByVal cliMsgId As String, ByVal api_id As String, ByVal status As String, ByVal charge As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form taking the same five strings in the same order, then callback and
            ' state.
            Return Me.BeginInvoke("SMSCallback", New Object() {apiMsgid, cliMsgId, api_id, status, charge}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSMSCallback(ByVal asyncResult As System.IAsyncResult) As String
            ' Returns the server's String reply to the callback call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
