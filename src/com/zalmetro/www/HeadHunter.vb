Option Strict On
Option Explicit On


Namespace com.zalmetro.www
    
    ''' <summary>
    ''' SOAP client for the agency directory service. Each operation has a blocking call and a
    ''' Begin/End pair, and End must receive the IAsyncResult returned by the matching Begin.
    ''' XmlInclude lets object arrays nested inside the untyped Object() results serialize.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="HeadHunterSoap", [Namespace]:="http://zalmetro.com/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Public Class HeadHunter
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each instance holds its own Url, Timeout and other settings inherited from
        ''' SoapHttpClientProtocol, so separate instances can be pointed at different servers.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Default endpoint; set Url after construction to use another server.
            Me.Url = "http://www.zalmetro.com/webservice/HeadHaunterServices.asmx"
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped style sends one body element named after the operation in the
        ''' given namespace, with one child element per parameter; the first argument is sent as the
        ''' SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://zalmetro.com/ListOfAgencies", RequestNamespace:="http://zalmetro.com/", ResponseNamespace:="http://zalmetro.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListOfAgencies() As Object()
            ' Invoke blocks until the response arrives or Timeout passes, and it throws
            ' SoapException on a SOAP fault. results(0) holds the return value: Nothing passes
            ' through, and anything other than an object array fails the cast.
            Dim results() As Object = Me.Invoke("ListOfAgencies", New Object(-1) {})
            ' The wrapped response holds a single result element, so results has one entry and
            ' index 0 is this operation's return value.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Returns at once while the request runs in the background; callback, if supplied, runs
        ''' when it completes, and asyncState comes back unchanged as the IAsyncResult's AsyncState.
        ''' </summary>
        Public Function BeginListOfAgencies(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ListOfAgencies", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Call only after BeginListOfAgencies, either from the callback or later; it waits if the
        ''' request is still in flight.
        ''' </summary>
        Public Function EndListOfAgencies(ByVal asyncResult As System.IAsyncResult) As Object()
            ' EndInvoke raises any SOAP fault or transport error from the call, so failures of the
            ' asynchronous request surface here rather than in Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same cast rule as the blocking call applies: a missing result gives Nothing, and
            ' a non-array result throws.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' This overload is sent as the separate message ListOfAgenciesByProvince, because SOAP
        ''' operations need distinct names. Its Begin/End pair carries the suffix 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://zalmetro.com/ListOfAgenciesByProvince", RequestElementName:="ListOfAgenciesByProvince", RequestNamespace:="http://zalmetro.com/", ResponseElementName:="ListOfAgenciesByProvinceResponse", ResponseNamespace:="http://zalmetro.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="ListOfAgencies1")>  _
        Public Function ListOfAgencies(ByVal country As String, ByVal province As String) As <System.Xml.Serialization.XmlArrayAttribute("ListOfAgenciesByProvinceResult")> Object()
            ' The name passed to Invoke is the MessageName, not the overloaded method name.
            Dim results() As Object = Me.Invoke("ListOfAgencies1", New Object() {country, province})
            ' Shares the single-result layout of the parameterless overload, but read from the
            ' ListOfAgenciesByProvinceResult element.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Uses the same MessageName as the blocking overload, so it sends the
        ''' ListOfAgenciesByProvince request with country and province in that order.
        ''' </summary>
        Public Function BeginListOfAgencies1(ByVal country As String, ByVal province As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ListOfAgencies1", New Object() {country, province}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair only with BeginListOfAgencies1, because it decodes the by-province response shape.
        ''' </summary>
        Public Function EndListOfAgencies1(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' The four values are sent as separate child elements in the order listed; the client does
        ''' nothing to the row arrays or the delimiter beyond XML serialization.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://zalmetro.com/EditAgencies", RequestNamespace:="http://zalmetro.com/", ResponseNamespace:="http://zalmetro.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EditAgencies(ByVal addedRows() As Object, ByVal changedRows() As Object, ByVal deletedRows() As Object, ByVal chDelimiter As Char) As Object()
            ' Invoke matches the argument array to this method's parameters by position, so the
            ' array must keep the order of the signature: added, changed, deleted, delimiter.
            Dim results() As Object = Me.Invoke("EditAgencies", New Object() {addedRows, changedRows, deletedRows, chDelimiter})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Builds the same request as EditAgencies, with the callback and state added for the
        ''' asynchronous form.
        ''' </summary>
        Public Function BeginEditAgencies(ByVal addedRows() As Object, ByVal changedRows() As Object, ByVal deletedRows() As Object, ByVal chDelimiter As Char, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keep this argument order identical to the blocking call, since both are serialized
            ' against the EditAgencies signature.
            Return Me.BeginInvoke("EditAgencies", New Object() {addedRows, changedRows, deletedRows, chDelimiter}, callback, asyncState)
        End Function
        
        Public Function EndEditAgencies(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result cast matches the other End methods: Nothing passes through, and a
            ' non-array value throws.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' The single Integer parameter is written as the agency_id child element of the
        ''' ListOfAgents request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://zalmetro.com/ListOfAgents", RequestNamespace:="http://zalmetro.com/", ResponseNamespace:="http://zalmetro.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListOfAgents(ByVal agency_id As Integer) As Object()
            ' The Integer is boxed into the Object array; its place in that array is all that ties
            ' it to agency_id.
            Dim results() As Object = Me.Invoke("ListOfAgents", New Object() {agency_id})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Same request as ListOfAgents, run in the background, with completion reported through
        ''' callback.
        ''' </summary>
        Public Function BeginListOfAgents(ByVal agency_id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ListOfAgents", New Object() {agency_id}, callback, asyncState)
        End Function
        
        Public Function EndListOfAgents(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' All three values are passed through unchanged, so any encryption of cryptedInfo must
        ''' happen before the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://zalmetro.com/UserInfo", RequestNamespace:="http://zalmetro.com/", ResponseNamespace:="http://zalmetro.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserInfo(ByVal theAction As String, ByVal cryptedInfo As String, ByVal chDelimiter As Char) As Object()
            ' The argument order here must follow the signature, because Invoke maps values to
            ' parameters by position.
            Dim results() As Object = Me.Invoke("UserInfo", New Object() {theAction, cryptedInfo, chDelimiter})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Asynchronous form of UserInfo; the IAsyncResult it returns must be handed to
        ''' EndUserInfo.
        ''' </summary>
        Public Function BeginUserInfo(ByVal theAction As String, ByVal cryptedInfo As String, ByVal chDelimiter As Char, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UserInfo", New Object() {theAction, cryptedInfo, chDelimiter}, callback, asyncState)
        End Function
        
        Public Function EndUserInfo(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' attachments and SendTo are untyped arrays, so every element must be a type XmlSerializer
        ''' can write; the class-level XmlInclude adds support for object arrays nested inside them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://zalmetro.com/SendMessage", RequestNamespace:="http://zalmetro.com/", ResponseNamespace:="http://zalmetro.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendMessage(ByVal strCryp As String, ByVal chDelimiter As Char, ByVal attachments() As Object, ByVal SendTo() As Object) As Object()
            ' strCryp, the delimiter and both arrays are serialized in signature order into the
            ' SendMessage request element.
            Dim results() As Object = Me.Invoke("SendMessage", New Object() {strCryp, chDelimiter, attachments, SendTo})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Sends the same four values as SendMessage, and the callback is told when the response or
        ''' an error arrives.
        ''' </summary>
        Public Function BeginSendMessage(ByVal strCryp As String, ByVal chDelimiter As Char, ByVal attachments() As Object, ByVal SendTo() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SendMessage", New Object() {strCryp, chDelimiter, attachments, SendTo}, callback, asyncState)
        End Function
        
        Public Function EndSendMessage(ByVal asyncResult As System.IAsyncResult) As Object()
            ' Waits for the request if it is still in flight, then raises any fault, so wrap this
            ' call rather than BeginSendMessage when handling errors.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with every operation here, the first result must be an object array or Nothing,
            ' or the cast throws.
            Return CType(results(0),Object())
        End Function
    End Class
    
End Namespace
