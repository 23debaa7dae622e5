Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace org._9966.ehaihai
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CNCCaldeLixSoap", [Namespace]:="http://www.ralverel.com/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Public Class CNCCaldeLix
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor prepares the SOAP client. The class attributes bind each
            ' operation to one named binding and namespace and let object arrays nested in replies
            ' be deserialized.
            MyBase.New
            ' The default target is a service on the local host. Assign Url after construction,
            ' before any call, to reach a different server.
            Me.Url = "http://localhost/calvefensample/cnchaihai.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.ralverel.com/Login", RequestNamespace:="http://www.ralverel.com/", ResponseNamespace:="http://www.ralverel.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Login(ByVal Email As String, ByVal Password As String, ByVal DateS As String) As Object()
            ' Invoke matches "Login" to this method's SOAP attributes and serializes the three
            ' strings by position inside a wrapper element named after the operation. Changing the
            ' array order would send values under the wrong names. Faults come back as
            ' SoapException, network problems as WebException.
            Dim results() As Object = Me.Invoke("Login", New Object() {Email, Password, DateS})
            ' The return value sits in element 0. Casting it directly to Object() throws if the
            ' service replies with something that is not an array.
            Return CType(results(0),Object())
        End Function
        
        '''<remarks/>
        Public Function BeginLogin(ByVal Email As String, ByVal Password As String, ByVal DateS As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking form of Login. Keep the IAsyncResult and hand it to EndLogin. The
            ' argument array must match Login's parameter order, because the wire format follows
            ' that method's signature.
            Return Me.BeginInvoke("Login", New Object() {Email, Password, DateS}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndLogin(ByVal asyncResult As System.IAsyncResult) As Object()
            ' EndInvoke blocks until the exchange completes. It rethrows whatever failure
            ' occurred, so errors from the background request surface in this call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.ralverel.com/GetAdDetails", RequestNamespace:="http://www.ralverel.com/", ResponseNamespace:="http://www.ralverel.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAdDetails(ByVal i As Integer, ByVal Dates As String) As Object()
            ' Sends the integer and the date string as the two wrapped request children, in that
            ' order.
            Dim results() As Object = Me.Invoke("GetAdDetails", New Object() {i, Dates})
            Return CType(results(0),Object())
        End Function
        
        '''<remarks/>
        Public Function BeginGetAdDetails(ByVal i As Integer, ByVal Dates As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this with EndGetAdDetails using the IAsyncResult it returns.
            Return Me.BeginInvoke("GetAdDetails", New Object() {i, Dates}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAdDetails(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same unpacking as the synchronous call: the first result element, cast to an object
            ' array.
            Return CType(results(0),Object())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.ralverel.com/SendInfo", RequestNamespace:="http://www.ralverel.com/", ResponseNamespace:="http://www.ralverel.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendInfo(ByVal CategoryID As Integer, ByVal ModelNumber As String, ByVal ModelName As String, ByVal UnitCost As Decimal, ByVal Description As String, ByVal Email As String, ByVal FileSize As String, ByVal PublishTime As Date, ByVal PlayCount As Integer, ByVal PlayExpire As Integer, ByVal DateS As String) As Integer
            ' All eleven arguments are serialized positionally, from CategoryID through DateS.
            ' UnitCost goes out as an XML decimal, PublishTime as an XML dateTime, and the two
            ' counts as XML ints.
            Dim results() As Object = Me.Invoke("SendInfo", New Object() {CategoryID, ModelNumber, ModelName, UnitCost, Description, Email, FileSize, PublishTime, PlayCount, PlayExpire, DateS})
            ' Option Strict Off lets this CType convert the first result element to Integer at run
            ' time.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BeginSendInfo(ByVal CategoryID As Integer, ByVal ModelNumber As String, ByVal ModelName As String, ByVal UnitCost As Decimal, ByVal Description As String, ByVal Email As String, ByVal FileSize As String, ByVal PublishTime As Date, ByVal PlayCount As Integer, ByVal PlayExpire As Integer, ByVal DateS As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The packed array must stay in step with SendInfo's parameter list, or values land
            ' under the wrong element names.
            Return Me.BeginInvoke("SendInfo", New Object() {CategoryID, ModelNumber, ModelName, UnitCost, Description, Email, FileSize, PublishTime, PlayCount, PlayExpire, DateS}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSendInfo(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Waits for SendInfo to finish and returns the integer reply, or raises the fault the
            ' exchange produced.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.ralverel.com/ErrorsAdd", RequestNamespace:="http://www.ralverel.com/", ResponseNamespace:="http://www.ralverel.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ErrorsAdd(ByVal CategoryID As Integer, ByVal ErrorMessage As String, ByVal ErrorDate As Date, ByVal DateS As String) As Integer
            ' Posts the category, message, timestamp and DateS string in declared order and
            ' returns the service's integer result.
            Dim results() As Object = Me.Invoke("ErrorsAdd", New Object() {CategoryID, ErrorMessage, ErrorDate, DateS})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BeginErrorsAdd(ByVal CategoryID As Integer, ByVal ErrorMessage As String, ByVal ErrorDate As Date, ByVal DateS As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Start of the asynchronous ErrorsAdd. Finish it with EndErrorsAdd and keep the
            ' argument order the same as ErrorsAdd.
            Return Me.BeginInvoke("ErrorsAdd", New Object() {CategoryID, ErrorMessage, ErrorDate, DateS}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndErrorsAdd(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A failure of the error-reporting request itself is thrown here, so callers need
            ' separate handling for it.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.ralverel.com/TestConnection", RequestNamespace:="http://www.ralverel.com/", ResponseNamespace:="http://www.ralverel.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestConnection() As Boolean
            ' An array with upper bound -1 holds no elements. The operation takes no parameters
            ' and sends an empty wrapper element.
            Dim results() As Object = Me.Invoke("TestConnection", New Object(-1) {})
            ' Reads the first result element as Boolean. Invoke throws when the service cannot be
            ' reached instead of returning False, so callers treating this as a connectivity check
            ' must catch exceptions.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginTestConnection(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Sends the same empty argument array asynchronously. Complete the call with
            ' EndTestConnection.
            Return Me.BeginInvoke("TestConnection", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndTestConnection(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' If the probe could not reach the service, EndInvoke raises the error here rather
            ' than yielding False.
            Return CType(results(0),Boolean)
        End Function
    End Class
    
End Namespace
