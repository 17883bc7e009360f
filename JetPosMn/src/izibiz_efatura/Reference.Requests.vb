' Request messages and asynchronous result wrappers for an invoice web service, laid out for
' XmlSerializer. Each request class inherits REQUEST and adds its own members, which are written
' as unqualified child elements or attributes. The serializer skips a null reference member. Each
' optional value-type member (a date, number, enum or flag) has a paired Specified flag, and the
' member is written only when that flag is True. Nested anonymous types such as SENDER, RECEIVER,
' MARK and the search key appear only inside their owning request. Each CompletedEventArgs class
' holds a result array together with error and cancellation state, and reading its Result rethrows
' any failure instead of returning data.
Namespace izibiz_efatura

    ''' <summary>
    ''' Asks for the user list with a TYPE choice. The XmlType attribute places the type in the
    ''' service's namespace, while the Unqualified form on each member writes the child elements
    ''' without a namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetUserListBinaryRequest
        Inherits REQUEST

        ''' <summary>
        ''' The constructor sets this to XML, so a request that never assigns TYPE still carries
        ''' that choice rather than the enum's first member.
        ''' </summary>
        Private tYPEField As GetUserListBinaryRequestTYPE

        ''' <summary>
        ''' When this is Nothing, no DOCUMENT_TYPE element is written, because the serializer leaves
        ''' out null reference members.
        ''' </summary>
        Private dOCUMENT_TYPEField As String

        ''' <summary>
        ''' A Date can never be Nothing, so its value cannot show whether it is wanted. The flag
        ''' below decides that instead.
        ''' </summary>
        Private rEGISTER_TIME_STARTField As Date

        ''' <summary>
        ''' Starts False, so REGISTER_TIME_START is dropped unless the caller sets this to True
        ''' along with the date. After reading XML, it tells whether the element was present.
        ''' </summary>
        Private rEGISTER_TIME_STARTFieldSpecified As Boolean

        ''' <summary>
        ''' XmlSerializer also calls this constructor when reading, so an incoming message that has
        ''' no TYPE element keeps XML rather than a zero value.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.tYPEField = GetUserListBinaryRequestTYPE.XML
        End Sub

        ''' <summary>
        ''' DefaultValue tells the serializer to leave TYPE out whenever it equals the declared
        ''' default, so only a value that differs from that default reaches the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
         System.ComponentModel.DefaultValueAttribute(1)>  _
        Public Property TYPE() As GetUserListBinaryRequestTYPE
            Get
                Return Me.tYPEField
            End Get
            Set
                Me.tYPEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
        Public Property DOCUMENT_TYPE() As String
            Get
                Return Me.dOCUMENT_TYPEField
            End Get
            Set
                Me.dOCUMENT_TYPEField = value
            End Set
        End Property

        ''' <summary>
        ''' No DataType narrows this member, so it goes out as a full date and time. Compare
        ''' START_DATE in the search key, which sends only the date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REGISTER_TIME_START() As Date
            Get
                Return Me.rEGISTER_TIME_STARTField
            End Get
            Set
                Me.rEGISTER_TIME_STARTField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer finds it by the
        ''' member-name-plus-Specified pattern and uses it to decide whether REGISTER_TIME_START is
        ''' written or left out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property REGISTER_TIME_STARTSpecified() As Boolean
            Get
                Return Me.rEGISTER_TIME_STARTFieldSpecified
            End Get
            Set
                Me.rEGISTER_TIME_STARTFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same filters as GetUserListBinaryRequest but no TYPE member and no constructor, so
    ''' every member starts at its type default: Nothing, the zero Date, and False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetUserListRequest
        Inherits REQUEST

        Private rEGISTER_TIME_STARTField As Date

        ''' <summary>
        ''' Must be set True along with REGISTER_TIME_START. Otherwise the assigned date is dropped
        ''' and no REGISTER_TIME_START element is sent.
        ''' </summary>
        Private rEGISTER_TIME_STARTFieldSpecified As Boolean

        Private dOCUMENT_TYPEField As String

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REGISTER_TIME_START() As Date
            Get
                Return Me.rEGISTER_TIME_STARTField
            End Get
            Set
                Me.rEGISTER_TIME_STARTField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property REGISTER_TIME_STARTSpecified() As Boolean
            Get
                Return Me.rEGISTER_TIME_STARTFieldSpecified
            End Get
            Set
                Me.rEGISTER_TIME_STARTFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing value omits DOCUMENT_TYPE. An empty string still writes an empty DOCUMENT_TYPE
        ''' element, so the two cases are not the same on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
        Public Property DOCUMENT_TYPE() As String
            Get
                Return Me.dOCUMENT_TYPEField
            End Get
            Set
                Me.dOCUMENT_TYPEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries a STATUS token, the invoices it applies to, and free-text descriptions. It sends
    ''' invoices and text rather than the ready-made APPRESPONSE content that
    ''' SendInvoiceResponseRequest takes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class SendInvoiceResponseWithServerSignRequest
        Inherits REQUEST

        Private sTATUSField As String

        Private iNVOICEField() As INVOICE

        Private dESCRIPTIONField() As String

        ''' <summary>
        ''' The token DataType only names the schema type. The .NET value is an ordinary String, and
        ''' Nothing leaves STATUS out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property STATUS() As String
            Get
                Return Me.sTATUSField
            End Get
            Set
                Me.sTATUSField = value
            End Set
        End Property

        ''' <summary>
        ''' Naming the element on an array member writes each invoice as a repeated INVOICE sibling,
        ''' with no wrapping list element. A Nothing or empty array writes no INVOICE at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE() As INVOICE()
            Get
                Return Me.iNVOICEField
            End Get
            Set
                Me.iNVOICEField = value
            End Set
        End Property

        ''' <summary>
        ''' Each string becomes its own DESCRIPTION element, in array order. Reading collects the
        ''' repeated elements back into an array in the order they appear.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DESCRIPTION", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DESCRIPTION() As String()
            Get
                Return Me.dESCRIPTIONField
            End Get
            Set
                Me.dESCRIPTIONField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Sends prepared responses as repeated APPRESPONSE elements.
    ''' PrepareInvoiceResponseCompletedEventArgs.Result has the same base64Binary() type, so that
    ''' result can be assigned here without conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class SendInvoiceResponseRequest
        Inherits REQUEST

        Private aPPRESPONSEField() As base64Binary

        ''' <summary>
        ''' One APPRESPONSE element is written per array entry. A three-entry array gives three
        ''' sibling elements, and Nothing gives none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("APPRESPONSE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property APPRESPONSE() As base64Binary()
            Get
                Return Me.aPPRESPONSEField
            End Get
            Set
                Me.aPPRESPONSEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same three members, types and element names as
    ''' SendInvoiceResponseWithServerSignRequest, but is registered as its own XML type. Data moved
    ''' between the two must be copied member by member, since neither class inherits from the
    ''' other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class PrepareInvoiceResponseRequest
        Inherits REQUEST

        Private sTATUSField As String

        Private iNVOICEField() As INVOICE

        Private dESCRIPTIONField() As String

        ''' <summary>
        ''' Written as an unqualified STATUS child. A Nothing value omits it, so any requirement for
        ''' STATUS must be met by the caller before sending.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property STATUS() As String
            Get
                Return Me.sTATUSField
            End Get
            Set
                Me.sTATUSField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE() As INVOICE()
            Get
                Return Me.iNVOICEField
            End Get
            Set
                Me.iNVOICEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("DESCRIPTION", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DESCRIPTION() As String()
            Get
                Return Me.dESCRIPTIONField
            End Get
            Set
                Me.dESCRIPTIONField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Wraps a single MARK element, whose attribute and INVOICE children carry the marking. If MARK
    ''' is Nothing, the element is omitted and only the members inherited from REQUEST remain.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class MarkInvoiceRequest
        Inherits REQUEST

        Private mARKField As MarkInvoiceRequestMARK

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property MARK() As MarkInvoiceRequestMARK
            Get
                Return Me.mARKField
            End Get
            Set
                Me.mARKField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' AnonymousType makes the schema define this shape inline under MARK, so it has no XML type
    ''' name of its own and is used only there.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class MarkInvoiceRequestMARK

        ''' <summary>
        ''' Each invoice is written as a repeated INVOICE child inside MARK, next to the value
        ''' attribute on MARK itself.
        ''' </summary>
        Private iNVOICEField() As INVOICE

        ''' <summary>
        ''' Written as an attribute on MARK rather than a child element, and only when
        ''' valueSpecified is True.
        ''' </summary>
        Private valueField As MarkInvoiceRequestMARKValue

        Private valueFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE() As INVOICE()
            Get
                Return Me.iNVOICEField
            End Get
            Set
                Me.iNVOICEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property value() As MarkInvoiceRequestMARKValue
            Get
                Return Me.valueField
            End Get
            Set
                ' The implicit setter parameter is also called value, and inside Set it hides the
                ' property of the same name. So this line stores the incoming argument.
                Me.valueField = value
            End Set
        End Property

        ''' <summary>
        ''' Starts False, so a MARK whose value was assigned but whose flag was never set still
        ''' sends no value attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property valueSpecified() As Boolean
            Get
                Return Me.valueFieldSpecified
            End Get
            Set
                Me.valueFieldSpecified = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a search key with HEADER_ONLY. The constructor fills HEADER_ONLY, so it always has a
    ''' value before the request is sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetInvoiceRequest
        Inherits REQUEST

        Private iNVOICE_SEARCH_KEYField As GetInvoiceRequestINVOICE_SEARCH_KEY

        Private hEADER_ONLYField As String

        Public Sub New()
            MyBase.New
            ' Setting N here matches the DefaultValue on HEADER_ONLY. A fresh request therefore
            ' writes no HEADER_ONLY element, and a received message that lacks the element still
            ' reads back as N.
            Me.hEADER_ONLYField = "N"
        End Sub

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_SEARCH_KEY() As GetInvoiceRequestINVOICE_SEARCH_KEY
            Get
                Return Me.iNVOICE_SEARCH_KEYField
            End Get
            Set
                Me.iNVOICE_SEARCH_KEYField = value
            End Set
        End Property

        ''' <summary>
        ''' Only a value other than N is actually written. For example, HEADER_ONLY = "Y" produces a
        ''' HEADER_ONLY element, while "N" produces none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token"),  _
         System.ComponentModel.DefaultValueAttribute("N")>  _
        Public Property HEADER_ONLY() As String
            Get
                Return Me.hEADER_ONLYField
            End Get
            Set
                Me.hEADER_ONLYField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Every member is optional. Strings are sent only when they are not Nothing, and LIMIT,
    ''' DATE_TYPE, START_DATE, END_DATE and READ_INCLUDED are sent only when their Specified flag is
    ''' True. A key with nothing set is written as an empty INVOICE_SEARCH_KEY element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetInvoiceRequestINVOICE_SEARCH_KEY

        ''' <summary>
        ''' Zero is a valid Integer, so LIMITSpecified decides whether a limit is sent, not any
        ''' check on the value. LIMIT = 0 with the flag True sends a LIMIT element containing 0.
        ''' </summary>
        Private lIMITField As Integer

        Private lIMITFieldSpecified As Boolean

        Private idField As String

        Private uUIDField As String

        Private fROMField As String

        Private toField As String

        ''' <summary>
        ''' Left out unless DATE_TYPESpecified is True. A default enum value is therefore not sent
        ''' unless the flag is also set.
        ''' </summary>
        Private dATE_TYPEField As DATE_TYPE

        Private dATE_TYPEFieldSpecified As Boolean

        ''' <summary>
        ''' With DataType date, the serializer writes only the calendar date, so any time of day on
        ''' START_DATE is lost when the request is sent.
        ''' </summary>
        Private sTART_DATEField As Date

        Private sTART_DATEFieldSpecified As Boolean

        ''' <summary>
        ''' Uses the same date-only form as START_DATE. END_DATESpecified must also be True for this
        ''' element to be sent. Setting only one of the two dates sends a one-sided range.
        ''' </summary>
        Private eND_DATEField As Date

        Private eND_DATEFieldSpecified As Boolean

        ''' <summary>
        ''' False is a real value here, so it cannot mean "absent". READ_INCLUDEDSpecified is what
        ''' decides whether READ_INCLUDED is written.
        ''' </summary>
        Private rEAD_INCLUDEDField As Boolean

        Private rEAD_INCLUDEDFieldSpecified As Boolean

        Private dIRECTIONField As String

        Private sENDERField As String

        Private rECEIVERField As String

        ''' <summary>
        ''' Has no DataType, unlike the token strings before it, so the schema treats it as a plain
        ''' string.
        ''' </summary>
        Private dRAFT_FLAGField As String

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property LIMIT() As Integer
            Get
                Return Me.lIMITField
            End Get
            Set
                Me.lIMITField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LIMITSpecified() As Boolean
            Get
                Return Me.lIMITFieldSpecified
            End Get
            Set
                Me.lIMITFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="normalizedString")>  _
        Public Property UUID() As String
            Get
                Return Me.uUIDField
            End Get
            Set
                Me.uUIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property FROM() As String
            Get
                Return Me.fROMField
            End Get
            Set
                Me.fROMField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the VB keyword To. The XML element is still named TO.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property [TO]() As String
            Get
                Return Me.toField
            End Get
            Set
                Me.toField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DATE_TYPE() As DATE_TYPE
            Get
                Return Me.dATE_TYPEField
            End Get
            Set
                Me.dATE_TYPEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DATE_TYPESpecified() As Boolean
            Get
                Return Me.dATE_TYPEFieldSpecified
            End Get
            Set
                Me.dATE_TYPEFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Reading applies the date-only form too, so a received START_DATE comes back with a
        ''' midnight time part.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property START_DATE() As Date
            Get
                Return Me.sTART_DATEField
            End Get
            Set
                Me.sTART_DATEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property START_DATESpecified() As Boolean
            Get
                Return Me.sTART_DATEFieldSpecified
            End Get
            Set
                Me.sTART_DATEFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property END_DATE() As Date
            Get
                Return Me.eND_DATEField
            End Get
            Set
                Me.eND_DATEField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property END_DATESpecified() As Boolean
            Get
                Return Me.eND_DATEFieldSpecified
            End Get
            Set
                Me.eND_DATEFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property READ_INCLUDED() As Boolean
            Get
                Return Me.rEAD_INCLUDEDField
            End Get
            Set
                Me.rEAD_INCLUDEDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property READ_INCLUDEDSpecified() As Boolean
            Get
                Return Me.rEAD_INCLUDEDFieldSpecified
            End Get
            Set
                Me.rEAD_INCLUDEDFieldSpecified = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property DIRECTION() As String
            Get
                Return Me.dIRECTIONField
            End Get
            Set
                Me.dIRECTIONField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SENDER() As String
            Get
                Return Me.sENDERField
            End Get
            Set
                Me.sENDERField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property RECEIVER() As String
            Get
                Return Me.rECEIVERField
            End Get
            Set
                Me.rECEIVERField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DRAFT_FLAG() As String
            Get
                Return Me.dRAFT_FLAGField
            End Get
            Set
                Me.dRAFT_FLAGField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Names the sender and the receiver through small attribute-only objects, and carries the
    ''' invoices as repeated INVOICE elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class SendInvoiceRequest
        Inherits REQUEST

        Private sENDERField As SendInvoiceRequestSENDER

        Private rECEIVERField As SendInvoiceRequestRECEIVER

        Private iNVOICEField() As INVOICE

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property SENDER() As SendInvoiceRequestSENDER
            Get
                Return Me.sENDERField
            End Get
            Set
                Me.sENDERField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RECEIVER() As SendInvoiceRequestRECEIVER
            Get
                Return Me.rECEIVERField
            End Get
            Set
                Me.rECEIVERField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("INVOICE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE() As INVOICE()
            Get
                Return Me.iNVOICEField
            End Get
            Set
                Me.iNVOICEField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' vkn and alias are written as attributes on the SENDER element, which has no child elements.
    ''' An attribute whose value is Nothing is left off the element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class SendInvoiceRequestSENDER

        Private vknField As String

        Private aliasField As String

        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property vkn() As String
            Get
                Return Me.vknField
            End Get
            Set
                Me.vknField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the VB keyword Alias. The XML attribute is still named alias.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [alias]() As String
            Get
                Return Me.aliasField
            End Get
            Set
                Me.aliasField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same shape as SendInvoiceRequestSENDER but is a separate anonymous type, so it
    ''' belongs under RECEIVER. The two cannot be assigned to each other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class SendInvoiceRequestRECEIVER

        Private vknField As String

        Private aliasField As String

        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property vkn() As String
            Get
                Return Me.vknField
            End Get
            Set
                Me.vknField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property [alias]() As String
            Get
                Return Me.aliasField
            End Get
            Set
                Me.aliasField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Sends any number of USERCONTENT entries as repeated sibling elements. A Nothing or empty
    ''' array sends none.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class UserRequest
        Inherits REQUEST

        Private uSERCONTENTField() As USERCONTENT

        <System.Xml.Serialization.XmlElementAttribute("USERCONTENT", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property USERCONTENT() As USERCONTENT()
            Get
                Return Me.uSERCONTENTField
            End Get
            Set
                Me.uSERCONTENTField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds nothing to REQUEST, so its body consists only of the inherited members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class LogoutRequest
        Inherits REQUEST
    End Class

    ''' <summary>
    ''' Delivers the outcome of an asynchronous login. The base class holds the error, cancellation
    ''' and user state, and this class adds the raw result array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Friend limits construction to this assembly. The exception and cancelled arguments go to
        ''' the base class so that RaiseExceptionIfNecessary can check them later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As LoginResponse
            Get
                ' If Error is set, this throws a TargetInvocationException wrapping it; if the
                ' call was cancelled, it throws an InvalidOperationException. So the cast below
                ' runs only for a completed call.
                Me.RaiseExceptionIfNecessary
                ' Only element 0 is read. If it holds a different type, CType throws an
                ' InvalidCastException; a Nothing entry comes back as Nothing.
                Return CType(Me.results(0),LoginResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Uses the same pattern as LoginCompletedEventArgs, but casts element 0 to LogoutResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LogoutCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As LogoutResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' A failed or cancelled logout throws above and never reaches this cast.
                Return CType(Me.results(0),LogoutResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result yields a LoadInvoiceResponse once any error or cancellation has been raised.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LoadInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As LoadInvoiceResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),LoadInvoiceResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Used for the asynchronous send. Result rethrows a send failure, so handlers must read Error
    ''' or Cancelled first if they want to avoid an exception.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SendInvoiceResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SendInvoiceResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is the INVOICE array itself, not a response wrapper, so callers index it directly. It
    ''' can be Nothing when element 0 holds Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As INVOICE()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts the whole array. An element 0 of any other array type fails here instead
                ' of being converted item by item.
                Return CType(Me.results(0),INVOICE())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns a MarkInvoiceResponse through the same check-then-cast sequence.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MarkInvoiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As MarkInvoiceResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),MarkInvoiceResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Paired with GetUserListRequest. GetUserListBinaryCompletedEventArgs is the separate result
    ''' type for the binary variant.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUserListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetUserListResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetUserListResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is a GetUserListBinaryResponse. It is read the same way as the other wrappers, after
    ''' any error or cancellation is raised.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUserListBinaryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetUserListBinaryResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetUserListBinaryResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is a GIBUSER array rather than a response object, so an empty lookup shows up as an
    ''' empty or Nothing array, never as a wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GIBUSER()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GIBUSER())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns a single GetInvoiceStatusResponse for the asynchronous status call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInvoiceStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As GetInvoiceStatusResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetInvoiceStatusResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Like GetInvoiceCompletedEventArgs, Result is a bare INVOICE array taken from element 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInvoiceStatusAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As INVOICE()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),INVOICE())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is a base64Binary array, the same type that SendInvoiceResponseRequest.APPRESPONSE
    ''' accepts, so it can be handed straight to that request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PrepareInvoiceResponseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As base64Binary()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),base64Binary())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns a SendInvoiceResponseResponse after the usual error and cancellation check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendInvoiceResponseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SendInvoiceResponseResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SendInvoiceResponseResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns the result of the server-signed response call as a
    ''' SendInvoiceResponseWithServerSignResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendInvoiceResponseWithServerSignCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SendInvoiceResponseWithServerSignResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),SendInvoiceResponseWithServerSignResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is an ENVELOPE array read from element 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetEnvelopeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ENVELOPE()
            Get
                Me.RaiseExceptionIfNecessary
                ' Reached only when the call finished without error or cancellation. An element 0
                ' of another type throws an InvalidCastException.
                Return CType(Me.results(0),ENVELOPE())
            End Get
        End Property
    End Class
End Namespace
