' Declares the data shapes and completion plumbing for calls to a SOAP web service. XmlSerializer
' maps the reply XML onto the record classes. Each result wrapper pairs a comment with an integer
' resultCode and its presence flag, and the tracking and carrier-list replies also hold an array
' of nested records. Each EventArgs class is built from an object array whose first slot carries
' the decoded reply, and its Result property rethrows any call error or cancellation before
' casting that slot. The delegates at the end are the handler signatures that receive these
' arguments.
Namespace biz.telmedor.srv
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://trackrequest.webservice.wellanor.com/xsd")>  _
    Public Class TrackdataBuffer
        
        ''' <summary>
        ''' Holds the carrier id for one tracking record. All thirteen backing fields of this class
        ''' are strings, so dates, times, time zones and status codes arrive as raw text, and any
        ''' parsing falls to callers.
        ''' </summary>
        Private carrierIdField As String
        
        Private deliverLocField As String
        
        Private deliverToField As String
        
        Private shipperAccountField As String
        
        Private signatureUrlField As String
        
        ''' <summary>
        ''' trackDate, trackTime and trackTimeZone are three separate strings, and any of them may
        ''' be Nothing. Combining them into one point in time must be done by the caller.
        ''' </summary>
        Private trackDateField As String
        
        Private trackLocField As String
        
        Private trackStatusField As String
        
        ''' <summary>
        ''' trackStatusDetail is its own element beside trackStatus, so either one can be present
        ''' without the other.
        ''' </summary>
        Private trackStatusDetailField As String
        
        Private trackTextField As String
        
        Private trackTimeField As String
        
        Private trackTimeZoneField As String
        
        Private trackingNumberField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                ' Returns Nothing when the element was absent or marked xsi:nil in the XML,
                ' because IsNullable:=true maps nil elements to Nothing on read.
                Return Me.carrierIdField
            End Get
            Set
                ' Assigning Nothing makes XmlSerializer write an element flagged xsi:nil="true"
                ' instead of leaving it out, as the IsNullable setting on this property requires.
                Me.carrierIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property deliverLoc() As String
            Get
                Return Me.deliverLocField
            End Get
            Set
                Me.deliverLocField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property deliverTo() As String
            Get
                Return Me.deliverToField
            End Get
            Set
                Me.deliverToField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property shipperAccount() As String
            Get
                Return Me.shipperAccountField
            End Get
            Set
                Me.shipperAccountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property signatureUrl() As String
            Get
                ' Stored as plain text; nothing on get or set checks that the value is a
                ' well-formed URL, so any string passes through unchanged.
                Return Me.signatureUrlField
            End Get
            Set
                Me.signatureUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackDate() As String
            Get
                Return Me.trackDateField
            End Get
            Set
                Me.trackDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackLoc() As String
            Get
                Return Me.trackLocField
            End Get
            Set
                Me.trackLocField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackStatus() As String
            Get
                Return Me.trackStatusField
            End Get
            Set
                Me.trackStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackStatusDetail() As String
            Get
                Return Me.trackStatusDetailField
            End Get
            Set
                Me.trackStatusDetailField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackText() As String
            Get
                Return Me.trackTextField
            End Get
            Set
                Me.trackTextField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackTime() As String
            Get
                Return Me.trackTimeField
            End Get
            Set
                Me.trackTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackTimeZone() As String
            Get
                Return Me.trackTimeZoneField
            End Get
            Set
                Me.trackTimeZoneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackingNumber() As String
            Get
                Return Me.trackingNumberField
            End Get
            Set
                ' Plain assignment with no trimming or validation, like every other setter in this
                ' class.
                Me.trackingNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://trackrequest.webservice.wellanor.com/xsd")>  _
    Public Class TrackRequestResult
        
        ''' <summary>
        ''' The reply wrapper for a tracking request. It carries a free-text comment, a status code
        ''' with its presence flag, and the list of tracking records.
        ''' </summary>
        Private commentField As String
        
        ''' <summary>
        ''' Because an Integer cannot be Nothing, a reply without this element still reads 0 here,
        ''' so resultCodeSpecified is what tells a real 0 from a missing value.
        ''' </summary>
        Private resultCodeField As Integer
        
        ''' <summary>
        ''' XmlSerializer pairs this presence flag with resultCode by the Specified naming rule. On
        ''' read it is set True when the element appears, and on write resultCode is emitted only
        ''' while the flag is True. Example: a reply lacking resultCode yields resultCode 0 and this
        ''' flag False.
        ''' </summary>
        Private resultCodeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nested tracking records. The field stays Nothing until it is assigned or filled by
        ''' deserialization.
        ''' </summary>
        Private xsiTrackdataBuffersField() As TrackdataBuffer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property resultCode() As Integer
            Get
                ' Returns the stored value even when resultCodeSpecified is False, so a default 0
                ' looks the same as a real 0 unless that flag is checked.
                Return Me.resultCodeField
            End Get
            Set
                ' Setting a value does not set resultCodeSpecified. A caller building this object
                ' must set both, or XmlSerializer leaves resultCode out of the XML.
                Me.resultCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property resultCodeSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML; it only steers whether
                ' resultCode is read and written.
                Return Me.resultCodeFieldSpecified
            End Get
            Set
                Me.resultCodeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("xsiTrackdataBuffers", IsNullable:=true)>  _
        Public Property xsiTrackdataBuffers() As TrackdataBuffer()
            Get
                ' This is mapped with XmlElement rather than XmlArray. Each repeated
                ' xsiTrackdataBuffers element directly under the result therefore becomes one
                ' array entry, with no wrapping container element.
                Return Me.xsiTrackdataBuffersField
            End Get
            Set
                ' IsNullable:=true makes XmlSerializer write a Nothing entry in the array as a nil
                ' element instead of skipping it.
                Me.xsiTrackdataBuffersField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prvdcarrierlist.webservice.wellanor.com/xsd")>  _
    Public Class XsiIdent
        
        ''' <summary>
        ''' One entry in a carrier-list reply. All nine backing fields are strings with no
        ''' conversion or checks, so countryIso, xmlFlag and reloadList carry whatever text the
        ''' service sent.
        ''' </summary>
        Private carrierIdField As String
        
        Private cityField As String
        
        Private countryIsoField As String
        
        Private infoUrlField As String
        
        Private nameField As String
        
        Private reloadListField As String
        
        Private setupXmlField As String
        
        Private streetField As String
        
        Private xmlFlagField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                ' This has the same carrierId name as TrackdataBuffer, but the class is a separate
                ' type bound to a different XML namespace, so the two are not interchangeable.
                Return Me.carrierIdField
            End Get
            Set
                Me.carrierIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property countryIso() As String
            Get
                Return Me.countryIsoField
            End Get
            Set
                Me.countryIsoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property infoUrl() As String
            Get
                ' Plain string; nothing here checks that it is a well-formed URL.
                Return Me.infoUrlField
            End Get
            Set
                Me.infoUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reloadList() As String
            Get
                Return Me.reloadListField
            End Get
            Set
                Me.reloadListField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property setupXml() As String
            Get
                ' setupXml is held as ordinary text. XmlSerializer escapes any markup inside it on
                ' write and unescapes it on read, rather than parsing it into objects.
                Return Me.setupXmlField
            End Get
            Set
                Me.setupXmlField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property street() As String
            Get
                Return Me.streetField
            End Get
            Set
                Me.streetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xmlFlag() As String
            Get
                Return Me.xmlFlagField
            End Get
            Set
                Me.xmlFlagField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prvdcarrierlist.webservice.wellanor.com/xsd")>  _
    Public Class BapiPrvdCarrierListResult
        
        ''' <summary>
        ''' Carrier-list reply wrapper with the same shape as TrackRequestResult: a comment, a
        ''' resultCode guarded by resultCodeSpecified, and an array of XsiIdent entries in place of
        ''' tracking records.
        ''' </summary>
        Private commentField As String
        
        Private resultCodeField As Integer
        
        ''' <summary>
        ''' Reads False after a reply whose resultCode element is missing, and resultCode then holds
        ''' 0.
        ''' </summary>
        Private resultCodeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Filled from repeated xsiIdents elements, one XsiIdent per element, in document order.
        ''' </summary>
        Private xsiIdentsField() As XsiIdent
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property resultCode() As Integer
            Get
                Return Me.resultCodeField
            End Get
            Set
                Me.resultCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property resultCodeSpecified() As Boolean
            Get
                Return Me.resultCodeFieldSpecified
            End Get
            Set
                Me.resultCodeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("xsiIdents", IsNullable:=true)>  _
        Public Property xsiIdents() As XsiIdent()
            Get
                ' Returns the array itself, not a copy. Changes a caller makes to its entries are
                ' therefore seen by every other holder of this result.
                Return Me.xsiIdentsField
            End Get
            Set
                Me.xsiIdentsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://customer.webservice.wellanor.com/xsd")>  _
    Public Class SvcCustomerResult
        
        ''' <summary>
        ''' Customer reply: cidk is the only payload beside the shared comment and resultCode pair,
        ''' and this class has no nested array.
        ''' </summary>
        Private cidkField As String
        
        Private commentField As String
        
        Private resultCodeField As Integer
        
        ''' <summary>
        ''' Follows the same Specified rule as the other result classes: it must be True for
        ''' resultCode to be written, and it reads back False when the element was absent.
        ''' </summary>
        Private resultCodeFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cidk() As String
            Get
                Return Me.cidkField
            End Get
            Set
                Me.cidkField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property resultCode() As Integer
            Get
                Return Me.resultCodeField
            End Get
            Set
                Me.resultCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property resultCodeSpecified() As Boolean
            Get
                Return Me.resultCodeFieldSpecified
            End Get
            Set
                Me.resultCodeFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcBapiCarPrvdUrlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the outputs of an asynchronous call. Only index 0 is ever read, and it holds the
        ''' reply object for this operation.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in the same assembly can create these arguments. The
        ''' exception, cancelled and userState values go to the base class, which exposes them as
        ''' Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored as passed, without a copy or a check. An empty array or Nothing
            ' fails only later, when Result reads index 0.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BapiCarPrvdUrlResult()
            Get
                ' Throws before any cast. It raises a TargetInvocationException wrapping Error
                ' when the call failed, or an InvalidOperationException when it was cancelled, so
                ' Result yields a value only for a completed, error-free call.
                Me.RaiseExceptionIfNecessary
                ' CType on the Object slot is a direct cast to the array type. Nothing passes
                ' through as Nothing, while an object of any other type raises
                ' InvalidCastException.
                Return CType(Me.results(0),BapiCarPrvdUrlResult())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcCustomerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Built the same way as the other completion arguments: the base class keeps the error,
        ''' cancellation and user state, and this class keeps the raw results array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SvcCustomerResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts the first result slot to SvcCustomerResult. By the time this line runs,
                ' RaiseExceptionIfNecessary has already thrown for a failed or cancelled call.
                Return CType(Me.results(0),SvcCustomerResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcBapiCarrierListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BapiPrvdCarrierListResult
            Get
                ' The guard comes before the cast. Reading Result in a handler without first
                ' checking e.Error therefore throws for failed calls instead of returning Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),BapiPrvdCarrierListResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcTrackRequestCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TrackRequestResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns a single TrackRequestResult, whereas the multiple-request variant
                ' returns an array of them from the same slot.
                Return CType(Me.results(0),TrackRequestResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcIdocCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SvcIdocResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts results(0) to SvcIdocResult. A type mismatch raises InvalidCastException
                ' at this point, not when the arguments are constructed.
                Return CType(Me.results(0),SvcIdocResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class checkLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As CheckLicenseResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Each read of Result repeats the error check and the cast. Nothing is cached, so
                ' any exception recurs on every access.
                Return CType(Me.results(0),CheckLicenseResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcBapiCarPrvdNumberRangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BapiCarPrvdNumberRangeResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Cancellation wins even when results holds a value: RaiseExceptionIfNecessary
                ' throws first, so the stored reply cannot be reached through this property.
                Return CType(Me.results(0),BapiCarPrvdNumberRangeResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcBapiCarPrvdTrksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BapiCarPrvdTrksResult
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the stored object reference itself, so two reads give the same instance.
                Return CType(Me.results(0),BapiCarPrvdTrksResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcBapiCarPrvdMetaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As BapiCarPrvdMetaResult()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts to an array of BapiCarPrvdMetaResult, so one completion can deliver
                ' several entries. A slot holding any other type fails the whole cast.
                Return CType(Me.results(0),BapiCarPrvdMetaResult())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcIdoc2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As SvcIdoc2Result
            Get
                Me.RaiseExceptionIfNecessary
                ' Follows the same guard-then-cast sequence as svcIdocCompletedEventArgs, here
                ' against SvcIdoc2Result.
                Return CType(Me.results(0),SvcIdoc2Result)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class svcMultipleTrackRequestsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TrackRequestResult()
            Get
                Me.RaiseExceptionIfNecessary
                ' Array form of the tracking reply: one TrackRequestResult per entry, each with
                ' its own resultCode and its own records.
                Return CType(Me.results(0),TrackRequestResult())
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Handler signatures for the completion events, one per EventArgs class above. The sender is
    ''' the object that raised the event, and e carries the outcome through Error, Cancelled,
    ''' UserState and Result.
    ''' </summary>
    Public Delegate Sub svcBapiCarPrvdUrlCompletedEventHandler(ByVal sender As Object, ByVal e As svcBapiCarPrvdUrlCompletedEventArgs)
    Public Delegate Sub svcCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As svcCustomerCompletedEventArgs)
    Public Delegate Sub svcBapiCarrierListCompletedEventHandler(ByVal sender As Object, ByVal e As svcBapiCarrierListCompletedEventArgs)
    ''' <summary>
    ''' Its handler receives a single TrackRequestResult through e.Result once the error and
    ''' cancellation checks pass.
    ''' </summary>
    Public Delegate Sub svcTrackRequestCompletedEventHandler(ByVal sender As Object, ByVal e As svcTrackRequestCompletedEventArgs)
    Public Delegate Sub svcIdocCompletedEventHandler(ByVal sender As Object, ByVal e As svcIdocCompletedEventArgs)
    Public Delegate Sub checkLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As checkLicenseCompletedEventArgs)
    Public Delegate Sub svcBapiCarPrvdNumberRangeCompletedEventHandler(ByVal sender As Object, ByVal e As svcBapiCarPrvdNumberRangeCompletedEventArgs)
    Public Delegate Sub svcBapiCarPrvdTrksCompletedEventHandler(ByVal sender As Object, ByVal e As svcBapiCarPrvdTrksCompletedEventArgs)
    Public Delegate Sub svcBapiCarPrvdMetaCompletedEventHandler(ByVal sender As Object, ByVal e As svcBapiCarPrvdMetaCompletedEventArgs)
    Public Delegate Sub svcIdoc2CompletedEventHandler(ByVal sender As Object, ByVal e As svcIdoc2CompletedEventArgs)
    ''' <summary>
    ''' Its EventArgs yields TrackRequestResult() rather than the single result that
    ''' svcTrackRequestCompletedEventHandler delivers.
    ''' </summary>
    Public Delegate Sub svcMultipleTrackRequestsCompletedEventHandler(ByVal sender As Object, ByVal e As svcMultipleTrackRequestsCompletedEventArgs)
End Namespace
