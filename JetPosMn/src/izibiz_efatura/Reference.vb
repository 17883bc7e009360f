' Declares the XML-serializable message classes exchanged with an electronic-invoice web service,
' each mapped by System.Xml.Serialization attributes onto an element layout in one of several
' schema namespaces. Requests derive from REQUEST, which holds a REQUEST_HEADERType and lists its
' derived request types with XmlInclude so the serializer can write and read them through a
' REQUEST-typed reference; LoginRequest adds the credential fields. Responses either wrap a
' REQUEST_RETURNType or carry their own payload, and REQUEST_INFOType groups a header with a
' return block and an error block. Optional value-type elements are paired with XmlIgnore'd
' Specified flags that a caller must set to True for the value to be written, and must check after
' reading. The classes contain nothing but field-backed properties, so the wire format comes
' entirely from the serializer reading these attributes.
Namespace izibiz_efatura

    ''' <summary>
    ''' Login message: the serializer writes the inherited REQUEST_HEADER element before USER_NAME
    ''' and PASSWORD, because base-class members come first. Because LoginRequest is named in
    ''' REQUEST's XmlInclude list, an instance can also be serialized where a REQUEST is expected,
    ''' and it is then tagged with its own xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class LoginRequest
        Inherits REQUEST
        
        ''' <summary>
        ''' Backing field for USER_NAME; it stays Nothing until set, and a Nothing string element is
        ''' left out of the XML rather than written as an empty element.
        ''' </summary>
        Private uSER_NAMEField As String
        
        ''' <summary>
        ''' Holds the password as a plain string; XmlSerializer writes it unchanged as the PASSWORD
        ''' element text, with only XML character escaping applied.
        ''' </summary>
        Private pASSWORDField As String
        
        ''' <summary>
        ''' Unqualified form writes the USER_NAME child without a namespace, so a receiver matches
        ''' it by local name alone; changing Form here would change the wire format for every login.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property USER_NAME() As String
            Get
                Return Me.uSER_NAMEField
            End Get
            Set
                Me.uSER_NAMEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same unqualified mapping as USER_NAME; no length or character rule is applied on this
        ''' side.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PASSWORD() As String
            Get
                Return Me.pASSWORDField
            End Get
            Set
                Me.pASSWORDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Every XmlInclude entry names a derived type the serializer must know in advance. A new
    ''' subclass of REQUEST left off this list makes serialization through a REQUEST-typed member
    ''' throw InvalidOperationException, reporting that the type was not expected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetInvoiceCountRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetInvoiceWithTypeRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEnvelopeStatusRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MarkEnvelopeRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEnvelopeRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LoadInvoiceRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CancelDraftInvoiceRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetInvoiceStatusAllRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetInvoiceStatusRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CheckUserRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetUserListBinaryRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetUserListRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SendInvoiceResponseWithServerSignRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SendInvoiceResponseRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PrepareInvoiceResponseRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MarkInvoiceRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetInvoiceRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SendInvoiceRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UserRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LogoutRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LoginRequest)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST
        
        ''' <summary>
        ''' Header slot shared by every request subclass; if left Nothing, the REQUEST_HEADER
        ''' element is omitted entirely, not written empty.
        ''' </summary>
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        ''' <summary>
        ''' Because this property is declared on the base class, each derived request writes
        ''' REQUEST_HEADER as its first child element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set
                Me.rEQUEST_HEADERField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Header metadata used both by requests and by REQUEST_INFOType. The string members are typed
    ''' xs:token. Three value-type members, INTL_TXN_ID, INTL_PARENT_TXN_ID and ACTION_DATE, are
    ''' each paired with a Specified flag so that the header can leave them out. CHANGE_INFO and
    ''' ATTRIBUTES are nested structures that are omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_HEADERType
        
        ''' <summary>
        ''' Mapped as xs:token; that schema type expects no leading, trailing or repeated internal
        ''' whitespace, so values are best kept in that form before assignment.
        ''' </summary>
        Private sESSION_IDField As String
        
        ''' <summary>
        ''' Client-side transaction identifier as a token string; REQUEST_RETURNType and
        ''' REQUEST_ERRORType carry a member with the same name and type.
        ''' </summary>
        Private cLIENT_TXN_IDField As String
        
        ''' <summary>
        ''' Its default of 0 cannot be told apart from a real 0 without consulting
        ''' iNTL_TXN_IDFieldSpecified, and the serializer writes this value only while that flag is
        ''' True.
        ''' </summary>
        Private iNTL_TXN_IDField As Long
        
        ''' <summary>
        ''' Companion flag for INTL_TXN_ID. Example: setting INTL_TXN_ID = 42 but leaving this False
        ''' sends no INTL_TXN_ID element at all; on reading, the serializer sets it True only when
        ''' the element was present.
        ''' </summary>
        Private iNTL_TXN_IDFieldSpecified As Boolean
        
        ''' <summary>
        ''' Follows the same value-plus-flag rule as INTL_TXN_ID, using
        ''' iNTL_PARENT_TXN_IDFieldSpecified.
        ''' </summary>
        Private iNTL_PARENT_TXN_IDField As Long
        
        Private iNTL_PARENT_TXN_IDFieldSpecified As Boolean
        
        ''' <summary>
        ''' Has no DataType, so ACTION_DATE is written as a full xs:dateTime including the time of
        ''' day, unlike the date-only CDATE and UDATE in CHANGE_INFOType; the DateTime Kind decides
        ''' whether an offset, a Z or no zone appears.
        ''' </summary>
        Private aCTION_DATEField As Date
        
        Private aCTION_DATEFieldSpecified As Boolean
        
        ''' <summary>
        ''' A reference type, so no Specified flag is needed: Nothing means the CHANGE_INFO element
        ''' is omitted.
        ''' </summary>
        Private cHANGE_INFOField As CHANGE_INFOType
        
        Private rEASONField As String
        
        Private aPPLICATION_NAMEField As String
        
        Private hOSTNAMEField As String
        
        Private cHANNEL_NAMEField As String
        
        ''' <summary>
        ''' Kept as a string rather than a Boolean, so whatever text the caller assigns is sent
        ''' as-is; nothing here converts or checks it.
        ''' </summary>
        Private sIMULATION_FLAGField As String
        
        Private cOMPRESSEDField As String
        
        ''' <summary>
        ''' With the XmlElement mapping on ATTRIBUTES, each array entry becomes its own ATTRIBUTES
        ''' element directly inside the header, with no wrapping element; a Nothing or empty array
        ''' writes none.
        ''' </summary>
        Private aTTRIBUTESField() As ATTRIBUTESTYPE
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SESSION_ID() As String
            Get
                Return Me.sESSION_IDField
            End Get
            Set
                Me.sESSION_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CLIENT_TXN_ID() As String
            Get
                Return Me.cLIENT_TXN_IDField
            End Get
            Set
                Me.cLIENT_TXN_IDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning this property does not touch INTL_TXN_IDSpecified; a caller has to set both
        ''' for the value to reach the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_TXN_ID() As Long
            Get
                Return Me.iNTL_TXN_IDField
            End Get
            Set
                Me.iNTL_TXN_IDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML, while the serializer still recognises
        ''' the XxxSpecified naming pattern and uses it to decide whether INTL_TXN_ID is written and
        ''' to record whether it was read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property INTL_TXN_IDSpecified() As Boolean
            Get
                Return Me.iNTL_TXN_IDFieldSpecified
            End Get
            Set
                Me.iNTL_TXN_IDFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only while INTL_PARENT_TXN_IDSpecified is True; otherwise it is absent even when
        ''' the value is non-zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_PARENT_TXN_ID() As Long
            Get
                Return Me.iNTL_PARENT_TXN_IDField
            End Get
            Set
                Me.iNTL_PARENT_TXN_IDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gate for INTL_PARENT_TXN_ID under the same naming convention; renaming either property
        ''' breaks the pairing silently.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property INTL_PARENT_TXN_IDSpecified() As Boolean
            Get
                Return Me.iNTL_PARENT_TXN_IDFieldSpecified
            End Get
            Set
                Me.iNTL_PARENT_TXN_IDFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' A never-assigned value is the DateTime minimum, which is sent only if
        ''' ACTION_DATESpecified is also set True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ACTION_DATE() As Date
            Get
                Return Me.aCTION_DATEField
            End Get
            Set
                Me.aCTION_DATEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Controls whether ACTION_DATE is written; after reading, False means the element was
        ''' absent and ACTION_DATE holds the DateTime minimum.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ACTION_DATESpecified() As Boolean
            Get
                Return Me.aCTION_DATEFieldSpecified
            End Get
            Set
                Me.aCTION_DATEFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nested audit block; its own creation fields are always written once this object is
        ''' non-Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CHANGE_INFO() As CHANGE_INFOType
            Get
                Return Me.cHANGE_INFOField
            End Get
            Set
                Me.cHANGE_INFOField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Token-typed free text; line breaks or runs of spaces fall outside xs:token.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property REASON() As String
            Get
                Return Me.rEASONField
            End Get
            Set
                Me.rEASONField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property APPLICATION_NAME() As String
            Get
                Return Me.aPPLICATION_NAMEField
            End Get
            Set
                Me.aPPLICATION_NAMEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property HOSTNAME() As String
            Get
                Return Me.hOSTNAMEField
            End Get
            Set
                Me.hOSTNAMEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CHANNEL_NAME() As String
            Get
                Return Me.cHANNEL_NAMEField
            End Get
            Set
                Me.cHANNEL_NAMEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Typed as String rather than Boolean, so the flag's text is exactly what the caller
        ''' assigns, with no conversion or check.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property SIMULATION_FLAG() As String
            Get
                Return Me.sIMULATION_FLAGField
            End Get
            Set
                Me.sIMULATION_FLAGField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also a plain string, carrying no encoding of its own; any agreed text values live with
        ''' the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property COMPRESSED() As String
            Get
                Return Me.cOMPRESSEDField
            End Get
            Set
                Me.cOMPRESSEDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name given here differs from nothing else, but naming it explicitly makes
        ''' the array serialize as repeated unwrapped items rather than inside an ArrayOf wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ATTRIBUTES", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ATTRIBUTES() As ATTRIBUTESTYPE()
            Get
                Return Me.aTTRIBUTESField
            End Get
            Set
                Me.aTTRIBUTESField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Creation and update audit block. The creation members CDATE, CPOSITION_ID and CUSER_ID have
    ''' no Specified flags, so they are always written, as 0 or the DateTime minimum if never set,
    ''' whereas each update member has a flag and is written only when that flag is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class CHANGE_INFOType
        
        ''' <summary>
        ''' Written with DataType date, so only the calendar day is sent: a value at 15:30
        ''' serializes as that day alone and reads back at midnight.
        ''' </summary>
        Private cDATEField As Date
        
        ''' <summary>
        ''' No Specified flag, so an unset value goes out as the element CPOSITION_ID with text 0.
        ''' </summary>
        Private cPOSITION_IDField As Long
        
        ''' <summary>
        ''' Same always-written rule as CPOSITION_ID.
        ''' </summary>
        Private cUSER_IDField As Long
        
        ''' <summary>
        ''' Date-only like cDATEField, but sent only while uDATEFieldSpecified is True.
        ''' </summary>
        Private uDATEField As Date
        
        Private uDATEFieldSpecified As Boolean
        
        Private uPOSITION_IDField As Long
        
        Private uPOSITION_IDFieldSpecified As Boolean
        
        Private uUSER_IDField As Long
        
        Private uUSER_IDFieldSpecified As Boolean
        
        ''' <summary>
        ''' Brackets escape the name because CDate is a reserved Visual Basic conversion keyword;
        ''' the XML element name is still CDATE.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property [CDATE]() As Date
            Get
                Return Me.cDATEField
            End Get
            Set
                Me.cDATEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CPOSITION_ID() As Long
            Get
                Return Me.cPOSITION_IDField
            End Get
            Set
                Me.cPOSITION_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property CUSER_ID() As Long
            Get
                Return Me.cUSER_IDField
            End Get
            Set
                Me.cUSER_IDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date-only mapping; the time part of an assigned value is dropped on write.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="date")>  _
        Public Property UDATE() As Date
            Get
                Return Me.uDATEField
            End Get
            Set
                Me.uDATEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' False after reading means no UDATE element arrived, leaving UDATE at the DateTime
        ''' minimum.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UDATESpecified() As Boolean
            Get
                Return Me.uDATEFieldSpecified
            End Get
            Set
                Me.uDATEFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when UPOSITION_IDSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UPOSITION_ID() As Long
            Get
                Return Me.uPOSITION_IDField
            End Get
            Set
                Me.uPOSITION_IDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pairs with UPOSITION_ID under the Specified naming convention.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UPOSITION_IDSpecified() As Boolean
            Get
                Return Me.uPOSITION_IDFieldSpecified
            End Get
            Set
                Me.uPOSITION_IDFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when UUSER_IDSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property UUSER_ID() As Long
            Get
                Return Me.uUSER_IDField
            End Get
            Set
                Me.uUSER_IDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Pairs with UUSER_ID; after reading, False means no UUSER_ID element arrived, so UUSER_ID
        ''' stays 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UUSER_IDSpecified() As Boolean
            Get
                Return Me.uUSER_IDFieldSpecified
            End Get
            Set
                Me.uUSER_IDFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries a single NAME, written as an XML attribute of each ATTRIBUTES element, so an entry
    ''' serializes as an element holding only that attribute and no child content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class ATTRIBUTESTYPE
        
        Private nAMEField As String
        
        ''' <summary>
        ''' XmlAttribute places NAME on the ATTRIBUTES element itself; a Nothing value drops the
        ''' attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property NAME() As String
            Get
                Return Me.nAMEField
            End Get
            Set
                Me.nAMEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Both members are child elements, each omitted when Nothing, in contrast to PARTINFO where
    ''' IDENTIFIER is an attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class CUSTOMER
        
        Private iDENTIFIERField As String
        
        Private nAMEField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property IDENTIFIER() As String
            Get
                Return Me.iDENTIFIERField
            End Get
            Set
                Me.iDENTIFIERField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property NAME() As String
            Get
                Return Me.nAMEField
            End Get
            Set
                Me.nAMEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Unlike CUSTOMER, both members are XML attributes rather than child elements, typed
    ''' xs:normalizedString; a Nothing value drops the attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class PARTINFO
        
        ''' <summary>
        ''' normalizedString per XML Schema excludes carriage returns, line feeds and tabs within
        ''' the value.
        ''' </summary>
        Private vKNField As String
        
        Private iDENTIFIERField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property VKN() As String
            Get
                Return Me.vKNField
            End Get
            Set
                Me.vKNField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shares its name with CUSTOMER.IDENTIFIER but is mapped as an attribute here, so the two
        ''' are not interchangeable on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public Property IDENTIFIER() As String
            Get
                Return Me.iDENTIFIERField
            End Get
            Set
                Me.iDENTIFIERField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a numeric LOV_ID, always written, with a LOV_CODE that has a declared default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/common")>  _
    Public Class LOV_VALUEType
        
        ''' <summary>
        ''' No Specified flag, so an unset value goes out as 0.
        ''' </summary>
        Private lOV_IDField As Long
        
        ''' <summary>
        ''' The initializer and the DefaultValue attribute hold the same three-character string,
        ''' single quotes included. The serializer skips LOV_CODE when it equals this default, and
        ''' when the element is absent on read the initializer leaves this value in place; a plain N
        ''' is a different string and is written.
        ''' </summary>
        Private lOV_CODEField As String = "'N'"
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property LOV_ID() As Long
            Get
                Return Me.lOV_IDField
            End Get
            Set
                Me.lOV_IDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DefaultValue has to stay identical to the field initializer; if they diverge, an unset
        ''' LOV_CODE gets written out and an absent one reads back as the initializer rather than
        ''' the declared default.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token"),  _
         System.ComponentModel.DefaultValueAttribute("'N'")>  _
        Public Property LOV_CODE() As String
            Get
                Return Me.lOV_CODEField
            End Get
            Set
                Me.lOV_CODEField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups the three blocks a result may carry: a header, the success return and the error. Each
    ''' is a reference left Nothing when its element is absent, so REQUEST_RETURN and REQUEST_ERROR
    ''' need Nothing checks before their members are read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_INFOType
        
        Private rEQUEST_HEADERField As REQUEST_HEADERType
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
        Private rEQUEST_ERRORField As REQUEST_ERRORType
        
        ''' <summary>
        ''' Reuses REQUEST_HEADERType, so its Specified rules apply here as well.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_HEADER() As REQUEST_HEADERType
            Get
                Return Me.rEQUEST_HEADERField
            End Get
            Set
                Me.rEQUEST_HEADERField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_RETURN() As REQUEST_RETURNType
            Get
                Return Me.rEQUEST_RETURNField
            End Get
            Set
                Me.rEQUEST_RETURNField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property REQUEST_ERROR() As REQUEST_ERRORType
            Get
                Return Me.rEQUEST_ERRORField
            End Get
            Set
                Me.rEQUEST_ERRORField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result block carried by MarkEnvelopeResponse, LoadInvoiceResponse,
    ''' CancelDraftInvoiceResponse and REQUEST_INFOType. INTL_TXN_ID and RETURN_CODE have no
    ''' Specified flags, so a missing element reads back as 0 with no way to tell it from a sent 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_RETURNType
        
        Private iNTL_TXN_IDField As Long
        
        Private cLIENT_TXN_IDField As String
        
        ''' <summary>
        ''' Integer result code; nothing in this class interprets its values.
        ''' </summary>
        Private rETURN_CODEField As Integer
        
        ''' <summary>
        ''' Repeated WARNINGS elements map directly to array items with no wrapper; a caller reading
        ''' it should handle both a Nothing and an empty array.
        ''' </summary>
        Private wARNINGSField() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_TXN_ID() As Long
            Get
                Return Me.iNTL_TXN_IDField
            End Get
            Set
                Me.iNTL_TXN_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CLIENT_TXN_ID() As String
            Get
                Return Me.cLIENT_TXN_IDField
            End Get
            Set
                Me.cLIENT_TXN_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property RETURN_CODE() As Integer
            Get
                Return Me.rETURN_CODEField
            End Get
            Set
                Me.rETURN_CODEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("WARNINGS", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property WARNINGS() As String()
            Get
                Return Me.wARNINGSField
            End Get
            Set
                Me.wARNINGSField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Error block that carries the same two transaction identifiers as REQUEST_RETURNType. The
    ''' descriptive members ERROR_SHORT_DES, ERROR_LONG_DES and STACKTRACE are plain strings rather
    ''' than tokens, so multi-line text and repeated spaces fit their schema type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/entity")>  _
    Public Class REQUEST_ERRORType
        
        Private iNTL_TXN_IDField As Long
        
        Private cLIENT_TXN_IDField As String
        
        ''' <summary>
        ''' Always written and read; 0 is returned when the element is missing.
        ''' </summary>
        Private eRROR_CODEField As Integer
        
        Private eRROR_SHORT_DESField As String
        
        Private eRROR_LONG_DESField As String
        
        ''' <summary>
        ''' Plain string mapping, so line breaks inside a stack trace are carried as element text.
        ''' </summary>
        Private sTACKTRACEField As String
        
        ''' <summary>
        ''' Optional index, gated by eRROR_ELEMENT_INDEXFieldSpecified.
        ''' </summary>
        Private eRROR_ELEMENT_INDEXField As Integer
        
        ''' <summary>
        ''' ERROR_ELEMENT_INDEX = 0 with this False means no index was sent; 0 with it True is a
        ''' real index of 0.
        ''' </summary>
        Private eRROR_ELEMENT_INDEXFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INTL_TXN_ID() As Long
            Get
                Return Me.iNTL_TXN_IDField
            End Get
            Set
                Me.iNTL_TXN_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="token")>  _
        Public Property CLIENT_TXN_ID() As String
            Get
                Return Me.cLIENT_TXN_IDField
            End Get
            Set
                Me.cLIENT_TXN_IDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_CODE() As Integer
            Get
                Return Me.eRROR_CODEField
            End Get
            Set
                Me.eRROR_CODEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_SHORT_DES() As String
            Get
                Return Me.eRROR_SHORT_DESField
            End Get
            Set
                Me.eRROR_SHORT_DESField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_LONG_DES() As String
            Get
                Return Me.eRROR_LONG_DESField
            End Get
            Set
                Me.eRROR_LONG_DESField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property STACKTRACE() As String
            Get
                Return Me.sTACKTRACEField
            End Get
            Set
                Me.sTACKTRACEField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ERROR_ELEMENT_INDEX() As Integer
            Get
                Return Me.eRROR_ELEMENT_INDEXField
            End Get
            Set
                Me.eRROR_ELEMENT_INDEXField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore'd companion to ERROR_ELEMENT_INDEX; check it before using the index.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ERROR_ELEMENT_INDEXSpecified() As Boolean
            Get
                Return Me.eRROR_ELEMENT_INDEXFieldSpecified
            End Get
            Set
                Me.eRROR_ELEMENT_INDEXFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Lower-case type name in a different schema namespace from the rest of the file; holds one
    ''' applicationResponse string, which this class keeps as text and does not parse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://gib.gov.tr/vedop3/eFatura")>  _
    Public Class getAppRespResponseType
        
        Private applicationResponseField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property applicationResponse() As String
            Get
                Return Me.applicationResponseField
            End Get
            Set
                Me.applicationResponseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Does not derive from REQUEST, so it has no REQUEST_HEADER and is absent from the XmlInclude
    ''' list; it carries only instanceIdentifier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://gib.gov.tr/vedop3/eFatura")>  _
    Public Class getAppRespRequestType
        
        Private instanceIdentifierField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property instanceIdentifier() As String
            Get
                Return Me.instanceIdentifierField
            End Get
            Set
                Me.instanceIdentifierField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Two optional counts. Example: XML holding only a WS element of 5 reads back as WS = 5 and
    ''' WSSpecified = True, with PORTAL = 0 and PORTALSpecified = False, so each flag must be
    ''' checked before its count is trusted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetInvoiceCountResponse
        
        Private pORTALField As Integer
        
        ''' <summary>
        ''' Set by the serializer when a PORTAL element was read; a caller building this object must
        ''' set it for PORTAL to be written.
        ''' </summary>
        Private pORTALFieldSpecified As Boolean
        
        Private wsField As Integer
        
        ''' <summary>
        ''' Same role for WS.
        ''' </summary>
        Private wsFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property PORTAL() As Integer
            Get
                Return Me.pORTALField
            End Get
            Set
                Me.pORTALField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PORTALSpecified() As Boolean
            Get
                Return Me.pORTALFieldSpecified
            End Get
            Set
                Me.pORTALFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property WS() As Integer
            Get
                Return Me.wsField
            End Get
            Set
                Me.wsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property WSSpecified() As Boolean
            Get
                Return Me.wsFieldSpecified
            End Get
            Set
                Me.wsFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response that carries only the common return block.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class MarkEnvelopeResponse
        
        ''' <summary>
        ''' Nothing when the response has no REQUEST_RETURN element, so RETURN_CODE cannot be read
        ''' without a check.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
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
    
    ''' <summary>
    ''' Same shape as MarkEnvelopeResponse: a single REQUEST_RETURN.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class LoadInvoiceResponse
        
        ''' <summary>
        ''' Nothing if REQUEST_RETURN is absent; check before reading its members.
        ''' </summary>
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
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
    
    ''' <summary>
    ''' Also wraps only REQUEST_RETURN, so outcome handling can be shared with the two classes
    ''' above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class CancelDraftInvoiceResponse
        
        Private rEQUEST_RETURNField As REQUEST_RETURNType
        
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
    
    ''' <summary>
    ''' Holds a single INVOICE_STATUS object and, unlike the three classes above, no REQUEST_RETURN
    ''' member, so this response offers no RETURN_CODE.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.i2i.com/ei/wsdl")>  _
    Public Class GetInvoiceStatusResponse
        
        ''' <summary>
        ''' Nothing when the response lacks an INVOICE_STATUS element.
        ''' </summary>
        Private iNVOICE_STATUSField As GetInvoiceStatusResponseINVOICE_STATUS
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property INVOICE_STATUS() As GetInvoiceStatusResponseINVOICE_STATUS
            Get
                Return Me.iNVOICE_STATUSField
            End Get
            Set
                Me.iNVOICE_STATUSField = value
            End Set
        End Property
    End Class
    
End Namespace
