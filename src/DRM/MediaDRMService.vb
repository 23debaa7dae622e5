' Wraps a remote SOAP web service so the rest of the program can call its operations as ordinary
' methods on one object. Each operation comes in three forms. The synchronous method packs its
' arguments into an object array and passes it to the base class's Invoke, which sends the request
' to Url and returns the deserialized reply as an array. The Begin and End pair does the same
' through BeginInvoke and EndInvoke for asynchronous callers. The Url and the AuthSoapHdValue
' header field are instance state shared by every call, so set both before issuing requests.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DRM
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them.
    ''' DesignerCategory("code") opens the class in the code view rather than a designer.
    ''' WebServiceBinding names the SOAP binding that every method tagged with SoapDocumentMethod
    ''' below belongs to.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MediaDRMServiceSoap", [Namespace]:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService")>  _
    Public Class MediaDRMService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This is the SOAP header value carried by the operations marked with
        ''' SoapHeaderAttribute("AuthSoapHdValue"), which are HelloWorld and AdminLogin. The
        ''' attribute finds this field by its exact name, so renaming it without changing both
        ''' attribute strings stops the header being mapped. Assign it before calling those
        ''' operations, because the header content is read from this field when each request is
        ''' built.
        ''' </summary>
        Public AuthSoapHdValue As AuthSoapHd
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor prepares the protocol state, including the reflected method and
            ' header mappings, that Invoke and BeginInvoke rely on later.
            MyBase.New
            ' This is the endpoint used when the configuration gives no override.
            Me.Url = "http://service.example/mediadrmservice.asmx"
            ' AppSettings returns Nothing for a missing key, and the two-argument If then keeps
            ' the address set just above. Any value present in configuration replaces it. A caller
            ' can still change Url after construction, and later calls use the changed value.
            Me.Url = If(System.Configuration.ConfigurationManager.AppSettings("GalveVan.DRM.MediaDRMService"), Me.Url)
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/HelloWorld", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is a zero-length array, so the request carries no parameters.
            ' Because HelloWorld has the header attribute, AuthSoapHdValue is added to the
            ' request. Invoke raises a SoapException when the service returns a fault and a
            ' WebException when the transport fails. Neither is caught here.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' Invoke returns the return value at index 0, followed by any out parameters. With no
            ' out parameters the array has one element. An empty or nil result element comes back
            ' as Nothing, which CType passes through unchanged for String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginHelloWorld(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke starts the request and returns at once. The callback runs when the reply
            ' arrives, and asyncState is handed back through the IAsyncResult. Every Begin method
            ' here should be paired with its matching End method, because the End call is where
            ' the reply is read and errors are raised.
            Return Me.BeginInvoke("HelloWorld", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndHelloWorld(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke blocks until the reply is available. It rethrows any fault or transport
            ' error from the call that BeginHelloWorld started, so error handling belongs around
            ' this call and not around the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/AllowDo", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AllowDo(ByVal DateS As String) As Boolean
            ' The single string argument becomes the DateS child element of the wrapped request
            ' element. Its format is not checked here; whatever string the caller supplies is sent
            ' as is.
            Dim results() As Object = Me.Invoke("AllowDo", New Object() {DateS})
            ' Converting a Nothing result with CType to Boolean yields False rather than raising.
            ' A reply without a value therefore reads the same as a service answer of false.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginAllowDo(ByVal DateS As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array matches the synchronous AllowDo array element for element.
            ' callback and asyncState are not sent to the service; BeginInvoke keeps them for the
            ' completion.
            Return Me.BeginInvoke("AllowDo", New Object() {DateS}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndAllowDo(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' The same Nothing-to-False conversion as in AllowDo applies to the asynchronous
            ' result.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/AddSeed", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddSeed(ByVal Seed As String, ByVal seedName As String, ByVal keyID As String, ByVal rightID As String, ByVal privateKey As String, ByVal SignedPubKey As String, ByVal PublicKey As String, ByVal PublicKey7 As String, ByVal Individualization As String, ByVal createDate As Date, ByVal updatedate As Date, ByVal Password As String, ByVal DownURL As String, ByVal AdminID As String) As String
            ' Invoke matches array elements to the method's parameters by position, so this
            ' 14-element array must keep the same order as the signature: Seed first and AdminID
            ' last. createDate and updatedate are Date values, which the XML serializer writes as
            ' dateTime text. rightID is passed as a String here, unlike SeedUpdate, where the same
            ' concept is an Integer.
            Dim results() As Object = Me.Invoke("AddSeed", New Object() {Seed, seedName, keyID, rightID, privateKey, SignedPubKey, PublicKey, PublicKey7, Individualization, createDate, updatedate, Password, DownURL, AdminID})
            ' The string result is handed back unparsed. Its meaning is decided entirely by the
            ' service.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginAddSeed(ByVal Seed As String, ByVal seedName As String, ByVal keyID As String, ByVal rightID As String, ByVal privateKey As String, ByVal SignedPubKey As String, ByVal PublicKey As String, ByVal PublicKey7 As String, ByVal Individualization As String, ByVal createDate As Date, ByVal updatedate As Date, ByVal Password As String, ByVal DownURL As String, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array must stay identical in content and order to the one in AddSeed. The
            ' signature has 16 parameters, but only the first 14 are sent; the last two drive
            ' completion. When a parameter is added to AddSeed, this array and the signature need
            ' the same change.
            Return Me.BeginInvoke("AddSeed", New Object() {Seed, seedName, keyID, rightID, privateKey, SignedPubKey, PublicKey, PublicKey7, Individualization, createDate, updatedate, Password, DownURL, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndAddSeed(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors from the request started by BeginAddSeed surface here, not in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/SeedUpdate", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SeedUpdate(ByVal SeedID As String, ByVal Seed As String, ByVal courseID As String, ByVal seedName As String, ByVal RightID As Integer, ByVal keyID As String, ByVal privateKey As String, ByVal SignedPubKey As String, ByVal PublicKey As String, ByVal PublicKey7 As String, ByVal Individualization As String, ByVal createDate As Date, ByVal updatedate As Date, ByVal AdminID As String) As String
            ' This 14-element array starts with SeedID, Seed and courseID, an order different from
            ' AddSeed's, so the two cannot share a builder. RightID is an Integer here and is
            ' serialized as an int element. A caller holding a string right ID from AddSeed must
            ' convert it first.
            Dim results() As Object = Me.Invoke("SeedUpdate", New Object() {SeedID, Seed, courseID, seedName, RightID, keyID, privateKey, SignedPubKey, PublicKey, PublicKey7, Individualization, createDate, updatedate, AdminID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginSeedUpdate(ByVal SeedID As String, ByVal Seed As String, ByVal courseID As String, ByVal seedName As String, ByVal RightID As Integer, ByVal keyID As String, ByVal privateKey As String, ByVal SignedPubKey As String, ByVal PublicKey As String, ByVal PublicKey7 As String, ByVal Individualization As String, ByVal createDate As Date, ByVal updatedate As Date, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keep this array in step with SeedUpdate. The order is positional, and a swap of two
            ' String parameters such as keyID and privateKey would still compile but would send
            ' values under the wrong elements.
            Return Me.BeginInvoke("SeedUpdate", New Object() {SeedID, Seed, courseID, seedName, RightID, keyID, privateKey, SignedPubKey, PublicKey, PublicKey7, Individualization, createDate, updatedate, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSeedUpdate(ByVal asyncResult As System.IAsyncResult) As String
            ' The reply string is returned unchanged. A Nothing result stays Nothing after the
            ' String cast.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/SeedRightsAdd", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SeedRightsAdd(ByVal SeedID As Integer, ByVal RightsID As Integer, ByVal AdminID As String) As String
            ' SeedID and RightsID are Integers here and serialize as int elements. This differs
            ' from SeedUpdate and SeedPublicKey7Update, where SeedID is a String.
            Dim results() As Object = Me.Invoke("SeedRightsAdd", New Object() {SeedID, RightsID, AdminID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginSeedRightsAdd(ByVal SeedID As Integer, ByVal RightsID As Integer, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The three values go in the same order as in SeedRightsAdd.
            Return Me.BeginInvoke("SeedRightsAdd", New Object() {SeedID, RightsID, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSeedRightsAdd(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows any service fault raised for the request started by
            ' BeginSeedRightsAdd.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/SeedPublicKey7Update", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SeedPublicKey7Update(ByVal SeedID As String, ByVal PublicKey7 As String, ByVal AdminID As String) As String
            ' Only three values are sent: the seed, the new PublicKey7 text and AdminID. The other
            ' seed fields are not part of this request, unlike SeedUpdate, which sends the full
            ' set.
            Dim results() As Object = Me.Invoke("SeedPublicKey7Update", New Object() {SeedID, PublicKey7, AdminID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginSeedPublicKey7Update(ByVal SeedID As String, ByVal PublicKey7 As String, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array matches SeedPublicKey7Update element for element.
            Return Me.BeginInvoke("SeedPublicKey7Update", New Object() {SeedID, PublicKey7, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSeedPublicKey7Update(ByVal asyncResult As System.IAsyncResult) As String
            ' The result is the first and only element of the reply array.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/AddRights", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddRights(ByVal RightsDescription As String, ByVal AllowPlayOnPC As Boolean, ByVal playcount As Integer, ByVal AllowBurnToCD As Boolean, ByVal burnToCDcount As Integer, ByVal allowbackuprestore As Boolean, ByVal begindate As Date, ByVal ExpirationDate As Date, ByVal expirationafterfirstuse As Integer, ByVal expirationonstore As Integer, ByVal deleteOnClockRollBack As Boolean, ByVal disableOnClockRollBack As Boolean, ByVal allowTransferToNonSDMI As Boolean, ByVal AllowTransferToSDMI As Boolean, ByVal transferCount As Integer, ByVal PMRights As Integer, ByVal PMExpirationDate As Date, ByVal Price As Decimal, ByVal GracePeriod As Integer, ByVal AllowCopy As Boolean, ByVal CopyCount As Integer, ByVal AdminID As String) As String
            ' The array holds 22 values in the exact signature order, from RightsDescription to
            ' AdminID. Booleans, Integers, Dates and the Decimal Price are each serialized with
            ' their own XML schema type. Because all matching is positional, inserting a new field
            ' in the middle requires the same insertion here, in BeginAddRights and on the service
            ' side.
            Dim results() As Object = Me.Invoke("AddRights", New Object() {RightsDescription, AllowPlayOnPC, playcount, AllowBurnToCD, burnToCDcount, allowbackuprestore, begindate, ExpirationDate, expirationafterfirstuse, expirationonstore, deleteOnClockRollBack, disableOnClockRollBack, allowTransferToNonSDMI, AllowTransferToSDMI, transferCount, PMRights, PMExpirationDate, Price, GracePeriod, AllowCopy, CopyCount, AdminID})
            ' The service's answer is returned as a raw string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginAddRights(ByVal RightsDescription As String, ByVal AllowPlayOnPC As Boolean, ByVal playcount As Integer, ByVal AllowBurnToCD As Boolean, ByVal burnToCDcount As Integer, ByVal allowbackuprestore As Boolean, ByVal begindate As Date, ByVal ExpirationDate As Date, ByVal expirationafterfirstuse As Integer, ByVal expirationonstore As Integer, ByVal deleteOnClockRollBack As Boolean, ByVal disableOnClockRollBack As Boolean, ByVal allowTransferToNonSDMI As Boolean, ByVal AllowTransferToSDMI As Boolean, ByVal transferCount As Integer, ByVal PMRights As Integer, ByVal PMExpirationDate As Date, ByVal Price As Decimal, ByVal GracePeriod As Integer, ByVal AllowCopy As Boolean, ByVal CopyCount As Integer, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array must stay identical to the one in AddRights. The signature has 24
            ' parameters, and the trailing callback and asyncState are not sent.
            Return Me.BeginInvoke("AddRights", New Object() {RightsDescription, AllowPlayOnPC, playcount, AllowBurnToCD, burnToCDcount, allowbackuprestore, begindate, ExpirationDate, expirationafterfirstuse, expirationonstore, deleteOnClockRollBack, disableOnClockRollBack, allowTransferToNonSDMI, AllowTransferToSDMI, transferCount, PMRights, PMExpirationDate, Price, GracePeriod, AllowCopy, CopyCount, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndAddRights(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors for the request started by BeginAddRights are raised here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/UpdateRights", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRights(ByVal RightsID As Integer, ByVal RightsDescription As String, ByVal AllowPlayOnPC As Boolean, ByVal playcount As Integer, ByVal AllowBurnToCD As Boolean, ByVal burnToCDcount As Integer, ByVal allowbackuprestore As Boolean, ByVal begindate As Date, ByVal ExpirationDate As Date, ByVal expirationafterfirstuse As Integer, ByVal expirationonstore As Integer, ByVal deleteOnClockRollBack As Boolean, ByVal disableOnClockRollBack As Boolean, ByVal allowTransferToNonSDMI As Boolean, ByVal AllowTransferToSDMI As Boolean, ByVal transferCount As Integer, ByVal PMRights As Integer, ByVal PMExpirationDate As Date, ByVal Price As Decimal, ByVal GracePeriod As Integer, ByVal AllowCopy As Boolean, ByVal CopyCount As Integer, ByVal AdminID As String) As String
            ' The array is the AddRights list with RightsID placed in front, 23 values in all.
            ' Updating a rights record therefore sends every field again rather than only the
            ' changed ones.
            Dim results() As Object = Me.Invoke("UpdateRights", New Object() {RightsID, RightsDescription, AllowPlayOnPC, playcount, AllowBurnToCD, burnToCDcount, allowbackuprestore, begindate, ExpirationDate, expirationafterfirstuse, expirationonstore, deleteOnClockRollBack, disableOnClockRollBack, allowTransferToNonSDMI, AllowTransferToSDMI, transferCount, PMRights, PMExpirationDate, Price, GracePeriod, AllowCopy, CopyCount, AdminID})
            ' The reply is returned as an unparsed string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginUpdateRights(ByVal RightsID As Integer, ByVal RightsDescription As String, ByVal AllowPlayOnPC As Boolean, ByVal playcount As Integer, ByVal AllowBurnToCD As Boolean, ByVal burnToCDcount As Integer, ByVal allowbackuprestore As Boolean, ByVal begindate As Date, ByVal ExpirationDate As Date, ByVal expirationafterfirstuse As Integer, ByVal expirationonstore As Integer, ByVal deleteOnClockRollBack As Boolean, ByVal disableOnClockRollBack As Boolean, ByVal allowTransferToNonSDMI As Boolean, ByVal AllowTransferToSDMI As Boolean, ByVal transferCount As Integer, ByVal PMRights As Integer, ByVal PMExpirationDate As Date, ByVal Price As Decimal, ByVal GracePeriod As Integer, ByVal AllowCopy As Boolean, ByVal CopyCount As Integer, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array mirrors UpdateRights, with RightsID first and AdminID last.
            Return Me.BeginInvoke("UpdateRights", New Object() {RightsID, RightsDescription, AllowPlayOnPC, playcount, AllowBurnToCD, burnToCDcount, allowbackuprestore, begindate, ExpirationDate, expirationafterfirstuse, expirationonstore, deleteOnClockRollBack, disableOnClockRollBack, allowTransferToNonSDMI, AllowTransferToSDMI, transferCount, PMRights, PMExpirationDate, Price, GracePeriod, AllowCopy, CopyCount, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndUpdateRights(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke completes the request and rethrows its failures.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetRights", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRights(ByVal RightsID As Integer, ByVal AdminID As String) As RightsDetails
            ' The reply element is deserialized into RightsDetails by the XML serializer before
            ' Invoke returns.
            Dim results() As Object = Me.Invoke("GetRights", New Object() {RightsID, AdminID})
            ' CType on a reference type is a conversion of the deserialized object. A nil reply
            ' gives Nothing, so callers should check for it before reading fields.
            Return CType(results(0),RightsDetails)
        End Function
        
        '''<remarks/>
        Public Function BeginGetRights(ByVal RightsID As Integer, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The RightsID and AdminID order matches GetRights.
            Return Me.BeginInvoke("GetRights", New Object() {RightsID, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetRights(ByVal asyncResult As System.IAsyncResult) As RightsDetails
            ' The same cast and Nothing behaviour as GetRights applies here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),RightsDetails)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetSeedDetails", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSeedDetails(ByVal SeedID As Integer, ByVal AdminID As String) As SeedDetails
            ' SeedID is an Integer here, matching SeedRightsAdd and unlike SeedUpdate.
            Dim results() As Object = Me.Invoke("GetSeedDetails", New Object() {SeedID, AdminID})
            ' The deserialized SeedDetails is returned as is, or Nothing if the reply had no
            ' value.
            Return CType(results(0),SeedDetails)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSeedDetails(ByVal SeedID As Integer, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The SeedID and AdminID order matches GetSeedDetails.
            Return Me.BeginInvoke("GetSeedDetails", New Object() {SeedID, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSeedDetails(ByVal asyncResult As System.IAsyncResult) As SeedDetails
            ' Faults for the request started by BeginGetSeedDetails surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SeedDetails)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetAdminDetails", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAdminDetails(ByVal AdminID As String) As CustomerDetails
            ' Only AdminID is sent. The reply is deserialized into CustomerDetails.
            Dim results() As Object = Me.Invoke("GetAdminDetails", New Object() {AdminID})
            ' The cast yields Nothing when the service returns no element.
            Return CType(results(0),CustomerDetails)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAdminDetails(ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This sends the same single-element array as GetAdminDetails.
            Return Me.BeginInvoke("GetAdminDetails", New Object() {AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAdminDetails(ByVal asyncResult As System.IAsyncResult) As CustomerDetails
            ' EndInvoke rethrows errors from the earlier Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CustomerDetails)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/RightsList", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RightsList(ByVal AdminID As String) As Object
            ' The return type is Object, so the serializer decides the runtime type from the
            ' reply.
            Dim results() As Object = Me.Invoke("RightsList", New Object() {AdminID})
            ' The result is returned without a cast. Callers must test and cast it themselves, and
            ' a mismatch shows up there rather than here.
            Return results(0)
        End Function
        
        '''<remarks/>
        Public Function BeginRightsList(ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This sends the same AdminID-only request as RightsList.
            Return Me.BeginInvoke("RightsList", New Object() {AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRightsList(ByVal asyncResult As System.IAsyncResult) As Object
            ' As with RightsList, the uncast reply element is returned and the caller chooses the
            ' type.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetSeedID1", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSeedID1(ByVal AdminID As String) As Object
            ' This operation is also declared as returning Object, so no type check happens in
            ' this method.
            Dim results() As Object = Me.Invoke("GetSeedID1", New Object() {AdminID})
            ' The caller receives whatever the serializer produced for the reply, or Nothing.
            Return results(0)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSeedID1(ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The request array is identical to GetSeedID1.
            Return Me.BeginInvoke("GetSeedID1", New Object() {AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSeedID1(ByVal asyncResult As System.IAsyncResult) As Object
            ' The value is returned uncast, the same as in GetSeedID1.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetRightsList", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRightsList(ByVal AdminID As String) As DataSetRightsList
            ' The reply is deserialized into DataSetRightsList, a typed result, unlike the Object
            ' returned by RightsList for the same AdminID input.
            Dim results() As Object = Me.Invoke("GetRightsList", New Object() {AdminID})
            ' CType converts the deserialized object. Nothing passes through.
            Return CType(results(0),DataSetRightsList)
        End Function
        
        '''<remarks/>
        Public Function BeginGetRightsList(ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This sends the same single AdminID element as GetRightsList.
            Return Me.BeginInvoke("GetRightsList", New Object() {AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetRightsList(ByVal asyncResult As System.IAsyncResult) As DataSetRightsList
            ' Errors for the request started by BeginGetRightsList are raised here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSetRightsList)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetSeedRights", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSeedRights(ByVal AdminID As Integer, ByVal SeedID As Integer) As DatasetSeedRights
            ' AdminID is an Integer here and comes before SeedID, while most other operations take
            ' AdminID as a String in last position. Passing the two Integers in swapped order
            ' still compiles but sends each under the wrong element.
            Dim results() As Object = Me.Invoke("GetSeedRights", New Object() {AdminID, SeedID})
            ' The reply becomes a DatasetSeedRights instance, or Nothing.
            Return CType(results(0),DatasetSeedRights)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSeedRights(ByVal AdminID As Integer, ByVal SeedID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The order AdminID then SeedID must match GetSeedRights.
            Return Me.BeginInvoke("GetSeedRights", New Object() {AdminID, SeedID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSeedRights(ByVal asyncResult As System.IAsyncResult) As DatasetSeedRights
            ' EndInvoke rethrows any fault from the request started by BeginGetSeedRights.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DatasetSeedRights)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetGroupsList", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupsList(ByVal AdminID As String) As GroupList
            ' The reply is deserialized into GroupList.
            Dim results() As Object = Me.Invoke("GetGroupsList", New Object() {AdminID})
            Return CType(results(0),GroupList)
        End Function
        
        '''<remarks/>
        Public Function BeginGetGroupsList(ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This sends the same single-element request as GetGroupsList.
            Return Me.BeginInvoke("GetGroupsList", New Object() {AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetGroupsList(ByVal asyncResult As System.IAsyncResult) As GroupList
            ' The cast returns Nothing when the service returns no value.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GroupList)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetCourseListFileDRM", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCourseListFileDRM(ByVal AdminID As String) As CourseListFileDRM
            ' This is the same AdminID-only request shape as GetCourseListLiveDRM, but it calls a
            ' different operation with its own result type.
            Dim results() As Object = Me.Invoke("GetCourseListFileDRM", New Object() {AdminID})
            Return CType(results(0),CourseListFileDRM)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCourseListFileDRM(ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This sends the same request as GetCourseListFileDRM.
            Return Me.BeginInvoke("GetCourseListFileDRM", New Object() {AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCourseListFileDRM(ByVal asyncResult As System.IAsyncResult) As CourseListFileDRM
            ' Failures for the request started by BeginGetCourseListFileDRM surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CourseListFileDRM)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetCourseListLiveDRM", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCourseListLiveDRM(ByVal AdminID As String) As CourseListLiveDRM
            ' The reply is deserialized into CourseListLiveDRM.
            Dim results() As Object = Me.Invoke("GetCourseListLiveDRM", New Object() {AdminID})
            Return CType(results(0),CourseListLiveDRM)
        End Function
        
        '''<remarks/>
        Public Function BeginGetCourseListLiveDRM(ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This sends the same request as GetCourseListLiveDRM.
            Return Me.BeginInvoke("GetCourseListLiveDRM", New Object() {AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetCourseListLiveDRM(ByVal asyncResult As System.IAsyncResult) As CourseListLiveDRM
            ' The cast passes Nothing through for an empty reply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CourseListLiveDRM)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/AdminLogin", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue")>  _
        Public Function AdminLogin() As String
            ' No arguments are sent. This operation, like HelloWorld, carries the AuthSoapHdValue
            ' header, so the header is the only input the service receives from this call. Leaving
            ' the field unset means the header content is not supplied.
            Dim results() As Object = Me.Invoke("AdminLogin", New Object(-1) {})
            ' The string reply is returned without interpretation.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginAdminLogin(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke resolves header mappings from the operation name it is given, so this
            ' call uses the same header configuration as AdminLogin, even though the Begin method
            ' has no attribute of its own.
            Return Me.BeginInvoke("AdminLogin", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndAdminLogin(ByVal asyncResult As System.IAsyncResult) As String
            ' The result of the request started by BeginAdminLogin, including any fault, is read
            ' here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/SearchCourseID", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchCourseID(ByVal courseID As String, ByVal AdminID As String) As String
            ' The courseID and AdminID order is positional and must match the signature.
            Dim results() As Object = Me.Invoke("SearchCourseID", New Object() {courseID, AdminID})
            ' The result is a String, not a Boolean, so any found or not-found meaning is carried
            ' in whatever text the service returns.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginSearchCourseID(ByVal courseID As String, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This sends the same two-element array as SearchCourseID.
            Return Me.BeginInvoke("SearchCourseID", New Object() {courseID, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSearchCourseID(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows errors for the request started by BeginSearchCourseID.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/SearchSeedIsFileDRM", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchSeedIsFileDRM(ByVal seedID As String, ByVal AdminID As String) As String
            ' seedID is a String here, although the seed-detail and seed-rights lookups take it as
            ' an Integer. The answer also comes back as text rather than a Boolean.
            Dim results() As Object = Me.Invoke("SearchSeedIsFileDRM", New Object() {seedID, AdminID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginSearchSeedIsFileDRM(ByVal seedID As String, ByVal AdminID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The seedID and AdminID order must match SearchSeedIsFileDRM.
            Return Me.BeginInvoke("SearchSeedIsFileDRM", New Object() {seedID, AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSearchSeedIsFileDRM(ByVal asyncResult As System.IAsyncResult) As String
            ' The reply string is returned unchanged.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService/GetAdminGUID", RequestNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", ResponseNamespace:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAdminGUID(ByVal AdminID As Integer) As String
            ' AdminID is an Integer in this operation and is serialized as int, unlike the String
            ' AdminID used by most other calls.
            Dim results() As Object = Me.Invoke("GetAdminGUID", New Object() {AdminID})
            ' The service's string is returned as is; nothing here checks or parses its format.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAdminGUID(ByVal AdminID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This sends the same single Integer argument as GetAdminGUID.
            Return Me.BeginInvoke("GetAdminGUID", New Object() {AdminID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAdminGUID(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke completes the request started by BeginGetAdminGUID and rethrows its
            ' failures.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
