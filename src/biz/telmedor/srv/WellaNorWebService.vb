' Wraps a remote SOAP service in a client proxy. Each remote operation gets a blocking method that
' serializes its arguments and returns the decoded reply, plus two async overloads that start the
' same call and later raise a matching Completed event. Blocking calls go through
' SoapHttpClientProtocol.Invoke. Async calls go through InvokeAsync with a callback delegate per
' operation, created once and cached in a field; that callback turns the base class's
' InvokeCompletedEventArgs into the operation's own event args. The endpoint is read from
' application settings at construction. The shadowed Url and UseDefaultCredentials properties
' share one flag, so default credentials are turned on for a localhost endpoint and off again when
' the address moves away, unless a caller set them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace biz.telmedor.srv
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding every operation below is sent through. The same
    ''' namespace is repeated as the request and response namespace on each operation, so all of
    ''' them have to agree with the service description for messages to match. DebuggerStepThrough
    ''' makes the debugger step over these members, so a breakpoint is needed to stop inside them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WellaNorWebServiceSoap11Binding", [Namespace]:="http://webservice.wellanor.com")>  _
    Public Class WellaNorWebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds one cached completion callback per remote operation. Each field is Nothing until
        ''' the first async call of its operation, which stores a delegate to the matching
        ''' On...OperationCompleted method; later calls reuse that delegate instead of creating a
        ''' new one.
        ''' </summary>
        Private svcBapiCarPrvdUrlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcBapiCarrierListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcTrackRequestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcIdocOperationCompleted As System.Threading.SendOrPostCallback
        
        Private checkLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcBapiCarPrvdNumberRangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcBapiCarPrvdTrksOperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcBapiCarPrvdMetaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcIdoc2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private svcMultipleTrackRequestsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by a caller rather than by the
        ''' localhost rule. While it is False, the Url setter may switch default credentials off
        ''' again; once it is True, the Url setter leaves them alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Points the client at the configured endpoint and decides who owns the credential choice:
        ''' the localhost rule or the caller.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The endpoint address comes from the ScanTX application settings, so the target can
            ' change through configuration. The assignment goes through the shadowed Url setter
            ' rather than straight to the base property.
            Me.Url = Global.ScanTX.My.MySettings.Default.ScanTX_biz_telmedor_srv_WellaNorWebService
            ' Only a localhost endpoint on port 1024 or above gets the process's default
            ' credentials automatically. Any other endpoint leaves the credential setting as the
            ' base class has it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This has to come after the previous line. The shadowed UseDefaultCredentials
                ' setter marks the choice as explicit, so the flag is cleared here to record that
                ' the localhost rule turned credentials on, not a caller. Without this reset, a
                ' later move to a remote Url would keep sending default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the current credential setting counts as deliberate, so
                ' no later Url change on this instance alters UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that changing the endpoint can undo the automatic credential
        ''' choice made for a localhost address.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, credentials were
                ' not set by a caller, and the new address is not local. For example, a client
                ' built against localhost on port 8080 with the flag False has default credentials
                ' switched off when set to a remote host. If it is set instead to localhost on
                ' port 9000, they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so this automatic change is not recorded
                    ' as a caller's choice and the flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check has to look at
                ' the old address still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any outside assignment, True or False, is recorded as
        ''' explicit. That shields it from the Url setter's automatic reset.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised when an async call of its operation finishes and a
        ''' handler is attached. It runs on the context InvokeAsync captured when the call started.
        ''' Handlers receive the reply array, any error, the cancelled flag and the caller's
        ''' userState.
        ''' </summary>
        Public Event svcBapiCarPrvdUrlCompleted As svcBapiCarPrvdUrlCompletedEventHandler
        
        Public Event svcCustomerCompleted As svcCustomerCompletedEventHandler
        
        Public Event svcBapiCarrierListCompleted As svcBapiCarrierListCompletedEventHandler
        
        Public Event svcTrackRequestCompleted As svcTrackRequestCompletedEventHandler
        
        Public Event svcIdocCompleted As svcIdocCompletedEventHandler
        
        Public Event checkLicenseCompleted As checkLicenseCompletedEventHandler
        
        Public Event svcBapiCarPrvdNumberRangeCompleted As svcBapiCarPrvdNumberRangeCompletedEventHandler
        
        Public Event svcBapiCarPrvdTrksCompleted As svcBapiCarPrvdTrksCompletedEventHandler
        
        Public Event svcBapiCarPrvdMetaCompleted As svcBapiCarPrvdMetaCompletedEventHandler
        
        Public Event svcIdoc2Completed As svcIdoc2CompletedEventHandler
        
        Public Event svcMultipleTrackRequestsCompleted As svcMultipleTrackRequestsCompletedEventHandler
        
        ''' <summary>
        ''' The first attribute argument is the SOAPAction header value. Literal use with Wrapped
        ''' style means the arguments travel as child elements of one wrapper element named after
        ''' the operation. IsNullable on each parameter makes a Nothing argument go out as an
        ''' explicit nil element instead of being left out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcBapiCarPrvdUrl", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcBapiCarPrvdUrl(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierIdExt As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aShipperAccount As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> BapiCarPrvdUrlResult()
            ' Invoke finds this method by the name string through reflection on this class, so the
            ' string and the method name must stay identical. The call blocks until the reply
            ' arrives. It throws SoapException when the service returns a fault and WebException
            ' when the HTTP exchange fails.
            Dim results() As Object = Me.Invoke("svcBapiCarPrvdUrl", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount})
            ' Element 0 of the reply array holds the return value, declared here as an array of
            ' results. A nil return element comes back as Nothing, which CType passes through
            ' unchanged.
            Return CType(results(0),BapiCarPrvdUrlResult())
        End Function
        
        ''' <summary>
        ''' Starts the call with userState Nothing. The completed event then carries no state, so
        ''' handlers cannot tell apart two pending calls of this operation started this way.
        ''' </summary>
        Public Overloads Sub svcBapiCarPrvdUrlAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String)
            Me.svcBapiCarPrvdUrlAsync(aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. InvokeAsync serializes the same five arguments as the
        ''' blocking method, sends them, and later hands an InvokeCompletedEventArgs to the cached
        ''' callback. userState comes back untouched in the completed event.
        ''' </summary>
        Public Overloads Sub svcBapiCarPrvdUrlAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String, ByVal userState As Object)
            ' Creates the callback delegate the first time this operation is used asynchronously
            ' and keeps it in the field, so every later async call of this operation reuses the
            ' same delegate.
            If (Me.svcBapiCarPrvdUrlOperationCompleted Is Nothing) Then
                Me.svcBapiCarPrvdUrlOperationCompleted = AddressOf Me.OnsvcBapiCarPrvdUrlOperationCompleted
            End If
            ' The operation name string must match the blocking method's name here too, because
            ' InvokeAsync looks up the same SOAP method description by that name.
            Me.InvokeAsync("svcBapiCarPrvdUrl", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount}, Me.svcBapiCarPrvdUrlOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion data as a plain Object, because SendOrPostCallback
        ''' takes one Object argument.
        ''' </summary>
        Private Sub OnsvcBapiCarPrvdUrlOperationCompleted(ByVal arg As Object)
            ' svcBapiCarPrvdUrlCompletedEvent is the hidden backing field Visual Basic declares
            ' for the event. Checking it for Nothing skips building the args object when nobody
            ' has subscribed, and in that case the finished result is not passed anywhere.
            If (Not (Me.svcBapiCarPrvdUrlCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes an InvokeCompletedEventArgs to this callback, so the cast
                ' recovers its Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply array, error, cancel flag and state are copied into the operation's
                ' own args type before the event is raised with this client as sender.
                RaiseEvent svcBapiCarPrvdUrlCompleted(Me, New svcBapiCarPrvdUrlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends twelve nullable string fields plus nothing else; unlike the carrier operations it
        ''' takes no aCidk or aPassword. In wrapped literal style each parameter name becomes its
        ''' element name on the wire, so renaming a parameter changes the message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcCustomer", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcCustomer(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aFirma As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal anAdresse As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal anOrt As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPostleitzahl As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aLand As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aKontaktnachname As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal anEmail1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aBundesland As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aKontaktvorname As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aTelefonnummer As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aFaxnummer As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aReference As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> SvcCustomerResult
            ' The argument array must list the values in the declared parameter order. A value
            ' placed out of order would be written under the wrong element name.
            Dim results() As Object = Me.Invoke("svcCustomer", New Object() {aFirma, anAdresse, anOrt, aPostleitzahl, aLand, aKontaktnachname, anEmail1, aBundesland, aKontaktvorname, aTelefonnummer, aFaxnummer, aReference})
            ' Returns a single result object, not an array. It is Nothing if the reply carried a
            ' nil return element.
            Return CType(results(0),SvcCustomerResult)
        End Function
        
        ''' <summary>
        ''' Same twelve fields sent without a userState.
        ''' </summary>
        Public Overloads Sub svcCustomerAsync(ByVal aFirma As String, ByVal anAdresse As String, ByVal anOrt As String, ByVal aPostleitzahl As String, ByVal aLand As String, ByVal aKontaktnachname As String, ByVal anEmail1 As String, ByVal aBundesland As String, ByVal aKontaktvorname As String, ByVal aTelefonnummer As String, ByVal aFaxnummer As String, ByVal aReference As String)
            Me.svcCustomerAsync(aFirma, anAdresse, anOrt, aPostleitzahl, aLand, aKontaktnachname, anEmail1, aBundesland, aKontaktvorname, aTelefonnummer, aFaxnummer, aReference, Nothing)
        End Sub
        
        ''' <summary>
        ''' The parameter list mirrors the blocking method exactly, so the array given to
        ''' InvokeAsync matches the message layout the blocking call produces.
        ''' </summary>
        Public Overloads Sub svcCustomerAsync(ByVal aFirma As String, ByVal anAdresse As String, ByVal anOrt As String, ByVal aPostleitzahl As String, ByVal aLand As String, ByVal aKontaktnachname As String, ByVal anEmail1 As String, ByVal aBundesland As String, ByVal aKontaktvorname As String, ByVal aTelefonnummer As String, ByVal aFaxnummer As String, ByVal aReference As String, ByVal userState As Object)
            If (Me.svcCustomerOperationCompleted Is Nothing) Then
                Me.svcCustomerOperationCompleted = AddressOf Me.OnsvcCustomerOperationCompleted
            End If
            ' Any change to the blocking method's parameters must be mirrored in this array, in
            ' both async overloads and in the blocking Invoke call.
            Me.InvokeAsync("svcCustomer", New Object() {aFirma, anAdresse, anOrt, aPostleitzahl, aLand, aKontaktnachname, anEmail1, aBundesland, aKontaktvorname, aTelefonnummer, aFaxnummer, aReference}, Me.svcCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcCustomerOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the finished call is silently discarded here, including
            ' any error it ended with.
            If (Not (Me.svcCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcCustomerCompleted(Me, New svcCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same five leading arguments as svcBapiCarPrvdUrl plus aSearchCriteria as a
        ''' sixth. The result is a single list object rather than an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcBapiCarrierList", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcBapiCarrierList(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierIdExt As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aShipperAccount As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aSearchCriteria As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> BapiPrvdCarrierListResult
            ' Six arguments in declared order, with aSearchCriteria last; a mismatch with the
            ' parameter list would shift values onto the wrong elements.
            Dim results() As Object = Me.Invoke("svcBapiCarrierList", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount, aSearchCriteria})
            ' The reply's return element is cast to BapiPrvdCarrierListResult. A reply element of
            ' another type makes CType throw InvalidCastException.
            Return CType(results(0),BapiPrvdCarrierListResult)
        End Function
        
        Public Overloads Sub svcBapiCarrierListAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String, ByVal aSearchCriteria As String)
            Me.svcBapiCarrierListAsync(aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount, aSearchCriteria, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the search in the background. The outcome arrives only through the
        ''' svcBapiCarrierListCompleted event, not as a return value.
        ''' </summary>
        Public Overloads Sub svcBapiCarrierListAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String, ByVal aSearchCriteria As String, ByVal userState As Object)
            If (Me.svcBapiCarrierListOperationCompleted Is Nothing) Then
                Me.svcBapiCarrierListOperationCompleted = AddressOf Me.OnsvcBapiCarrierListOperationCompleted
            End If
            Me.InvokeAsync("svcBapiCarrierList", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount, aSearchCriteria}, Me.svcBapiCarrierListOperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcBapiCarrierListOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached, so subscribing after the call completes
            ' misses its result.
            If (Not (Me.svcBapiCarrierListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcBapiCarrierListCompleted(Me, New svcBapiCarrierListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends ten strings, including aRequestDateUTC and aRequestTimeUTC. These are plain
        ''' strings, so no date conversion happens in this client; callers must format them as the
        ''' service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcTrackRequest", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcTrackRequest(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal anAppId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aLicenseKey As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aTrackingNumber As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aSdDoc As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aShipperAccount As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aRequestDateUTC As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aRequestTimeUTC As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> TrackRequestResult
            ' The date and time go out exactly as given, in the last two array positions, after
            ' aShipperAccount.
            Dim results() As Object = Me.Invoke("svcTrackRequest", New Object() {aCidk, anAppId, aLicenseKey, aPassword, aCarrierId, aTrackingNumber, aSdDoc, aShipperAccount, aRequestDateUTC, aRequestTimeUTC})
            ' Returns a single TrackRequestResult. svcMultipleTrackRequests returns an array of
            ' the same type for several requests at once.
            Return CType(results(0),TrackRequestResult)
        End Function
        
        Public Overloads Sub svcTrackRequestAsync(ByVal aCidk As String, ByVal anAppId As String, ByVal aLicenseKey As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aTrackingNumber As String, ByVal aSdDoc As String, ByVal aShipperAccount As String, ByVal aRequestDateUTC As String, ByVal aRequestTimeUTC As String)
            Me.svcTrackRequestAsync(aCidk, anAppId, aLicenseKey, aPassword, aCarrierId, aTrackingNumber, aSdDoc, aShipperAccount, aRequestDateUTC, aRequestTimeUTC, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts one tracking lookup asynchronously. Passing a distinct userState per call lets
        ''' the svcTrackRequestCompleted handler match each reply to its request.
        ''' </summary>
        Public Overloads Sub svcTrackRequestAsync(ByVal aCidk As String, ByVal anAppId As String, ByVal aLicenseKey As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aTrackingNumber As String, ByVal aSdDoc As String, ByVal aShipperAccount As String, ByVal aRequestDateUTC As String, ByVal aRequestTimeUTC As String, ByVal userState As Object)
            If (Me.svcTrackRequestOperationCompleted Is Nothing) Then
                Me.svcTrackRequestOperationCompleted = AddressOf Me.OnsvcTrackRequestOperationCompleted
            End If
            Me.InvokeAsync("svcTrackRequest", New Object() {aCidk, anAppId, aLicenseKey, aPassword, aCarrierId, aTrackingNumber, aSdDoc, aShipperAccount, aRequestDateUTC, aRequestTimeUTC}, Me.svcTrackRequestOperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcTrackRequestOperationCompleted(ByVal arg As Object)
            If (Not (Me.svcTrackRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcTrackRequestCompleted(Me, New svcTrackRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends two strings, a FlatIdocHeader object and an array of FlatIdocItem. The
        ''' XmlSerializer writes the objects from their public members. The element name on the
        ''' array makes each item its own someIdocItems element, with no wrapping element around
        ''' them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcIdoc", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcIdoc(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal anIdocHeader As FlatIdocHeader, <System.Xml.Serialization.XmlElementAttribute("someIdocItems", IsNullable:=true)> ByVal someIdocItems() As FlatIdocItem) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> SvcIdocResult
            ' The header and item array are passed by reference into the array and serialized when
            ' the request is written.
            Dim results() As Object = Me.Invoke("svcIdoc", New Object() {aCidk, aPassword, anIdocHeader, someIdocItems})
            ' Returns one SvcIdocResult for the whole header and item set, not one per item.
            Return CType(results(0),SvcIdocResult)
        End Function
        
        Public Overloads Sub svcIdocAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal anIdocHeader As FlatIdocHeader, ByVal someIdocItems() As FlatIdocItem)
            Me.svcIdocAsync(aCidk, aPassword, anIdocHeader, someIdocItems, Nothing)
        End Sub
        
        ''' <summary>
        ''' The header and items are read when the request is serialized, so they should not be
        ''' changed while the async call is pending.
        ''' </summary>
        Public Overloads Sub svcIdocAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal anIdocHeader As FlatIdocHeader, ByVal someIdocItems() As FlatIdocItem, ByVal userState As Object)
            If (Me.svcIdocOperationCompleted Is Nothing) Then
                Me.svcIdocOperationCompleted = AddressOf Me.OnsvcIdocOperationCompleted
            End If
            Me.InvokeAsync("svcIdoc", New Object() {aCidk, aPassword, anIdocHeader, someIdocItems}, Me.svcIdocOperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcIdocOperationCompleted(ByVal arg As Object)
            If (Not (Me.svcIdocCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcIdocCompleted(Me, New svcIdocCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends five strings, including aComputername and aCoid alongside the credentials, and
        ''' returns a single CheckLicenseResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:checkLicense", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function checkLicense(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal anAppId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCoid As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aComputername As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> CheckLicenseResult
            ' Order is aCidk, aPassword, anAppId, aCoid, aComputername, matching the declared
            ' parameters.
            Dim results() As Object = Me.Invoke("checkLicense", New Object() {aCidk, aPassword, anAppId, aCoid, aComputername})
            Return CType(results(0),CheckLicenseResult)
        End Function
        
        Public Overloads Sub checkLicenseAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal anAppId As String, ByVal aCoid As String, ByVal aComputername As String)
            Me.checkLicenseAsync(aCidk, aPassword, anAppId, aCoid, aComputername, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the license check in the background; its result is delivered through the
        ''' checkLicenseCompleted event.
        ''' </summary>
        Public Overloads Sub checkLicenseAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal anAppId As String, ByVal aCoid As String, ByVal aComputername As String, ByVal userState As Object)
            If (Me.checkLicenseOperationCompleted Is Nothing) Then
                Me.checkLicenseOperationCompleted = AddressOf Me.OncheckLicenseOperationCompleted
            End If
            Me.InvokeAsync("checkLicense", New Object() {aCidk, aPassword, anAppId, aCoid, aComputername}, Me.checkLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OncheckLicenseOperationCompleted(ByVal arg As Object)
            ' checkLicenseCompletedEvent is the compiler-declared backing field of
            ' checkLicenseCompleted; Nothing means no handler is attached.
            If (Not (Me.checkLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent checkLicenseCompleted(Me, New checkLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same five-argument shape as svcBapiCarPrvdUrl but returns a single
        ''' BapiCarPrvdNumberRangeResult rather than an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcBapiCarPrvdNumberRange", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcBapiCarPrvdNumberRange(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierIdExt As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aShipperAccount As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> BapiCarPrvdNumberRangeResult
            ' The SOAP method is located by the name string, which must stay equal to this
            ' method's name.
            Dim results() As Object = Me.Invoke("svcBapiCarPrvdNumberRange", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount})
            Return CType(results(0),BapiCarPrvdNumberRangeResult)
        End Function
        
        Public Overloads Sub svcBapiCarPrvdNumberRangeAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String)
            Me.svcBapiCarPrvdNumberRangeAsync(aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request asynchronously; its result is delivered by the
        ''' svcBapiCarPrvdNumberRangeCompleted event.
        ''' </summary>
        Public Overloads Sub svcBapiCarPrvdNumberRangeAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String, ByVal userState As Object)
            If (Me.svcBapiCarPrvdNumberRangeOperationCompleted Is Nothing) Then
                Me.svcBapiCarPrvdNumberRangeOperationCompleted = AddressOf Me.OnsvcBapiCarPrvdNumberRangeOperationCompleted
            End If
            Me.InvokeAsync("svcBapiCarPrvdNumberRange", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount}, Me.svcBapiCarPrvdNumberRangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcBapiCarPrvdNumberRangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.svcBapiCarPrvdNumberRangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcBapiCarPrvdNumberRangeCompleted(Me, New svcBapiCarPrvdNumberRangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same five-argument shape as the other carrier operations, returning a single
        ''' BapiCarPrvdTrksResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcBapiCarPrvdTrks", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcBapiCarPrvdTrks(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierIdExt As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aShipperAccount As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> BapiCarPrvdTrksResult
            Dim results() As Object = Me.Invoke("svcBapiCarPrvdTrks", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount})
            Return CType(results(0),BapiCarPrvdTrksResult)
        End Function
        
        Public Overloads Sub svcBapiCarPrvdTrksAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String)
            Me.svcBapiCarPrvdTrksAsync(aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback for this operation is cached separately from the others, so each
        ''' operation's completion goes to its own event.
        ''' </summary>
        Public Overloads Sub svcBapiCarPrvdTrksAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String, ByVal userState As Object)
            If (Me.svcBapiCarPrvdTrksOperationCompleted Is Nothing) Then
                Me.svcBapiCarPrvdTrksOperationCompleted = AddressOf Me.OnsvcBapiCarPrvdTrksOperationCompleted
            End If
            Me.InvokeAsync("svcBapiCarPrvdTrks", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount}, Me.svcBapiCarPrvdTrksOperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcBapiCarPrvdTrksOperationCompleted(ByVal arg As Object)
            If (Not (Me.svcBapiCarPrvdTrksCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcBapiCarPrvdTrksCompleted(Me, New svcBapiCarPrvdTrksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same five arguments as svcBapiCarPrvdUrl. Like that operation, it declares an array
        ''' return, here of BapiCarPrvdMetaResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcBapiCarPrvdMeta", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcBapiCarPrvdMeta(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCarrierIdExt As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aShipperAccount As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> BapiCarPrvdMetaResult()
            Dim results() As Object = Me.Invoke("svcBapiCarPrvdMeta", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount})
            ' The cast is to an array type, so an empty array and Nothing are both possible
            ' results and callers must handle both.
            Return CType(results(0),BapiCarPrvdMetaResult())
        End Function
        
        Public Overloads Sub svcBapiCarPrvdMetaAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String)
            Me.svcBapiCarPrvdMetaAsync(aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount, Nothing)
        End Sub
        
        Public Overloads Sub svcBapiCarPrvdMetaAsync(ByVal aCidk As String, ByVal aPassword As String, ByVal aCarrierId As String, ByVal aCarrierIdExt As String, ByVal aShipperAccount As String, ByVal userState As Object)
            If (Me.svcBapiCarPrvdMetaOperationCompleted Is Nothing) Then
                Me.svcBapiCarPrvdMetaOperationCompleted = AddressOf Me.OnsvcBapiCarPrvdMetaOperationCompleted
            End If
            Me.InvokeAsync("svcBapiCarPrvdMeta", New Object() {aCidk, aPassword, aCarrierId, aCarrierIdExt, aShipperAccount}, Me.svcBapiCarPrvdMetaOperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcBapiCarPrvdMetaOperationCompleted(ByVal arg As Object)
            If (Not (Me.svcBapiCarPrvdMetaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcBapiCarPrvdMetaCompleted(Me, New svcBapiCarPrvdMetaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only three strings. The parameter name becomes the XML element name on the wire,
        ''' so aLicensKey must keep exactly this spelling to match the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcIdoc2", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcIdoc2(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aLicensKey As String) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> SvcIdoc2Result
            ' Three arguments in order: aCidk, aPassword, aLicensKey.
            Dim results() As Object = Me.Invoke("svcIdoc2", New Object() {aCidk, aPassword, aLicensKey})
            Return CType(results(0),SvcIdoc2Result)
        End Function
        
        Public Overloads Sub svcIdoc2Async(ByVal aCidk As String, ByVal aPassword As String, ByVal aLicensKey As String)
            Me.svcIdoc2Async(aCidk, aPassword, aLicensKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call asynchronously, and its result comes through svcIdoc2Completed. This
        ''' event is separate from svcIdocCompleted despite the similar names.
        ''' </summary>
        Public Overloads Sub svcIdoc2Async(ByVal aCidk As String, ByVal aPassword As String, ByVal aLicensKey As String, ByVal userState As Object)
            If (Me.svcIdoc2OperationCompleted Is Nothing) Then
                Me.svcIdoc2OperationCompleted = AddressOf Me.OnsvcIdoc2OperationCompleted
            End If
            Me.InvokeAsync("svcIdoc2", New Object() {aCidk, aPassword, aLicensKey}, Me.svcIdoc2OperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcIdoc2OperationCompleted(ByVal arg As Object)
            If (Not (Me.svcIdoc2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcIdoc2Completed(Me, New svcIdoc2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Batches several lookups into one message. The TrackRequest array is written as repeated
        ''' someTrackRequests elements with no wrapper, and the reply is an array of
        ''' TrackRequestResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("urn:svcMultipleTrackRequests", RequestNamespace:="http://webservice.wellanor.com", ResponseNamespace:="http://webservice.wellanor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function svcMultipleTrackRequests(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aCidk As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal anAppId As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aLicenseKey As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal aPassword As String, <System.Xml.Serialization.XmlElementAttribute("someTrackRequests", IsNullable:=true)> ByVal someTrackRequests() As TrackRequest) As <System.Xml.Serialization.XmlElementAttribute("return", IsNullable:=true)> TrackRequestResult()
            ' Credentials are sent once for the whole batch, while each TrackRequest carries its
            ' own lookup data.
            Dim results() As Object = Me.Invoke("svcMultipleTrackRequests", New Object() {aCidk, anAppId, aLicenseKey, aPassword, someTrackRequests})
            ' Returns the reply array as sent by the service. This code does not check its length
            ' or order against someTrackRequests.
            Return CType(results(0),TrackRequestResult())
        End Function
        
        Public Overloads Sub svcMultipleTrackRequestsAsync(ByVal aCidk As String, ByVal anAppId As String, ByVal aLicenseKey As String, ByVal aPassword As String, ByVal someTrackRequests() As TrackRequest)
            Me.svcMultipleTrackRequestsAsync(aCidk, anAppId, aLicenseKey, aPassword, someTrackRequests, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the batch asynchronously; the whole result array arrives in one
        ''' svcMultipleTrackRequestsCompleted event.
        ''' </summary>
        Public Overloads Sub svcMultipleTrackRequestsAsync(ByVal aCidk As String, ByVal anAppId As String, ByVal aLicenseKey As String, ByVal aPassword As String, ByVal someTrackRequests() As TrackRequest, ByVal userState As Object)
            If (Me.svcMultipleTrackRequestsOperationCompleted Is Nothing) Then
                Me.svcMultipleTrackRequestsOperationCompleted = AddressOf Me.OnsvcMultipleTrackRequestsOperationCompleted
            End If
            Me.InvokeAsync("svcMultipleTrackRequests", New Object() {aCidk, anAppId, aLicenseKey, aPassword, someTrackRequests}, Me.svcMultipleTrackRequestsOperationCompleted, userState)
        End Sub
        
        Private Sub OnsvcMultipleTrackRequestsOperationCompleted(ByVal arg As Object)
            If (Not (Me.svcMultipleTrackRequestsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent svcMultipleTrackRequestsCompleted(Me, New svcMultipleTrackRequestsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes straight to the base class, which cancels the pending async call started with the
        ''' same userState. The Shadows declaration makes this method callable on the proxy type.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute address whose host is localhost, in any letter case,
        ''' and whose port is 1024 or above. Nothing or an empty string gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException.
            ' The exception propagates out of the class constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The port comes from the address or from the scheme default. So localhost with no
            ' port is 80 for http and gives False, while localhost on 8080 gives True. The
            ' loopback IP address is not matched, because the comparison is on the host text.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
