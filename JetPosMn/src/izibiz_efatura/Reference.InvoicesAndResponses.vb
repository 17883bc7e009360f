' Defines the XML data classes that XmlSerializer uses to read and write a SOAP service's invoice,
' envelope, user-list, login and request-result messages. INVOICE holds an INVOICEHEADER and a
' base64Binary CONTENT. GetInvoiceStatusResponseINVOICE_STATUS extends INVOICE with status
' elements, and USERCONTENT extends base64Binary with user attributes. The various response
' classes wrap a REQUEST_RETURNType, and LoginResponse also carries a session token. Every
' property only reads or writes its own private backing field; no member validates, converts or
' checks another. The one rule that spans members is the XxxSpecified pattern: a caller must set a
' value property and its Specified flag together, or the serializer leaves that value out of the
' XML.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace izibiz_efatura
    
    ''' <summary>
    ''' Inherits INVOICE, so the serializer writes the inherited ID, UUID and LIST_ID attributes and
    ''' the HEADER and CONTENT elements first, then the status elements below. AnonymousType means
    ''' the type has no named schema type of its own and is matched only where its parent message
    ''' uses it. Serializable also permits runtime serialization, and DebuggerStepThrough makes the
    ''' debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetInvoiceStatusResponseINVOICE_STATUS
        Inherits INVOICE
        
        ''' <summary>
        ''' A Nothing string is left out of the XML rather than written as an empty element, so an
        ''' absent STATUS and one that was never set look the same to the caller.
        ''' </summary>
        Private sTATUSField As String
        
        Private sTATUS_DESCRIPTIONField As String
        
        ''' <summary>
        ''' An Integer cannot be Nothing, so a missing element and a real code of 0 would both read
        ''' back as 0; the flag below tells them apart.
        ''' </summary>
        Private gIB_STATUS_CODEField As Integer
        
        ''' <summary>
        ''' Set to True by the deserializer only when a GIB_STATUS_CODE element was present in the
        ''' incoming XML.
        ''' </summary>
        Private gIB_STATUS_CODEFieldSpecified As Boolean
        
        Private gIB_STATUS_DESCRIPTIONField As String
        
        ''' <summary>
        ''' Plain strings, not parsed, so any code format the service sends is kept as received.
        ''' </summary>
        Private rESPONSE_CODEField As String
        
        Private rESPONSE_DESCRIPTIONField As String
        
        ''' <summary>
        ''' Holds Date.MinValue when no CDATE element arrived; check CDATESpecified before treating
        ''' it as a real timestamp.
        ''' </summary>
        Private cDATEField As Date
        
        Private cDATEFieldSpecified As Boolean
        
        ''' <summary>
        ''' Marked xs:token in the schema mapping; the class itself does not trim or validate the
        ''' text.
        ''' </summary>
        Private eNVELOPE_IDENTIFIERField As String
        
        Private gTB_REFNOField As String
        
        Private gTB_GCB_TESCILNOField As String
        
        ''' <summary>
        ''' Kept as a string rather than a Date, so no date parsing happens and malformed or
        ''' locale-specific text is stored unchanged.
        ''' </summary>
        Private gTB_FIILI_IHRACAT_TARIHIField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STATUS() As String
            Get
                Return Me.sTATUSField
            End Get
            Set
                Me.sTATUSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STATUS_DESCRIPTION() As String
            Get
                Return Me.sTATUS_DESCRIPTIONField
            End Get
            Set
                Me.sTATUS_DESCRIPTIONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GIB_STATUS_CODE() As Integer
            Get
                Return Me.gIB_STATUS_CODEField
            End Get
            Set
                ' Assigning a code here does not emit it on serialization;
                ' GIB_STATUS_CODESpecified must also be set to True, or the element is dropped.
                Me.gIB_STATUS_CODEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GIB_STATUS_CODESpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML itself; the serializer consults it to
                ' decide whether GIB_STATUS_CODE is written, and sets it when reading.
                Return Me.gIB_STATUS_CODEFieldSpecified
            End Get
            Set
                Me.gIB_STATUS_CODEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GIB_STATUS_DESCRIPTION() As String
            Get
                Return Me.gIB_STATUS_DESCRIPTIONField
            End Get
            Set
                ' A Nothing value omits the element; there is no Specified flag because reference
                ' types already have an absent state.
                Me.gIB_STATUS_DESCRIPTIONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RESPONSE_CODE() As String
            Get
                Return Me.rESPONSE_CODEField
            End Get
            Set
                ' RESPONSE_CODE and RESPONSE_DESCRIPTION are independent fields; setting one never
                ' fills or clears the other.
                Me.rESPONSE_CODEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RESPONSE_DESCRIPTION() As String
            Get
                Return Me.rESPONSE_DESCRIPTIONField
            End Get
            Set
                Me.rESPONSE_DESCRIPTIONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [CDATE]() As Date
            Get
                Return Me.cDATEField
            End Get
            Set
                ' Without a DataType this Date is written as xs:dateTime with its time of day, and
                ' the Date's Kind affects whether an offset is written. Pair it with
                ' CDATESpecified = True, or the value is omitted.
                Me.cDATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CDATESpecified() As Boolean
            Get
                Return Me.cDATEFieldSpecified
            End Get
            Set
                ' Reading sets this True only when CDATE was present; leaving it False on an
                ' outgoing object drops CDATE even if a date was assigned.
                Me.cDATEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property ENVELOPE_IDENTIFIER() As String
            Get
                Return Me.eNVELOPE_IDENTIFIERField
            End Get
            Set
                ' Shares its element name with INVOICEHEADER.ENVELOPE_IDENTIFIER, but the two are
                ' separate fields; an object of this class can hold different values in its own
                ' property and in HEADER's.
                Me.eNVELOPE_IDENTIFIERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GTB_REFNO() As String
            Get
                Return Me.gTB_REFNOField
            End Get
            Set
                ' The GTB_ strings below are passed through as plain text with no format rules
                ' enforced here.
                Me.gTB_REFNOField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GTB_GCB_TESCILNO() As String
            Get
                Return Me.gTB_GCB_TESCILNOField
            End Get
            Set
                Me.gTB_GCB_TESCILNOField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GTB_FIILI_IHRACAT_TARIHI() As String
            Get
                Return Me.gTB_FIILI_IHRACAT_TARIHIField
            End Get
            Set
                ' Stored exactly as received; a caller that needs a Date must parse this string
                ' itself and handle failure.
                Me.gTB_FIILI_IHRACAT_TARIHIField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class INVOICE
        
        ''' <summary>
        ''' HEADER is a nested element; when Nothing it is omitted, so code reading HEADER members
        ''' must test for Nothing first.
        ''' </summary>
        Private hEADERField As INVOICEHEADER
        
        ''' <summary>
        ''' Typed as base64Binary, but because that class carries XmlInclude for USERCONTENT, a
        ''' USERCONTENT instance can also be assigned or read back here.
        ''' </summary>
        Private cONTENTField As base64Binary
        
        ''' <summary>
        ''' ID and UUID are written as XML attributes on the INVOICE element, not as child elements,
        ''' so they appear in the start tag.
        ''' </summary>
        Private idField As String
        
        Private uUIDField As String
        
        ''' <summary>
        ''' Integer attribute paired with LIST_IDSpecified; the default 0 is never written unless
        ''' the flag is True.
        ''' </summary>
        Private lIST_IDField As Integer
        
        Private lIST_IDFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property HEADER() As INVOICEHEADER
            Get
                Return Me.hEADERField
            End Get
            Set
                ' Stores the header object by reference; later edits to that object change what
                ' this invoice serializes.
                Me.hEADERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CONTENT() As base64Binary
            Get
                Return Me.cONTENTField
            End Get
            Set
                ' Assigning Nothing removes the CONTENT element from the output.
                Me.cONTENTField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                ' Attribute values are strings here; an empty string writes the attribute with no
                ' text, while Nothing omits it.
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property UUID() As String
            Get
                Return Me.uUIDField
            End Get
            Set
                Me.uUIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property LIST_ID() As Integer
            Get
                Return Me.lIST_IDField
            End Get
            Set
                ' Set LIST_IDSpecified to True as well; otherwise the attribute is left out of the
                ' start tag.
                Me.lIST_IDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LIST_IDSpecified() As Boolean
            Get
                Return Me.lIST_IDFieldSpecified
            End Get
            Set
                ' Ignored by the XML mapping; it only gates whether LIST_ID is written and records
                ' whether it was read.
                Me.lIST_IDFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class INVOICEHEADER
        
        ''' <summary>
        ''' SENDER, RECEIVER, FROM, TO and PROFILEID are mapped as xs:token strings; the class keeps
        ''' whatever text is set, with no trimming.
        ''' </summary>
        Private sENDERField As String
        
        Private rECEIVERField As String
        
        Private sUPPLIERField As String
        
        Private cUSTOMERField As String
        
        ''' <summary>
        ''' Mapped with DataType "date", so only the calendar day is written: a value whose time is
        ''' 14:30 loses the time, and it reads back at midnight.
        ''' </summary>
        Private iSSUE_DATEField As Date
        
        ''' <summary>
        ''' Defaults to False, so a freshly built header writes no ISSUE_DATE until this flag is
        ''' set.
        ''' </summary>
        Private iSSUE_DATEFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nested amount element; Nothing omits PAYABLE_AMOUNT entirely instead of writing a zero
        ''' amount.
        ''' </summary>
        Private pAYABLE_AMOUNTField As AmountType
        
        Private fROMField As String
        
        ''' <summary>
        ''' Backing field for the [TO] property; the brackets there only escape the VB keyword and
        ''' leave the element name as TO.
        ''' </summary>
        Private toField As String
        
        Private pROFILEIDField As String
        
        Private iNVOICE_TYPE_CODEField As String
        
        ''' <summary>
        ''' STATUS through RESPONSE_DESCRIPTION repeat the status members of
        ''' GetInvoiceStatusResponseINVOICE_STATUS, but are separate storage inside the header;
        ''' nothing syncs the two copies.
        ''' </summary>
        Private sTATUSField As String
        
        Private sTATUS_DESCRIPTIONField As String
        
        ''' <summary>
        ''' Same rule as the derived class: 0 is ambiguous unless GIB_STATUS_CODESpecified is
        ''' checked.
        ''' </summary>
        Private gIB_STATUS_CODEField As Integer
        
        Private gIB_STATUS_CODEFieldSpecified As Boolean
        
        Private gIB_STATUS_DESCRIPTIONField As String
        
        ''' <summary>
        ''' Plain string with no allowed values enforced; any text is accepted and written as is.
        ''' </summary>
        Private dIRECTIONField As String
        
        Private rESPONSE_CODEField As String
        
        Private rESPONSE_DESCRIPTIONField As String
        
        ''' <summary>
        ''' FILENAME and HASH are opaque strings here; the class does not compute or verify the hash
        ''' against CONTENT.
        ''' </summary>
        Private fILENAMEField As String
        
        Private hASHField As String
        
        ''' <summary>
        ''' Written as a full date-time, unlike ISSUE_DATE, which keeps only the day.
        ''' </summary>
        Private cDATEField As Date
        
        Private cDATEFieldSpecified As Boolean
        
        Private eNVELOPE_IDENTIFIERField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SENDER() As String
            Get
                Return Me.sENDERField
            End Get
            Set
                Me.sENDERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property RECEIVER() As String
            Get
                Return Me.rECEIVERField
            End Get
            Set
                Me.rECEIVERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property SUPPLIER() As String
            Get
                Return Me.sUPPLIERField
            End Get
            Set
                Me.sUPPLIERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CUSTOMER() As String
            Get
                Return Me.cUSTOMERField
            End Get
            Set
                Me.cUSTOMERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property ISSUE_DATE() As Date
            Get
                Return Me.iSSUE_DATEField
            End Get
            Set
                ' Also set ISSUE_DATESpecified to True; without it this assignment has no effect
                ' on the output.
                Me.iSSUE_DATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ISSUE_DATESpecified() As Boolean
            Get
                Return Me.iSSUE_DATEFieldSpecified
            End Get
            Set
                Me.iSSUE_DATEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PAYABLE_AMOUNT() As AmountType
            Get
                Return Me.pAYABLE_AMOUNTField
            End Get
            Set
                ' Holds a reference to the amount object; it is shared with any other holder of
                ' the same instance.
                Me.pAYABLE_AMOUNTField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property FROM() As String
            Get
                Return Me.fROMField
            End Get
            Set
                Me.fROMField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property [TO]() As String
            Get
                Return Me.toField
            End Get
            Set
                ' An empty string and Nothing differ here: the first writes an empty TO element,
                ' the second omits it.
                Me.toField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property PROFILEID() As String
            Get
                Return Me.pROFILEIDField
            End Get
            Set
                Me.pROFILEIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_TYPE_CODE() As String
            Get
                Return Me.iNVOICE_TYPE_CODEField
            End Get
            Set
                Me.iNVOICE_TYPE_CODEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STATUS() As String
            Get
                Return Me.sTATUSField
            End Get
            Set
                Me.sTATUSField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STATUS_DESCRIPTION() As String
            Get
                Return Me.sTATUS_DESCRIPTIONField
            End Get
            Set
                Me.sTATUS_DESCRIPTIONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GIB_STATUS_CODE() As Integer
            Get
                Return Me.gIB_STATUS_CODEField
            End Get
            Set
                ' Setting this code does not update GIB_STATUS_DESCRIPTION; callers keep the two
                ' consistent themselves.
                Me.gIB_STATUS_CODEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GIB_STATUS_CODESpecified() As Boolean
            Get
                Return Me.gIB_STATUS_CODEFieldSpecified
            End Get
            Set
                Me.gIB_STATUS_CODEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property GIB_STATUS_DESCRIPTION() As String
            Get
                Return Me.gIB_STATUS_DESCRIPTIONField
            End Get
            Set
                Me.gIB_STATUS_DESCRIPTIONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property DIRECTION() As String
            Get
                Return Me.dIRECTIONField
            End Get
            Set
                Me.dIRECTIONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RESPONSE_CODE() As String
            Get
                Return Me.rESPONSE_CODEField
            End Get
            Set
                ' Free text from the service; no mapping from code to description happens in this
                ' class.
                Me.rESPONSE_CODEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RESPONSE_DESCRIPTION() As String
            Get
                Return Me.rESPONSE_DESCRIPTIONField
            End Get
            Set
                Me.rESPONSE_DESCRIPTIONField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property FILENAME() As String
            Get
                Return Me.fILENAMEField
            End Get
            Set
                Me.fILENAMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property HASH() As String
            Get
                Return Me.hASHField
            End Get
            Set
                Me.hASHField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [CDATE]() As Date
            Get
                Return Me.cDATEField
            End Get
            Set
                ' As with the other CDATE, Date.MinValue here means only that no value was read;
                ' test CDATESpecified.
                Me.cDATEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CDATESpecified() As Boolean
            Get
                Return Me.cDATEFieldSpecified
            End Get
            Set
                Me.cDATEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property ENVELOPE_IDENTIFIER() As String
            Get
                Return Me.eNVELOPE_IDENTIFIERField
            End Get
            Set
                ' Token-typed element at the end of the header; its position follows the declared
                ' property order, which the serializer follows when writing.
                Me.eNVELOPE_IDENTIFIERField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class AmountType
        
        ''' <summary>
        ''' The currency attributes are mapped as xs:normalizedString strings; no currency code list
        ''' is checked here.
        ''' </summary>
        Private currencyIDField As String
        
        Private currencyCodeListVersionIDField As String
        
        ''' <summary>
        ''' The amount becomes the element's text content through XmlText, while the two strings
        ''' become attributes on the same element.
        ''' </summary>
        Private valueField As Decimal
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property currencyID() As String
            Get
                ' Nothing omits the attribute, leaving an amount with no currency on the wire.
                Return Me.currencyIDField
            End Get
            Set
                Me.currencyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property currencyCodeListVersionID() As String
            Get
                Return Me.currencyCodeListVersionIDField
            End Get
            Set
                Me.currencyCodeListVersionIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Decimal
            Get
                ' Decimal text is written in invariant culture: a Value of 1234.5 is written as
                ' 1234.5, never 1234,5, whatever the machine's locale.
                Return Me.valueField
            End Get
            Set
                ' Defaults to 0, and unlike the flagged members it is always written, since text
                ' content has no Specified companion.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.w3.org/2005/05/xmlmime"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(USERCONTENT))>  _
    Public Class base64Binary
        
        ''' <summary>
        ''' Written as a namespace-qualified attribute because of Form Qualified, so the serialized
        ''' name carries a prefix for this class's namespace.
        ''' </summary>
        Private contentTypeField As String
        
        ''' <summary>
        ''' The byte array is written as base64 text inside the element; for example 3 bytes become
        ''' 4 characters, and 4 bytes become 8 characters including padding.
        ''' </summary>
        Private valueField() As Byte
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property contentType() As String
            Get
                Return Me.contentTypeField
            End Get
            Set
                ' No content-type check is made; any string, including one that does not match the
                ' bytes, is written as given.
                Me.contentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
        Public Property Value() As Byte()
            Get
                Return Me.valueField
            End Get
            Set
                ' Stores the caller's array itself, not a copy, so changing its bytes after
                ' assignment changes what gets serialized.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class USERCONTENT
        Inherits base64Binary
        
        ''' <summary>
        ''' Inherits base64Binary, so it keeps the contentType attribute and base64 text and adds
        ''' its own attributes to the same element.
        ''' </summary>
        Private uSERIDField As String
        
        ''' <summary>
        ''' USERTYPE, SIGNTYPE and TYPE each have a Specified flag; each attribute is written only
        ''' when its flag is True.
        ''' </summary>
        Private uSERTYPEField As USERTYPE
        
        Private uSERTYPEFieldSpecified As Boolean
        
        Private sIGNTYPEField As SIGNTYPE
        
        Private sIGNTYPEFieldSpecified As Boolean
        
        Private tYPEField As USERCONTENTTYPE
        
        Private tYPEFieldSpecified As Boolean
        
        ''' <summary>
        ''' String attribute with no Specified flag; Nothing is what leaves it out.
        ''' </summary>
        Private aLIAS_TYPEField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property USERID() As String
            Get
                Return Me.uSERIDField
            End Get
            Set
                Me.uSERIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property USERTYPE() As USERTYPE
            Get
                Return Me.uSERTYPEField
            End Get
            Set
                ' Set USERTYPESpecified to True too, otherwise USERTYPE is not written.
                Me.uSERTYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property USERTYPESpecified() As Boolean
            Get
                Return Me.uSERTYPEFieldSpecified
            End Get
            Set
                Me.uSERTYPEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property SIGNTYPE() As SIGNTYPE
            Get
                Return Me.sIGNTYPEField
            End Get
            Set
                ' Assigning SIGNTYPE alone is not enough; SIGNTYPESpecified gates whether it
                ' appears.
                Me.sIGNTYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SIGNTYPESpecified() As Boolean
            Get
                Return Me.sIGNTYPEFieldSpecified
            End Get
            Set
                Me.sIGNTYPEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TYPE() As USERCONTENTTYPE
            Get
                Return Me.tYPEField
            End Get
            Set
                ' TYPE follows the same rule; TYPESpecified must be True for it to be written.
                Me.tYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TYPESpecified() As Boolean
            Get
                Return Me.tYPEFieldSpecified
            End Get
            Set
                ' When reading, this flag becomes True only if the TYPE attribute was present on
                ' the element.
                Me.tYPEFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ALIAS_TYPE() As String
            Get
                Return Me.aLIAS_TYPEField
            End Get
            Set
                Me.aLIAS_TYPEField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetUserListBinaryResponse
        
        ''' <summary>
        ''' The property is named Item but maps to an element named CONTENT; because base64Binary
        ''' includes USERCONTENT, a read value may be a USERCONTENT, so test its type before using
        ''' the extra attributes.
        ''' </summary>
        Private itemField As base64Binary
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CONTENT", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Item() As base64Binary
            Get
                Return Me.itemField
            End Get
            Set
                ' Nothing here omits the CONTENT element, so a reader cannot tell an empty payload
                ' from a missing one.
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GIBUSER
        
        ''' <summary>
        ''' Every GIBUSER member is a string, including the two time fields, so no date conversion
        ''' or validation happens when a user list is read.
        ''' </summary>
        Private iDENTIFIERField As String
        
        Private aLIASField As String
        
        Private tITLEField As String
        
        Private tYPEField As String
        
        ''' <summary>
        ''' Times are kept as raw text; sorting or comparing them needs parsing by the caller.
        ''' </summary>
        Private rEGISTER_TIMEField As String
        
        Private uNITField As String
        
        Private aLIAS_CREATION_TIMEField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property IDENTIFIER() As String
            Get
                Return Me.iDENTIFIERField
            End Get
            Set
                Me.iDENTIFIERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property [ALIAS]() As String
            Get
                Return Me.aLIASField
            End Get
            Set
                ' [ALIAS] is bracketed only because Alias is a VB keyword; the element name stays
                ' ALIAS.
                Me.aLIASField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property TITLE() As String
            Get
                Return Me.tITLEField
            End Get
            Set
                Me.tITLEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property TYPE() As String
            Get
                Return Me.tYPEField
            End Get
            Set
                Me.tYPEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REGISTER_TIME() As String
            Get
                Return Me.rEGISTER_TIMEField
            End Get
            Set
                Me.rEGISTER_TIMEField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property UNIT() As String
            Get
                ' The only GIBUSER member mapped as xs:token; the rest are plain strings.
                Return Me.uNITField
            End Get
            Set
                Me.uNITField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ALIAS_CREATION_TIME() As String
            Get
                Return Me.aLIAS_CREATION_TIMEField
            End Get
            Set
                Me.aLIAS_CREATION_TIMEField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetUserListResponse
        
        ''' <summary>
        ''' XmlElement on an array writes each GIBUSER as a repeated USER element with no wrapping
        ''' element, and reading fills the array in document order.
        ''' </summary>
        Private itemsField() As GIBUSER
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("USER", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property Items() As GIBUSER()
            Get
                Return Me.itemsField
            End Get
            Set
                ' Stores the caller's array reference; replacing or editing entries afterwards
                ' changes the serialized list.
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class SendInvoiceResponseWithServerSignResponse
        
        ''' <summary>
        ''' Carries only REQUEST_RETURN; Nothing omits that element.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set
                Me.rEQUEST_RETURNField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class SendInvoiceResponseResponse
        
        ''' <summary>
        ''' Same single-member shape as the other response classes, but as a separate type with its
        ''' own XML type name.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set
                Me.rEQUEST_RETURNField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class MarkInvoiceResponse
        
        ''' <summary>
        ''' Holds the result object for this response type; an absent REQUEST_RETURN reads back as
        ''' Nothing.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set
                Me.rEQUEST_RETURNField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class SendInvoiceResponse
        
        ''' <summary>
        ''' Callers must check REQUEST_RETURN for Nothing before reading it, since its absence is
        ''' not signalled any other way.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set
                Me.rEQUEST_RETURNField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class LogoutResponse
        
        ''' <summary>
        ''' No session field here; only LoginResponse carries SESSION_ID.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set
                Me.rEQUEST_RETURNField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class LoginResponse
        
        ''' <summary>
        ''' REQUEST_RETURN and SESSION_ID are independent; a response may carry one without the
        ''' other, so each needs its own Nothing check.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        ''' <summary>
        ''' Session token mapped as xs:token; stored exactly as received for callers to pass on.
        ''' </summary>
        Private sESSION_IDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set
                Me.rEQUEST_RETURNField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SESSION_ID() As String
            Get
                Return Me.sESSION_IDField
            End Get
            Set
                Me.sESSION_IDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class ENVELOPE
        
        ''' <summary>
        ''' ENVELOPE mirrors INVOICE: a nested header, base64 CONTENT, and an identifying attribute.
        ''' </summary>
        Private hEADERField As ENVELOPEHEADER
        
        ''' <summary>
        ''' Because base64Binary includes USERCONTENT, this member can also hold a USERCONTENT
        ''' instance.
        ''' </summary>
        Private cONTENTField As base64Binary
        
        ''' <summary>
        ''' Written as an attribute on the ENVELOPE start tag rather than as a child element.
        ''' </summary>
        Private iNSTANCEIDENTIFIERField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property HEADER() As ENVELOPEHEADER
            Get
                Return Me.hEADERField
            End Get
            Set
                Me.hEADERField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CONTENT() As base64Binary
            Get
                Return Me.cONTENTField
            End Get
            Set
                Me.cONTENTField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property INSTANCEIDENTIFIER() As String
            Get
                Return Me.iNSTANCEIDENTIFIERField
            End Get
            Set
                ' Nothing omits the attribute; an empty string writes it with no value.
                Me.iNSTANCEIDENTIFIERField = value
            End Set
        End Property
    End Class
    
End Namespace
