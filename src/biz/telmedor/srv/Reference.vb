' Holds the data contracts that XmlSerializer maps to and from XML messages: a track request,
' results for carrier URL, metadata, tracking-status and number-range queries, a license check
' result, and two shapes of flat header and item records with their result wrappers. Every class
' is a passive holder of private fields behind get/set properties with no logic. The XML shape
' therefore comes entirely from property names, declaration order and the serialization
' attributes. Each value-typed member is paired with an ignored Boolean ...Specified property that
' decides whether its element is written and records whether it was read. No state is shared and
' no call order is required; SvcIdoc2Result and BapiCarPrvdTrksResult are the only classes that
' nest others, and they do so as arrays.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace biz.telmedor.srv

    ''' <summary>
    ''' Receives three text values. The XmlType namespace qualifies this type in XML and differs
    ''' from that of most other classes here, so changing it stops the type matching the service's
    ''' elements. Serializable also lets instances go through runtime serialization, and
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prvdurl.webservice.wellanor.com/xsd")>  _
    Public Class BapiCarPrvdUrlResult

        ''' <summary>
        ''' XmlSerializer reads and writes only the public properties, never these private fields.
        ''' Renaming a field is invisible on the wire, but renaming a property renames its XML
        ''' element.
        ''' </summary>
        Private carrierIdField As String

        Private urlField As String

        Private urlTypeField As String

        ''' <summary>
        ''' IsNullable makes a Nothing value go out as a carrierId element marked xsi:nil instead of
        ''' being left out. An empty string, by contrast, becomes an empty element without the nil
        ''' mark.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                Return Me.carrierIdField
            End Get
            Set
                Me.carrierIdField = value
            End Set
        End Property

        ''' <summary>
        ''' url is plain text and nothing here checks that it parses as a URI, so a caller that
        ''' builds a Uri from it must handle text that fails to parse.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property

        ''' <summary>
        ''' No enumeration restricts urlType, so any check against expected values is a string
        ''' comparison whose case sensitivity is up to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property urlType() As String
            Get
                Return Me.urlTypeField
            End Get
            Set
                Me.urlTypeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The only class whose name marks it as a request. All six members are strings, so none needs
    ''' a Specified flag, and a member left as Nothing is written as an xsi:nil element rather than
    ''' dropped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://trackrequest.webservice.wellanor.com/xsd")>  _
    Public Class TrackRequest

        Private carrierIdField As String

        Private requestDateField As String

        Private requestTimeField As String

        Private sdDocField As String

        Private shipperAccountField As String

        Private trackNumberField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                Return Me.carrierIdField
            End Get
            Set
                Me.carrierIdField = value
            End Set
        End Property

        ''' <summary>
        ''' requestDate and requestTime are strings, not DateTime, so whatever text is set is
        ''' written verbatim and the format is fixed by the caller. A caller building both from one
        ''' DateTime must format each half itself.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property requestDate() As String
            Get
                Return Me.requestDateField
            End Get
            Set
                Me.requestDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property requestTime() As String
            Get
                Return Me.requestTimeField
            End Get
            Set
                Me.requestTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text, so leading zeros survive: "0001234" stays seven characters, whereas
        ''' converting it to a number first would send "1234".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sdDoc() As String
            Get
                Return Me.sdDocField
            End Get
            Set
                Me.sdDocField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property shipperAccount() As String
            Get
                Return Me.shipperAccountField
            End Get
            Set
                Me.shipperAccountField = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing and an empty string differ on the wire. Nothing gives a nil-marked trackNumber
        ''' element, while "" gives an empty one, and a receiver may treat the two differently.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackNumber() As String
            Get
                Return Me.trackNumberField
            End Get
            Set
                Me.trackNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same members as FlatIdocItem plus docnum, which comes first in declaration order.
    ''' There is no shared base type, so converting between the two copies each member and sets
    ''' docnum and docnumSpecified separately. Shares its XML namespace with FlatIdocHeader and
    ''' FlatIdocItem.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://delegates.wellanor.com/xsd")>  _
    Public Class FlatIdocItem2

        ''' <summary>
        ''' Long is 64-bit, so it holds values beyond Integer range. FlatIdocHeader.docnum has the
        ''' same type, so the two compare without conversion.
        ''' </summary>
        Private docnumField As Long

        ''' <summary>
        ''' XmlSerializer treats a Boolean property named docnumSpecified as the presence flag for
        ''' docnum. When the flag is False, docnum is omitted on write whatever its value, and the
        ''' serializer sets the flag True when the element is read. This is what tells an explicit 0
        ''' apart from an element that was never sent.
        ''' </summary>
        Private docnumFieldSpecified As Boolean

        Private fnameField As String

        Private fvalueField As String

        Private hlevelField As System.Nullable(Of Integer)

        Private hlevelFieldSpecified As Boolean

        Private psgnumField As String

        Private segnamField As String

        Private segnumField As Integer

        Private segnumFieldSpecified As Boolean

        ''' <summary>
        ''' There is no XmlElementAttribute, so the element name defaults to docnum and a Long
        ''' cannot be nil. Example: docnum = 42 with docnumSpecified left False writes no docnum
        ''' element at all.
        ''' </summary>
        Public Property docnum() As Long
            Get
                Return Me.docnumField
            End Get
            Set
                Me.docnumField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag from being written as an element of its own while still letting
        ''' the serializer use it as docnum's presence switch.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property docnumSpecified() As Boolean
            Get
                Return Me.docnumFieldSpecified
            End Get
            Set
                Me.docnumFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property fname() As String
            Get
                Return Me.fnameField
            End Get
            Set
                Me.fnameField = value
            End Set
        End Property

        ''' <summary>
        ''' fvalue is always a String whatever the data means, so numeric or date values arrive as
        ''' text and need parsing by the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property fvalue() As String
            Get
                Return Me.fvalueField
            End Get
            Set
                Me.fvalueField = value
            End Set
        End Property

        ''' <summary>
        ''' hlevel has three write states. hlevelSpecified False omits the element; Specified True
        ''' with Nothing writes a nil-marked hlevel; Specified True with a number writes that
        ''' number. In VB, hlevel &gt; 1 with hlevel = Nothing yields Nothing, which an If treats as
        ''' False, so test HasValue first.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property hlevel() As System.Nullable(Of Integer)
            Get
                Return Me.hlevelField
            End Get
            Set
                Me.hlevelField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property hlevelSpecified() As Boolean
            Get
                Return Me.hlevelFieldSpecified
            End Get
            Set
                Me.hlevelFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text, so a value such as "000001" keeps its leading zeros and is not equal to
        ''' "1" when compared as strings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property psgnum() As String
            Get
                Return Me.psgnumField
            End Get
            Set
                Me.psgnumField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property segnam() As String
            Get
                Return Me.segnamField
            End Get
            Set
                Me.segnamField = value
            End Set
        End Property

        ''' <summary>
        ''' An Integer without a nil form. When segnumSpecified is False after reading, segnum is
        ''' the default 0, so a 0 here only means zero when segnumSpecified is True.
        ''' </summary>
        Public Property segnum() As Integer
            Get
                Return Me.segnumField
            End Get
            Set
                Me.segnumField = value
            End Set
        End Property

        ''' <summary>
        ''' Set this True after assigning segnum, otherwise the assigned value is not written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property segnumSpecified() As Boolean
            Get
                Return Me.segnumFieldSpecified
            End Get
            Set
                Me.segnumFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps a result code and comment around two flat arrays, one of FlatIdocHeader and one of
    ''' FlatIdocItem2. Nothing in the class ties an item to a header; both element types only carry
    ''' a docnum that callers can compare. Shares its XML namespace with SvcIdocResult, which has no
    ''' arrays.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://idoc.webservice.wellanor.com/xsd")>  _
    Public Class SvcIdoc2Result

        Private commentField As String

        ''' <summary>
        ''' The setters store the array reference they are given, so later changes to that array are
        ''' visible through this object.
        ''' </summary>
        Private idocHeadersField() As FlatIdocHeader

        Private idocItemsField() As FlatIdocItem2

        Private resultCodeField As Integer

        Private resultCodeFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property

        ''' <summary>
        ''' Naming the element on an array makes the serializer write each header as its own
        ''' idocHeaders element directly inside the result, with no wrapping list element. Example:
        ''' two headers produce two sibling idocHeaders elements, and a Nothing entry becomes a
        ''' nil-marked one because of IsNullable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("idocHeaders", IsNullable:=true)>  _
        Public Property idocHeaders() As FlatIdocHeader()
            Get
                Return Me.idocHeadersField
            End Get
            Set
                Me.idocHeadersField = value
            End Set
        End Property

        ''' <summary>
        ''' Items are written in array order as sibling idocItems elements. Their docnum values,
        ''' when docnumSpecified is True, are the only values shared with the headers.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("idocItems", IsNullable:=true)>  _
        Public Property idocItems() As FlatIdocItem2()
            Get
                Return Me.idocItemsField
            End Get
            Set
                Me.idocItemsField = value
            End Set
        End Property

        ''' <summary>
        ''' An Integer with no nil form. A response without a resultCode element gives resultCode =
        ''' 0 and resultCodeSpecified = False, so check the flag before treating 0 as a real code.
        ''' </summary>
        Public Property resultCode() As Integer
            Get
                Return Me.resultCodeField
            End Get
            Set
                Me.resultCodeField = value
            End Set
        End Property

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

    ''' <summary>
    ''' A flat header record with all text members except docnum (Long) and trxStatus (nullable
    ''' Integer). Members are declared in alphabetical order, and XmlSerializer writes elements in
    ''' declaration order, so moving a property changes the element order sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://delegates.wellanor.com/xsd")>  _
    Public Class FlatIdocHeader

        Private cimtypField As String

        ''' <summary>
        ''' credat and cretim are two separate strings, not a DateTime, and this class neither
        ''' parses nor validates them.
        ''' </summary>
        Private credatField As String

        Private cretimField As String

        Private directField As String

        Private docnumField As Long

        Private docnumFieldSpecified As Boolean

        Private docrelField As String

        Private doctypField As String

        Private idoctpField As String

        Private mandtField As String

        Private mescodField As String

        Private mesfctField As String

        Private mestypField As String

        Private rcvpfcField As String

        Private rcvporField As String

        Private rcvprnField As String

        Private rcvprtField As String

        Private serialField As String

        Private sndpfcField As String

        Private sndporField As String

        Private sndprnField As String

        Private sndprtField As String

        Private statusField As String

        Private stdmesField As String

        Private stdvrsField As String

        Private testField As String

        Private trxStatusField As System.Nullable(Of Integer)

        Private trxStatusFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cimtyp() As String
            Get
                Return Me.cimtypField
            End Get
            Set
                Me.cimtypField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property credat() As String
            Get
                Return Me.credatField
            End Get
            Set
                Me.credatField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cretim() As String
            Get
                Return Me.cretimField
            End Get
            Set
                Me.cretimField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property direct() As String
            Get
                Return Me.directField
            End Get
            Set
                Me.directField = value
            End Set
        End Property

        ''' <summary>
        ''' Compares directly with FlatIdocItem2.docnum. A docnum read from an absent element is 0
        ''' on both sides and would falsely match unless both Specified flags are checked.
        ''' </summary>
        Public Property docnum() As Long
            Get
                Return Me.docnumField
            End Get
            Set
                Me.docnumField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property docnumSpecified() As Boolean
            Get
                Return Me.docnumFieldSpecified
            End Get
            Set
                Me.docnumFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property docrel() As String
            Get
                Return Me.docrelField
            End Get
            Set
                Me.docrelField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property doctyp() As String
            Get
                Return Me.doctypField
            End Get
            Set
                Me.doctypField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property idoctp() As String
            Get
                Return Me.idoctpField
            End Get
            Set
                Me.idoctpField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mandt() As String
            Get
                Return Me.mandtField
            End Get
            Set
                Me.mandtField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mescod() As String
            Get
                Return Me.mescodField
            End Get
            Set
                Me.mescodField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mesfct() As String
            Get
                Return Me.mesfctField
            End Get
            Set
                Me.mesfctField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mestyp() As String
            Get
                Return Me.mestypField
            End Get
            Set
                Me.mestypField = value
            End Set
        End Property

        ''' <summary>
        ''' The rcv and snd members mirror each other suffix for suffix (pfc, por, prn, prt). Each
        ''' is independent text, and nothing here keeps the members of a pair consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property rcvpfc() As String
            Get
                Return Me.rcvpfcField
            End Get
            Set
                Me.rcvpfcField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property rcvpor() As String
            Get
                Return Me.rcvporField
            End Get
            Set
                Me.rcvporField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property rcvprn() As String
            Get
                Return Me.rcvprnField
            End Get
            Set
                Me.rcvprnField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property rcvprt() As String
            Get
                Return Me.rcvprtField
            End Get
            Set
                Me.rcvprtField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property serial() As String
            Get
                Return Me.serialField
            End Get
            Set
                Me.serialField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sndpfc() As String
            Get
                Return Me.sndpfcField
            End Get
            Set
                Me.sndpfcField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sndpor() As String
            Get
                Return Me.sndporField
            End Get
            Set
                Me.sndporField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sndprn() As String
            Get
                Return Me.sndprnField
            End Get
            Set
                Me.sndprnField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sndprt() As String
            Get
                Return Me.sndprtField
            End Get
            Set
                Me.sndprtField = value
            End Set
        End Property

        ''' <summary>
        ''' status is text while trxStatus is a nullable Integer. Neither is derived from the other
        ''' in this class, so setting one leaves the other unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property stdmes() As String
            Get
                Return Me.stdmesField
            End Get
            Set
                Me.stdmesField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property stdvrs() As String
            Get
                Return Me.stdvrsField
            End Get
            Set
                Me.stdvrsField = value
            End Set
        End Property

        ''' <summary>
        ''' test is text, not a Boolean, so any check on it is a string comparison, and Nothing and
        ''' an empty string are distinct values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property test() As String
            Get
                Return Me.testField
            End Get
            Set
                Me.testField = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same three-state rule as hlevel: omitted when trxStatusSpecified is False,
        ''' nil when Specified but Nothing, and a number otherwise.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trxStatus() As System.Nullable(Of Integer)
            Get
                Return Me.trxStatusField
            End Get
            Set
                Me.trxStatusField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property trxStatusSpecified() As Boolean
            Get
                Return Me.trxStatusFieldSpecified
            End Get
            Set
                Me.trxStatusFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Most members are text, including ones whose names read as yes/no switches. Four are nullable
    ''' Integers with Specified flags. Nothing converts these values, so callers interpret each
    ''' string themselves.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prvdmeta.webservice.wellanor.com/xsd")>  _
    Public Class BapiCarPrvdMetaResult

        ''' <summary>
        ''' Here active is a String, whereas CheckLicenseResult.active is a Boolean. A string flag
        ''' needs an explicit comparison rather than being used directly in an If.
        ''' </summary>
        Private activeField As String

        Private bapiCallField As String

        Private carrierIdField As String

        Private cutLeftField As String

        Private dataLengthField As System.Nullable(Of Integer)

        Private dataLengthFieldSpecified As Boolean

        Private dataTypeField As String

        Private defaultFallbackField As String

        Private dependsOnShipPointField As String

        Private dependsOnShipToField As String

        Private editprogField As String

        Private editscreenField As String

        Private functionModulField As String

        Private functionModul2Field As String

        Private labelDataField As String

        Private mandatoryField As String

        Private numberObjectField As String

        Private numberRangeNrField As String

        Private qualifierField As String

        Private requeryAlwaysField As String

        Private saveRecordField As String

        Private sdDocCatField As String

        Private sdDocCatTopField As String

        Private sequenceField As System.Nullable(Of Integer)

        Private sequenceFieldSpecified As Boolean

        Private trkReqMaxField As System.Nullable(Of Integer)

        Private trkReqMaxFieldSpecified As Boolean

        Private trkReqTimeoutField As System.Nullable(Of Integer)

        Private trkReqTimeoutFieldSpecified As Boolean

        Private xsiPrtFldField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property active() As String
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property bapiCall() As String
            Get
                Return Me.bapiCallField
            End Get
            Set
                Me.bapiCallField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                Return Me.carrierIdField
            End Get
            Set
                Me.carrierIdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cutLeft() As String
            Get
                Return Me.cutLeftField
            End Get
            Set
                Me.cutLeftField = value
            End Set
        End Property

        ''' <summary>
        ''' dataLength, sequence, trkReqMax and trkReqTimeout share the three-state pattern.
        ''' GetValueOrDefault() turns Nothing into 0, so a caller that must tell Nothing from 0
        ''' tests HasValue instead.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dataLength() As System.Nullable(Of Integer)
            Get
                Return Me.dataLengthField
            End Get
            Set
                Me.dataLengthField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dataLengthSpecified() As Boolean
            Get
                Return Me.dataLengthFieldSpecified
            End Get
            Set
                Me.dataLengthFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dataType() As String
            Get
                Return Me.dataTypeField
            End Get
            Set
                Me.dataTypeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property defaultFallback() As String
            Get
                Return Me.defaultFallbackField
            End Get
            Set
                Me.defaultFallbackField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dependsOnShipPoint() As String
            Get
                Return Me.dependsOnShipPointField
            End Get
            Set
                Me.dependsOnShipPointField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property dependsOnShipTo() As String
            Get
                Return Me.dependsOnShipToField
            End Get
            Set
                Me.dependsOnShipToField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property editprog() As String
            Get
                Return Me.editprogField
            End Get
            Set
                Me.editprogField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property editscreen() As String
            Get
                Return Me.editscreenField
            End Get
            Set
                Me.editscreenField = value
            End Set
        End Property

        ''' <summary>
        ''' functionModul and functionModul2 are independent strings, and neither falls back to the
        ''' other in this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property functionModul() As String
            Get
                Return Me.functionModulField
            End Get
            Set
                Me.functionModulField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property functionModul2() As String
            Get
                Return Me.functionModul2Field
            End Get
            Set
                Me.functionModul2Field = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property labelData() As String
            Get
                Return Me.labelDataField
            End Get
            Set
                Me.labelDataField = value
            End Set
        End Property

        ''' <summary>
        ''' mandatory, requeryAlways, saveRecord, cutLeft and the dependsOn members are text like
        ''' the rest; no conversion to Boolean happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property mandatory() As String
            Get
                Return Me.mandatoryField
            End Get
            Set
                Me.mandatoryField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property numberObject() As String
            Get
                Return Me.numberObjectField
            End Get
            Set
                Me.numberObjectField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property numberRangeNr() As String
            Get
                Return Me.numberRangeNrField
            End Get
            Set
                Me.numberRangeNrField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property qualifier() As String
            Get
                Return Me.qualifierField
            End Get
            Set
                Me.qualifierField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property requeryAlways() As String
            Get
                Return Me.requeryAlwaysField
            End Get
            Set
                Me.requeryAlwaysField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property saveRecord() As String
            Get
                Return Me.saveRecordField
            End Get
            Set
                Me.saveRecordField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sdDocCat() As String
            Get
                Return Me.sdDocCatField
            End Get
            Set
                Me.sdDocCatField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sdDocCatTop() As String
            Get
                Return Me.sdDocCatTopField
            End Get
            Set
                Me.sdDocCatTopField = value
            End Set
        End Property

        ''' <summary>
        ''' The default comparer for Nullable(Of Integer) orders Nothing before every number, so
        ''' entries without a sequence sort first. Example: 2, Nothing, 1 sort as Nothing, 1, 2.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sequence() As System.Nullable(Of Integer)
            Get
                Return Me.sequenceField
            End Get
            Set
                Me.sequenceField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sequenceSpecified() As Boolean
            Get
                Return Me.sequenceFieldSpecified
            End Get
            Set
                Me.sequenceFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trkReqMax() As System.Nullable(Of Integer)
            Get
                Return Me.trkReqMaxField
            End Get
            Set
                Me.trkReqMaxField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property trkReqMaxSpecified() As Boolean
            Get
                Return Me.trkReqMaxFieldSpecified
            End Get
            Set
                Me.trkReqMaxFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' No unit is attached to trkReqTimeout here; the integer is passed through as received.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trkReqTimeout() As System.Nullable(Of Integer)
            Get
                Return Me.trkReqTimeoutField
            End Get
            Set
                Me.trkReqTimeoutField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property trkReqTimeoutSpecified() As Boolean
            Get
                Return Me.trkReqTimeoutFieldSpecified
            End Get
            Set
                Me.trkReqTimeoutFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Despite the xsi prefix in its name, this is an ordinary element named xsiPrtFld in this
        ''' type's namespace. It is not an attribute of the XML Schema instance namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xsiPrtFld() As String
            Get
                Return Me.xsiPrtFldField
            End Get
            Set
                Me.xsiPrtFldField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds three strings per entry. StatusDetailDesc repeats these three and adds a description
    ''' without inheriting from this class, so an array of one cannot be assigned to a property
    ''' typed as the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prvdtrks.webservice.wellanor.com/xsd")>  _
    Public Class StatusDetail

        Private carrierIdField As String

        Private trackStatusField As String

        Private trackStatusDetailField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                Return Me.carrierIdField
            End Get
            Set
                Me.carrierIdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackStatus() As String
            Get
                Return Me.trackStatusField
            End Get
            Set
                Me.trackStatusField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackStatusDetail() As String
            Get
                Return Me.trackStatusDetailField
            End Get
            Set
                Me.trackStatusDetailField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds trackStatusDetailDesc to the StatusDetail members and shares their XML namespace with
    ''' BapiCarPrvdTrksResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prvdtrks.webservice.wellanor.com/xsd")>  _
    Public Class StatusDetailDesc

        Private carrierIdField As String

        Private trackStatusField As String

        Private trackStatusDetailField As String

        Private trackStatusDetailDescField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                Return Me.carrierIdField
            End Get
            Set
                Me.carrierIdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackStatus() As String
            Get
                Return Me.trackStatusField
            End Get
            Set
                Me.trackStatusField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackStatusDetail() As String
            Get
                Return Me.trackStatusDetailField
            End Get
            Set
                Me.trackStatusDetailField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackStatusDetailDesc() As String
            Get
                Return Me.trackStatusDetailDescField
            End Get
            Set
                Me.trackStatusDetailDescField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds carrierId and trackStatusDetail at the top level plus two flat arrays. Each array
    ''' entry carries its own carrierId and status fields, and nothing here keeps them equal to the
    ''' top-level values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prvdtrks.webservice.wellanor.com/xsd")>  _
    Public Class BapiCarPrvdTrksResult

        Private carrierIdField As String

        Private statusDetailDescsField() As StatusDetailDesc

        Private statusDetailsField() As StatusDetail

        Private trackStatusDetailField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                Return Me.carrierIdField
            End Get
            Set
                Me.carrierIdField = value
            End Set
        End Property

        ''' <summary>
        ''' A flat array like those in SvcIdoc2Result: each entry is a sibling statusDetailDescs
        ''' element with no wrapper. The two arrays may differ in length, and no code here pairs
        ''' their entries by index.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("statusDetailDescs", IsNullable:=true)>  _
        Public Property statusDetailDescs() As StatusDetailDesc()
            Get
                Return Me.statusDetailDescsField
            End Get
            Set
                Me.statusDetailDescsField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("statusDetails", IsNullable:=true)>  _
        Public Property statusDetails() As StatusDetail()
            Get
                Return Me.statusDetailsField
            End Get
            Set
                Me.statusDetailsField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property trackStatusDetail() As String
            Get
                Return Me.trackStatusDetailField
            End Get
            Set
                Me.trackStatusDetailField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' numberFrom and numberTo are strings, so an ordinal comparison misorders values of different
    ''' width: "900" sorts after "1000". Convert both to a numeric type before checking a range or
    ''' computing its size.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prvdnumberrange.webservice.wellanor.com/xsd")>  _
    Public Class BapiCarPrvdNumberRangeResult

        Private carrierIdField As String

        Private commentField As String

        Private numberFromField As String

        Private numberToField As String

        Private resultCodeField As Integer

        Private resultCodeFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property carrierId() As String
            Get
                Return Me.carrierIdField
            End Get
            Set
                Me.carrierIdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property numberFrom() As String
            Get
                Return Me.numberFromField
            End Get
            Set
                Me.numberFromField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property numberTo() As String
            Get
                Return Me.numberToField
            End Get
            Set
                Me.numberToField = value
            End Set
        End Property

        ''' <summary>
        ''' Same rule as the other resultCode members: an absent element and an explicit 0 both read
        ''' as 0, so test resultCodeSpecified.
        ''' </summary>
        Public Property resultCode() As Integer
            Get
                Return Me.resultCodeField
            End Get
            Set
                Me.resultCodeField = value
            End Set
        End Property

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

    ''' <summary>
    ''' Mixes a Boolean, an Integer and a nullable Decimal with text members, and each of the three
    ''' value-typed members has its own Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://checklicense.webservice.wellanor.com/xsd")>  _
    Public Class CheckLicenseResult

        Private activeField As Boolean

        Private activeFieldSpecified As Boolean

        Private commentField As String

        Private customerNameField As String

        Private licenseKeyField As String

        Private resultCodeField As Integer

        Private resultCodeFieldSpecified As Boolean

        Private urlField As String

        Private versionField As System.Nullable(Of Decimal)

        Private versionFieldSpecified As Boolean

        ''' <summary>
        ''' A Boolean with no nil form. When the element is absent on read, both active and
        ''' activeSpecified are False, so gating on active alone treats "not sent" the same as
        ''' False.
        ''' </summary>
        Public Property active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property activeSpecified() As Boolean
            Get
                Return Me.activeFieldSpecified
            End Get
            Set
                Me.activeFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property customerName() As String
            Get
                Return Me.customerNameField
            End Get
            Set
                Me.customerNameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property licenseKey() As String
            Get
                Return Me.licenseKeyField
            End Get
            Set
                Me.licenseKeyField = value
            End Set
        End Property

        Public Property resultCode() As Integer
            Get
                Return Me.resultCodeField
            End Get
            Set
                Me.resultCodeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property resultCodeSpecified() As Boolean
            Get
                Return Me.resultCodeFieldSpecified
            End Get
            Set
                Me.resultCodeFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property

        ''' <summary>
        ''' Decimal keeps digits exactly: 1.10 and 1.1 compare equal as Decimal although their text
        ''' differs, so compare versions numerically rather than by string. It follows the
        ''' three-state rule of the other nullable members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property version() As System.Nullable(Of Decimal)
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property versionSpecified() As Boolean
            Get
                Return Me.versionFieldSpecified
            End Get
            Set
                Me.versionFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries only comment and resultCode. Unlike SvcIdoc2Result it has no header or item arrays,
    ''' although both share one XML namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://idoc.webservice.wellanor.com/xsd")>  _
    Public Class SvcIdocResult

        Private commentField As String

        Private resultCodeField As Integer

        Private resultCodeFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property

        Public Property resultCode() As Integer
            Get
                Return Me.resultCodeField
            End Get
            Set
                Me.resultCodeField = value
            End Set
        End Property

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

    ''' <summary>
    ''' Matches FlatIdocItem2 member for member and type for type except that it has no docnum. An
    ''' item of this shape therefore has no value to compare with a header's docnum.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://delegates.wellanor.com/xsd")>  _
    Public Class FlatIdocItem

        Private fnameField As String

        Private fvalueField As String

        Private hlevelField As System.Nullable(Of Integer)

        Private hlevelFieldSpecified As Boolean

        Private psgnumField As String

        Private segnamField As String

        Private segnumField As Integer

        Private segnumFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property fname() As String
            Get
                Return Me.fnameField
            End Get
            Set
                Me.fnameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property fvalue() As String
            Get
                Return Me.fvalueField
            End Get
            Set
                Me.fvalueField = value
            End Set
        End Property

        ''' <summary>
        ''' Same three-state rule as FlatIdocItem2.hlevel: hlevelSpecified decides presence, and
        ''' Nothing with the flag set is written as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property hlevel() As System.Nullable(Of Integer)
            Get
                Return Me.hlevelField
            End Get
            Set
                Me.hlevelField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property hlevelSpecified() As Boolean
            Get
                Return Me.hlevelFieldSpecified
            End Get
            Set
                Me.hlevelFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property psgnum() As String
            Get
                Return Me.psgnumField
            End Get
            Set
                Me.psgnumField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property segnam() As String
            Get
                Return Me.segnamField
            End Get
            Set
                Me.segnamField = value
            End Set
        End Property

        ''' <summary>
        ''' As in FlatIdocItem2, segnum reads as 0 when absent, so only segnumSpecified shows
        ''' whether a 0 was actually sent.
        ''' </summary>
        Public Property segnum() As Integer
            Get
                Return Me.segnumField
            End Get
            Set
                Me.segnumField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property segnumSpecified() As Boolean
            Get
                Return Me.segnumFieldSpecified
            End Get
            Set
                Me.segnumFieldSpecified = value
            End Set
        End Property
    End Class

End Namespace
